' A borderless message dialog that shows the given text under a title, lets the user move it by
' dragging its title area, and closes from either button. Between Load and FormClosing it listens
' to the notice host's close and result events. A one-shot timer moves focus to Button1 after the
' dialog appears.
Namespace MessageDialogs
Friend Class MessageDialog

    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub TitleBar_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        Dim canDrag As Boolean
        ' Dragging starts only for the left button and only while the window is not maximized.
        canDrag = e.Button = MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized
        If canDrag = True Then
            DragWindow()
        End If
    End Sub

    Private Sub DragWindow()
        ' Capture is released first so the form no longer holds the mouse when the message hands
        ' the drag over to the system.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' When no title is passed, the default caption is used.
    ''' </summary>
    Public Sub New(ByVal text As String, Optional ByVal title As String = "提示")
        InitializeComponent()
        Me.Text = title
        Me.Label1.Text = text
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As EventArgs) Handles PngButton1.MouseClick
        Me.Close()

    End Sub

    Private Sub MessageDialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' These removals pair with the subscriptions made in Load, so the host's events stop
        ' reaching a closed dialog.
        RemoveHandler Maintenance.SetupHelpers.NoticeHost.CloseRequested, AddressOf HostClose
        RemoveHandler Maintenance.SetupHelpers.NoticeHost.ResultReturned, AddressOf HostMessage
    End Sub

    Private Sub MessageDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        AddHandler Maintenance.SetupHelpers.NoticeHost.CloseRequested, AddressOf HostClose
        HandleClose()
        AddHandler Maintenance.SetupHelpers.NoticeHost.ResultReturned, AddressOf HostMessage
        MessageUpdated()
        ' The timer is started only after the handlers are attached and the initial updates have
        ' run.
        Timer1.Enabled = True

    End Sub

    Private Sub HostClose(ByVal code As Integer)
        HandleClose()
    End Sub

    Private Sub HandleClose()

    End Sub

    Private Sub MessageUpdated()

    End Sub

    Private Sub HostMessage(ByVal message As String)
        MessageUpdated()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The timer turns itself off, so focus moves to Button1 only on the first tick.
        Me.Timer1.Enabled = False
        Me.Button1.Focus()
    End Sub


End Class
End Namespace
