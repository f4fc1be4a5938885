' Computes MD5 digests of a file's or string's bytes as hyphen-separated hex text, returning an
' empty string whenever anything fails.
Imports System.Security.Cryptography
Namespace FileHashing
Class Md5Hasher
    Public Shared Function HashFile(ByVal fileName As Object) As String
        Try
            Dim file As New IO.FileStream(DirectCast(fileName, String), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            ' With an upper bound of Length - 1, an empty file gets a zero-length buffer and still
            ' hashes.
            Dim retVal(file.Length - 1) As Byte
            ' The file is closed even when the read throws.
            Try
                file.Read(retVal, 0, CInt(file.Length))
            Finally
                file.Close()
                file.Dispose()
            End Try
            Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
            Dim md5Data As Byte()
            md5Data = md5.ComputeHash(retVal)
            ' Each byte becomes two uppercase hex digits joined by hyphens, so bytes 0x9E, 0x10
            ' give "9E-10".
            Dim md5Str As String = BitConverter.ToString(md5Data)
            Return md5Str
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Shared Function HashString(ByVal str As Object) As String
        Try
            Dim md5 As New MD5CryptoServiceProvider
            Dim md5Data As Byte()
            ' With Encoding.Default, the digest depends on the machine's default encoding; a
            ' non-String argument fails the cast and yields "".
            md5Data = md5.ComputeHash(System.Text.Encoding.Default.GetBytes(DirectCast(str, String)))
            Dim md5Str As String = BitConverter.ToString(md5Data)
            Return md5Str
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
End Namespace
