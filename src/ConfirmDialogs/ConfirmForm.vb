' A confirmation dialog that shows a message under a chosen title and reports the user's choice as
' OK or No through DialogResult. The two buttons set the result and close the form, and the
' closing handler turns any result other than OK into No. On load the form registers close and
' result callbacks on the shared NoticeHost, and it removes them again while closing. Pressing the
' left mouse button on Label6 or Panel1 drags the window as if its caption were grabbed.
Namespace ConfirmDialogs
Friend Class ConfirmForm
#Region "窗体标题栏可移动和调节大小"
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean 'API函数
    Public Declare Function SendMessage Lib "user32.dll" _
        (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer 'API函数
#End Region
    Sub New(ByVal text As String, Optional ByVal title As String = "确认提示")
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        Me.Text = title
        ' The message goes into Label1, and the title defaults to a fixed confirmation caption
        ' when none is given.
        Me.Label1.Text = text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.No
        Me.Close()

    End Sub
    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' New delegates are built here for the same two handlers that Me_Load added.
        Maintenance.SetupHelpers.NoticeHost.RemoveCloseCallback(New Notifications.DialogHost.CloseCallback(AddressOf NoticeHost_CloseRequested))
        Maintenance.SetupHelpers.NoticeHost.RemoveResultCallback(New Notifications.DialogHost.ResultCallback(AddressOf NoticeHost_ResultReturned))

        ' Closing through the title bar leaves Cancel as the result, so this maps it to No.
        If Not (Me.DialogResult = DialogResult.OK) Then
            Me.DialogResult = DialogResult.No
        End If
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton1.Click
        ' Turns any result other than OK into No.
        If Not (Me.DialogResult = DialogResult.OK) Then
            Me.DialogResult = DialogResult.No
        End If
    End Sub

    ''' <summary>
    ''' 窗体标题栏可移动和调节大小
    ''' </summary>
    ''' <param name="sender">触发事件的对象</param>
    ''' <param name="e">鼠标事件的数据</param>
    ''' <remarks>适用于本窗体内的所有控件，所以没必要使用Form窗体的MouseDown事件，以至于需要访问标题栏时要先隐藏窗体内的所有控件。该方法具有普遍适用性。</remarks>
    Private Sub Me_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown, Panel1.MouseDown
        Dim IsConditionSatisfied As Boolean = False

        ' A maximized window is not dragged, and only the left button starts a move.
        IsConditionSatisfied = (e.Button = Windows.Forms.MouseButtons.Left) And (Not (Me.WindowState = FormWindowState.Maximized))

        If IsConditionSatisfied Then
            DragWindow()
        End If
    End Sub
    ''' <summary>
    ''' 内部堆栈调用，用于窗体标题栏拖动
    ''' </summary>
    ''' <remarks>窗体移动及调整大小，通过模拟单击窗体的标题栏实现，兼容性较强。</remarks>
    Private Sub DragWindow()
        ' Releasing the mouse capture first lets the system take over the drag. &HA1 is
        ' WM_NCLBUTTONDOWN and 2 is HTCAPTION, which makes Windows run its own window-move loop.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Maintenance.SetupHelpers.NoticeHost.AddCloseCallback(New Notifications.DialogHost.CloseCallback(AddressOf NoticeHost_CloseRequested))
        ' The close handling runs once right after subscribing, and the result handling does the
        ' same below.
        HandleClose()
        Maintenance.SetupHelpers.NoticeHost.AddResultCallback(New Notifications.DialogHost.ResultCallback(AddressOf NoticeHost_ResultReturned))
        HandleResult()
    End Sub

    Private Sub NoticeHost_CloseRequested(ByVal code As Integer)
        HandleClose()
    End Sub

    Private Sub HandleClose()
    End Sub

    Private Sub HandleResult()
    End Sub

    Private Sub NoticeHost_ResultReturned(ByVal result As String)
        HandleResult()
    End Sub
End Class
End Namespace
