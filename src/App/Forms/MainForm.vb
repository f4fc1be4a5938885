' Declares the main window as a designer-generated partial form, listing its child controls as
' WithEvents fields and a few private fields for record count, page and filter state. The
' constructor builds the controls, and Dispose releases the held components before the base form
' cleans up.
Namespace App.Forms
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is still disposed even if disposing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose, not when disposing is False,
            ' and only if any were created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As Object

    ''' <summary>
    ''' Because these fields are WithEvents, a Handles clause stays attached to whatever control a
    ''' field currently holds, so assigning a new control to a field moves its handlers to that
    ''' control.
    ''' </summary>
    Friend WithEvents _topPanel As PanelControls.PanelControl
    Friend WithEvents _topSplitter As System.Windows.Forms.Splitter
    Friend WithEvents _middlePanel As PanelControls.PanelControl
    Friend WithEvents _bottomSplitter As System.Windows.Forms.Splitter
    Friend WithEvents _bottomPanel As PanelControls.PanelControl
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _endDateLabel As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents _startDateLabel As System.Windows.Forms.Label
    Friend WithEvents CrystalButton2 As Buttons.CrystalButton
    Friend WithEvents CrystalButton1 As Buttons.CrystalButton
    Friend WithEvents MyTextBox1 As HintTextBoxControls.HintTextBox
    Friend WithEvents PngButton1 As DraggableImage.DraggableImageControl
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MyProgress1 As ProgressControls.ProgressControl
    Friend WithEvents _detailLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "字段"
    Private _headerHeight As Integer
    Private _rowHeight As Integer
    Private _filterText As Object = ""
    Private _recordCount As Integer = 0
    ''' <summary>
    ''' Paging starts on page 1 with 2000 rows per page, and the record and page counts start at
    ''' zero.
    ''' </summary>
    Private _currentPage As Integer = 1
    Private _pageCount As Integer = 0
    Private _pageSize As Integer = 2000
    Private _lastRefreshTicks As Long = 0
#End Region

End Class
End Namespace
