Imports System.IO

Namespace IniFiles
    ''' <summary>
    ''' Reads and writes keys of an INI settings file: "[section]" lines, then "key=value" lines.
    ''' </summary>
    Friend NotInheritable Class RecordReader

        ''' <summary>Gives the value, or defaultValue when the file, section or key is missing.</summary>
        Public Shared Function Read(ByVal file As Object, ByVal section As Object, ByVal key As Object, ByVal defaultValue As Object) As String
            ' Only a line that both starts with "[" and ends with "]" counts as a section header.
            ' Each header resets inSection, so a different header ends the match. Keys that come
            ' before any header never match. Names are compared without regard to case. A repeated
            ' section is searched again here, so a key in a later block with the same name is
            ' still found.
            Dim path As String = CStr(file)
            If Not System.IO.File.Exists(path) Then Return CStr(defaultValue)
            Dim inSection As Boolean = False
            For Each line As String In System.IO.File.ReadAllLines(path)
                Dim text As String = line.Trim()
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    inSection = String.Equals(text.Substring(1, text.Length - 2), CStr(section), StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso text.Contains("=") Then
                    ' The split is at the first "=", so the value may itself contain "=". For
                    ' example, "Password = a=b" gives key "Password" and value "a=b". The first
                    ' matching line wins.
                    Dim at As Integer = text.IndexOf("="c)
                    If String.Equals(text.Substring(0, at).Trim(), CStr(key), StringComparison.OrdinalIgnoreCase) Then
                        Return text.Substring(at + 1).Trim()
                    End If
                End If
            Next
            Return CStr(defaultValue)
        End Function

        ''' <summary>Sets the key, adding the section or key where missing. Returns 1 when written.</summary>
        Public Shared Function Write(ByVal file As Object, ByVal section As Object, ByVal key As Object, ByVal value As Object) As Long
            Dim path As String = CStr(file)
            Dim lines As New List(Of String)
            If System.IO.File.Exists(path) Then lines.AddRange(System.IO.File.ReadAllLines(path))
            ' The entry is written with no spaces around "=". Read trims both sides, so it reads
            ' the same either way.
            Dim entry As String = CStr(key) & "=" & CStr(value)
            Dim sectionAt As Integer = -1
            ' insertAt follows the last "key=value" line of the section. A new key therefore lands
            ' after the existing entries, ahead of any blank or other lines before the next
            ' header.
            Dim insertAt As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim text As String = lines(i).Trim()
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    ' Once the section has been found, the next header ends the scan. Only the
                    ' first block with that name is updated or extended.
                    If sectionAt >= 0 Then Exit For
                    If String.Equals(text.Substring(1, text.Length - 2), CStr(section), StringComparison.OrdinalIgnoreCase) Then
                        sectionAt = i
                        insertAt = i + 1
                    End If
                ElseIf sectionAt >= 0 AndAlso text.Contains("=") Then
                    If String.Equals(text.Substring(0, text.IndexOf("="c)).Trim(), CStr(key), StringComparison.OrdinalIgnoreCase) Then
                        ' The whole line is replaced, so its old spacing is dropped. The file is
                        ' saved at once.
                        lines(i) = entry
                        System.IO.File.WriteAllLines(path, lines)
                        Return 1
                    End If
                    ' Example: "[Lock]", "Flag=1", "", "[MySql]". The Flag line sets insertAt to
                    ' 2, the blank line is skipped, and "[MySql]" stops the loop. The new key is
                    ' inserted right after "Flag=1".
                    insertAt = i + 1
                End If
            Next
            ' A missing section, or a missing file whose list stays empty, gets the header and the
            ' entry appended at the end. File errors are not caught here and reach the caller.
            If sectionAt < 0 Then
                lines.Add("[" & CStr(section) & "]")
                lines.Add(entry)
            Else
                lines.Insert(insertAt, entry)
            End If
            System.IO.File.WriteAllLines(path, lines)
            Return 1
        End Function

    End Class
End Namespace
