' Builds a record whose constructor runs the shared bootstrap, hands the new instance to
' RegisterInstance, and then sets each field to zero or an empty string. The timestamp comes from
' formatting the current time with a format pattern read from the resource table and converting
' that text back to a Date, so it keeps only what the pattern writes out.
Namespace Scheduling
Partial Class ScheduleState

#Region "列表数据结构"

    Public Id As Long                  '数据库中的 编号
    Public LastUpdated As Date         '周期时间
    ''' <summary>
    ''' Fields declared without an As clause are typed Object and start as empty strings.
    ''' </summary>
    Public Label                       '城市
    Public Caption                     '行业
    Public Notes                       '流量
    Public Weight As Double            '覆盖率
    Public Scale As Double             '转化率
    Public Offset As Double            '利润覆盖率
    Public Total As Double             '利润总和
    Public Owner                       '活动名称
    Public Title                       '投放方式
    Public Location                    '投放平台
    Public Remark                      '内涵
#End Region


    Public Sub New()
        '初始化常用数据结构
        InitializeServices()
        RegisterInstance(Me)

        Id = 0

        ' The pattern's output must be parseable by CDate under the current culture, or the
        ' constructor throws InvalidCastException.
        LastUpdated = ParseDate(FormatValue(GetCurrentTime(), GetResourceText(12484)))
        Label = ""
        Caption = ""
        Notes = ""
        Weight = 0
        Scale = 0
        Offset = 0
        Total = 0

        Owner = ""
        Title = ""
        Location = ""
        Remark = ""

    End Sub

    Friend Shared Sub InitializeServices()
        Bootstrap.Bootstrapper.Init()

    End Sub

    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function

    Friend Shared Function GetResourceText(ByVal e As Integer) As Object
        Return ResourceTable.ResourceStrings.GetString(e)
    End Function

    ''' <summary>
    ''' Applies the VB Format function with the pattern converted to String.
    ''' </summary>
    Friend Shared Function FormatValue(ByVal e As Object, ByVal o As Object) As Object
        Return Format(e, CStr(o))
    End Function

    ''' <summary>
    ''' Parses the value as text by the current culture's date rules.
    ''' </summary>
    Friend Shared Function ParseDate(ByVal e As Object) As Date
        Return CDate(CStr(e))
    End Function

    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class

End Namespace
