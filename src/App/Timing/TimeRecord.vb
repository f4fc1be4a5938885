Imports System.Text
Imports App.Reporting
Imports System.IO.Ports
Imports MySql.Data.MySqlClient

Namespace App.Timing
Friend Class TimeRecord

    Public Counter As Long = 0
    Public Notes As Object = ""
    Public Label As Object = ""
    Public Description As Object = ""

    ''' <summary>
    ''' Now is formatted with a resource-supplied pattern and parsed back by CDate, so the stored
    ''' time keeps only what that pattern includes.
    ''' </summary>
    Public StartTime As DateTime = CDate(Format(Now, ResourceTable.ResourceStrings.GetString(12484)))

    ''' <summary>
    ''' Set the same way as StartTime, but read from Now separately, so the two can differ slightly.
    ''' </summary>
    Public EndTime As DateTime = CDate(Format(Now, ResourceTable.ResourceStrings.GetString(12484)))
End Class
End Namespace
