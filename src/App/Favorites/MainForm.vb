Namespace App.Favorites
    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private components As Object
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents MyPanel1 As PanelControls.PanelControl
        Friend WithEvents PngButton1 As DraggableImage.DraggableImageControl
        Friend WithEvents MyTextBox1 As HintTextBoxControls.HintTextBox
        Friend WithEvents CrystalButton1 As Buttons.CrystalButton
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
        Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
        Friend WithEvents MyPanel2 As PanelControls.PanelControl
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
        Friend WithEvents MyPanel3 As PanelControls.PanelControl
        Friend WithEvents MyProgress1 As ProgressControls.ProgressControl
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Friend WithEvents OpenProductUrlMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents AddFavoriteMenuItem As System.Windows.Forms.ToolStripMenuItem

        Private _connection As Object = New AppSettings.SettingsStore(Storage.LoadMode.Database)
        Private _headerHeight As Integer
        Private _rowHeight As Integer
        Private _queryText As Object = ""
        Private _recordCount As Integer = 0
        Private _currentPage As Integer = 1
        Private _pageCount As Integer = 0
        Private _pageSize As Integer = 1000
        Private _lastRefreshTicks As Long = 0
        Private _isInitialized As Boolean = True

        Public Sub New()
            ' Field initializers, including the settings store below, run right after this call
            ' and before InitializeComponent, so they cannot use any controls.
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' 窗体关闭时自动释放
        ''' </summary>
        ''' <param name="disposing">是否为用户调用</param>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                ' Only on explicit disposal, not from the finalizer, and only when the container was
                ' set.
                If disposing AndAlso components IsNot Nothing Then
                    ' The container is typed Object, so this call is late-bound and resolved at run
                    ' time; an object with no Dispose member raises a MissingMemberException here.
                    components.Dispose()
                End If
            Finally
                ' Runs in Finally so the form's own resources are still released when the container's
                ' Dispose throws; the exception then propagates to the caller.
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
