Namespace App.Reporting
    ''' <summary>A report row: the goods id, the user and the remark, as ReportLoader reads them.</summary>
    Friend Class ReportRecord
        Public goods_id As Long
        Public user As String = ""
        Public remark As String = ""
    End Class
End Namespace
