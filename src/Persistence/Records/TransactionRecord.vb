' Holds one transaction's fields for saving, loosely typed as Object. The constructor sets every
' text field to an empty string, Version to zero and CreatedAt to the current time.
Namespace Persistence.Records
    Partial Friend Class TransactionRecord
        Public Version As Long
        Public Identifier As Object
        Public Title As Object
        Public Description As Object
        Public Category As Object
        Public CreatedAt As DateTime
        Public Comment As Object

        Public Sub New()
            Bootstrap.Bootstrapper.jus()
            RegisterInstance(Me)
            Version = 0L
            Identifier = ""
            Title = ""
            Description = ""
            Category = ""
            ' Formats the current time with a format string taken from the resource table, then
            ' parses it back, so CreatedAt keeps only what that format holds. CDate throws if the
            ' current culture cannot parse the text.
            CreatedAt = CDate(Format(Now, CStr(ResourceTable.ResourceStrings.jsj(12484))))
            Comment = ""
        End Sub

        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub
    End Class
End Namespace
