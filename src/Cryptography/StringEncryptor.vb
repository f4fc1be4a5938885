Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.Security

Namespace Cryptography
''' <summary>
''' Encrypt and Decrypt share one Triple DES provider keyed by the constructor's passphrase, while
''' EncryptToHex and DecryptFromHex build a new DES provider on each call from pwd and use none of
''' that shared state.
''' </summary>
Friend Class StringEncryptor
    '定义一个字节数组，存放加密密匙
    Private Function gen_key(ByVal x As String, ByVal s As Integer) As Byte()
        '创建一个SHA1CryptoServiceProvider用于计算Hash值
        Dim sha As SHA1CryptoServiceProvider
        ' SHA-1 gives 20 bytes, and ReDim Preserve then cuts or zero-extends them to s bytes: s =
        ' 24 keeps all 20 bytes and appends 4 zero bytes, while s = 8 keeps the first 8.
        Dim b(), data() As Byte
10:     sha = New SHA1CryptoServiceProvider
20:     b = Encoding.Unicode.GetBytes(x)
30:     data = sha.ComputeHash(b)
40:     ReDim Preserve data(s - 1)
50:     Return data
    End Function
    ''' <summary>
    ''' Declared as Object, so Key, KeySize and CreateEncryptor are resolved late-bound at run time.
    ''' </summary>
    Dim Des As Object
    Sub New(ByVal str As String)
        Des = New TripleDESCryptoServiceProvider
        Des.Key = gen_key(str, Des.KeySize \ 8)
        ' The IV comes from a fixed input, so every instance gets the same IV and only the
        ' passphrase decides whether Decrypt can reverse Encrypt.
        Des.IV = gen_key("", Des.BlockSize \ 8)
    End Sub
    '加密方法
    Public Function Encrypt(ByVal str As String) As String
        Dim ms As MemoryStream
        Dim EncCS As CryptoStream
        Dim b() As Byte
        ' FlushFinalBlock pads and writes the last block, without which the tail never reaches ms.
        ' For example, 3 characters give 6 UTF-16 bytes, padded to one 8-byte block, returned as
        ' 12 Base64 characters.
        b = Encoding.Unicode.GetBytes(str)
10:     ms = New MemoryStream
20:     EncCS = New CryptoStream(ms, Des.CreateEncryptor, CryptoStreamMode.Write)

30:     EncCS.Write(b, 0, b.Length)
40:     EncCS.FlushFinalBlock()

70:     Return Convert.ToBase64String(ms.ToArray)
    End Function
    '解密方法
    Public Function Decrypt(ByVal str As String) As String
        Dim ms As MemoryStream
        Dim DecCS As CryptoStream
        Dim b() As Byte
        ' Invalid Base64 throws here, and a wrong passphrase usually fails the padding check in
        ' FlushFinalBlock.
        b = Convert.FromBase64String(str)
10:     ms = New MemoryStream
20:     DecCS = New CryptoStream(ms, Des.CreateDecryptor, CryptoStreamMode.Write)

30:     DecCS.Write(b, 0, b.Length)
40:     DecCS.FlushFinalBlock()

70:     Return Encoding.Unicode.GetString(ms.ToArray)
    End Function

    Public Function EncryptToHex(ByVal text As String, ByVal pwd As String) As String
        Dim data() As Byte
        Dim desProvider As DESCryptoServiceProvider
        Dim DecCS As CryptoStream

        desProvider = New DESCryptoServiceProvider
        ' Encoding.Default is the system code page, so DecryptFromHex must run under the same one
        ' to restore the text. Key and IV are both the first 8 characters of the hash string made
        ' from pwd, taken as ASCII bytes.
        data = Encoding.Default.GetBytes(text)
2800:   desProvider.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(pwd, CStr(ResourceTable.ResourceStrings.jsj(3624))), 8))
2850:   desProvider.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(pwd, CStr(ResourceTable.ResourceStrings.jsj(3624))), 8))

2900:   Dim ms As MemoryStream = New MemoryStream()
3000:   DecCS = New CryptoStream(ms, desProvider.CreateEncryptor, CryptoStreamMode.Write)

3100:   DecCS.Write(data, 0, data.Length)
3200:   DecCS.FlushFinalBlock()

3500:   Dim Query As New StringBuilder
3600:   For Each i As Byte In ms.ToArray()
3700:       Query.AppendFormat(CStr(ResourceTable.ResourceStrings.jsj(3634)), i)
3800:   Next

3900:   Return Query.ToString()
    End Function
    '解密
    Public Function DecryptFromHex(ByVal str As String, ByVal pwd As String) As String
        Dim ms As MemoryStream
        Dim DecCS As CryptoStream
        Dim b() As Byte
        ' Each byte is parsed from two hex digits, so str needs an even length: 16 digits give 8
        ' bytes.
        Dim desProvider As DESCryptoServiceProvider, x, y As Integer
10:     desProvider = New DESCryptoServiceProvider
20:     ReDim b(str.Length / 2 - 1)
40:     For y = 0 To str.Length / 2 - 1
50:         x = Convert.ToInt32(str.Substring(y * 2, 2), 16)
60:         b(y) = x
90:     Next
100:    desProvider.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(pwd, CStr(ResourceTable.ResourceStrings.jsj(3624))), 8))
105:    desProvider.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(pwd, CStr(ResourceTable.ResourceStrings.jsj(3624))), 8))
110:    ms = New MemoryStream
120:    DecCS = New CryptoStream(ms, desProvider.CreateDecryptor, CryptoStreamMode.Write)

130:    DecCS.Write(b, 0, b.Length)
140:    DecCS.FlushFinalBlock()

170:    Return Encoding.Default.GetString(ms.ToArray)
    End Function
End Class
End Namespace
