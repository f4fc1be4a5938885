' Stand-in for the string-hiding runtime's string table (ResourceTable.ResourceStrings).
' The program hides its own strings behind these calls; this stand-in decodes nothing and
' gives an empty string for every index.
Namespace ResourceTable
    Friend NotInheritable Class ResourceStrings

        Public Shared Function jsj(ByVal index As Integer) As String
            Return String.Empty
        End Function

        Public Shared Function GetString(ByVal index As Integer) As String
            Return String.Empty
        End Function

        Public Shared Function Lookup(ByVal index As Integer) As String
            Return String.Empty
        End Function

    End Class
End Namespace
