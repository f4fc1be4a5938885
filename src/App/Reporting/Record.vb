' Record carries one row's five fields. Its constructor sets defaults, so a Record that is never
' filled still has Id 0, the current time and three empty strings.
Namespace App.Reporting
Partial Class Record

    Public Id As Long
    Public Timestamp As DateTime
    Public Title As Object
    Public Author As Object
    Public Notes As Object

    Public Sub New()
        InitializeCache()
        RegisterInstance(Me)
        Id = 0
        Timestamp = CDate(Format(Now, CStr(GetText(12484))))
        Title = ""
        Author = ""
        Notes = ""
    End Sub

    Friend Shared Sub InitializeCache()
        Bootstrap.Bootstrapper.jus()
    End Sub

    Friend Shared Function GetText(ByVal id As Integer) As Object
        Return ResourceTable.ResourceStrings.jsj(id)
    End Function
    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class
End Namespace
