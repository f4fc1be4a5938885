Namespace App.Data
    ''' <summary>The start page's data holder. The page creates one and reads no member of it.</summary>
    Friend Class DataSource
    End Class
End Namespace
