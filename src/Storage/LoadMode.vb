Namespace Storage
    ''' <summary>
    ''' How a page's store is used: Database for a page that queries on demand, Cached for one
    ''' that keeps its rows. Every mode opens the same kind of connection.
    ''' </summary>
    Friend Enum LoadMode
        Database = 0
        Cached = 1
    End Enum
End Namespace
