Namespace App.Records
Class Record
    Public Id As Long = 0
    ''' <summary>
    ''' Now is formatted with the resource format string and parsed back, so the default keeps only
    ''' what that format holds.
    ''' </summary>
    Public CreatedAt As Date = CDate(Format(Now, ResourceTable.ResourceStrings.jsj(12484)))
    ''' <summary>
    ''' These text fields are declared without As, so they are Object holding "" and keep whatever
    ''' type is later assigned.
    ''' </summary>
    Public Name = ""
    Public Code = ""
    Public Notes = ""
    Public Weight As Double = 0
    Public Price As Double = 0
    Public Discount As Double = 0
    Public Tax As Double = 0
    Public Comment = ""
    Public Remarks = ""
    Public Description = ""
    Public Reference = ""
    Public Status = ""

End Class
End Namespace
