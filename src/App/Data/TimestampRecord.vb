' Builds a record of text fields, measurements and a timestamp, starting with a zero counter,
' empty strings and zero numbers. The constructor calls FlushPending and RegisterInstance before
' setting any field. The timestamp is the current time, formatted with a looked-up format string
' and then parsed back to a date.
Namespace App.Data
    Friend Partial Class TimestampRecord
        Public Counter As Long
        Public Timestamp As Date
        Public Label As Object
        Public Title As Object
        Public Summary As Object
        Public Width As Double
        Public Height As Double
        Public Weight As Double
        Public Ratio As Double
        Public Notes As Object
        Public Source As Object
        Public Origin As Object
        Public Category As Object
        Public Details As Object

        Public Sub New()
            FlushPending()
            RegisterInstance(Me)
            Counter = 0L
            ' Formatting and then parsing drops any part of the time that the looked-up format
            ' does not print. If the formatted text is not a valid date, CDate throws and
            ' construction fails.
            Timestamp = ParseDate(FormatValue(GetCurrentTime(), LookupResource(12484)))
            Label = ""
            Title = ""
            Summary = ""
            Width = 0
            Height = 0
            Weight = 0
            Ratio = 0
            Notes = ""
            Source = ""
            Origin = ""
            Category = ""
            Details = ""
        End Sub

        Friend Shared Sub FlushPending()
            Bootstrap.Bootstrapper.jus()
        End Sub

        Friend Shared Function GetCurrentTime() As Date
            Return Now
        End Function

        Friend Shared Function LookupResource(e As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(e)
        End Function

        Friend Shared Function FormatValue(e As Object, o As Object) As Object
            Return Format(e, CStr(o))
        End Function

        Friend Shared Function ParseDate(e As Object) As Date
            Return CDate(CStr(e))
        End Function

        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub

    End Class
End Namespace
