' Holds per-session values: a tick count, a start time, object-typed text fields and four doubles.
' The constructor calls Refresh and RegisterInstance before resetting every field, so both see the
' instance with default values. StartTime is built by formatting the current time with a looked-up
' pattern and parsing that text back to a Date.
Namespace App.Session
Friend Partial Class SessionInfo
    Public Ticks As Int64
    Public StartTime As Date
    Public Title As [Object]
    Public Caption As [Object]
    Public Tag As [Object]
    Public Description As [Object]
    Public Ratio As Double
    Public Weight As Double
    Public Scale As Double
    Public Offset As Double
    Public Footer As [Object]
    Public Header As [Object]
    Public Prefix As [Object]
    Public Suffix As [Object]

    Public Sub New()
        Refresh()
        RegisterInstance(Me)
        Ticks = 0
        ' Going through text keeps only the parts of the current time that the pattern writes out.
        StartTime = ParseDate(FormatValue(GetCurrentTime(), LookupResource(12484)))
        Title = ""
        Caption = ""
        Tag = ""
        Description = ""
        Ratio = 0
        Weight = 0
        Scale = 0
        Offset = 0
        Footer = ""
        Header = ""
        Prefix = ""
        Suffix = ""
    End Sub

    Friend Shared Sub Refresh()
        Bootstrap.Bootstrapper.jus()
    End Sub

    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function

    Friend Shared Function LookupResource(e As Integer) As [Object]
        Return ResourceTable.ResourceStrings.jsj(e)
    End Function

    Friend Shared Function FormatValue(e As [Object], o As [Object]) As [Object]
        Return Format(e, CStr(o))
    End Function

    Friend Shared Function ParseDate(e As [Object]) As Date
        ' CDate reads the text under the current culture and throws if it is not a recognizable
        ' date.
        Return CDate(CStr(e))
    End Function

    ''' <summary>
    ''' Both flags return fixed constants, independent of any instance state.
    ''' </summary>
    Friend Shared Function IsEnabled() As Boolean
        Return True
    End Function

    Friend Shared Function IsDisabled() As Boolean
        Return False
    End Function
    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class
End Namespace
