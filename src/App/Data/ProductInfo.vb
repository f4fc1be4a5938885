Namespace App.Data
    ''' <summary>One product as the favourites and the history store it: its id, when it was recorded and its eleven grid columns.</summary>
    Friend Class ProductInfo
        Public Id As Long
        Public RecordDate As Date
        Public ItemId As String = ""
        Public Title As String = ""
        Public ShopName As String = ""
        Public Price As Double
        Public Sales As Double
        Public ReviewCount As Double
        Public Rating As Double
        Public Category As String = ""
        Public Location As String = ""
        Public Remark As String = ""
        Public Url As String = ""
    End Class
End Namespace
