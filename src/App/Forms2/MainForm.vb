Namespace App.Forms2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on explicit disposal; from the finalizer (disposing False) other managed
            ' objects must not be touched. Nothing is done when no handle was stored.
            If disposing AndAlso Not _components Is Nothing Then
                ' The field is typed Object, so this call is late-bound: whatever is stored here
                ' must expose Dispose, or a runtime error is raised.
                _components.Dispose()
            End If
        Finally
            ' Runs even if disposing the handle throws, so the form's own components are still
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Private _components As Object
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Friend WithEvents OpenProductMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private _headerHeight As Integer, _rowHeight As Integer
    ''' <summary>
    ''' _pageSize is in rows, so a page holds 2000 rows. _currentPage counts from 1, while
    ''' _pageCount starts at 0.
    ''' </summary>
    Private _filterText As Object = "", _recordCount As Integer = 0, _currentPage As Integer = 1, _pageCount As Integer = 0, _pageSize As Integer = 2000, _elapsedTicks As Long

    Sub New()

        ' 此调用是窗体设计器所必需的。
        _elapsedTicks = 0
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
End Class
End Namespace
