' Borderless main window: a panel and a label act as its title bar and drag the form through
' user32 calls. On load, a label is filled from the resource string table. Two controls close the
' form, and the link opens another form modally.
Imports ResourceTable

Namespace App
    Partial Friend Class MainForm
        Inherits SkinForm.CCWin.SkinMain

#Region "无边框窗体移动代码"
        Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean

        Public Declare Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
#End Region

        Public Sub New()
            RegisterInstance(Me)
            Me.InitializeComponent()
        End Sub

        '窗体无边框后，标题栏拖动窗体事件
        Private Sub TitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
            ' Dragging only starts with the left button and when the form isn't maximized.
            Dim canDrag As Boolean = (e.Button = MouseButtons.Left) And (Me.WindowState <> FormWindowState.Maximized)
            If canDrag Then
                DragWindow()
            End If
        End Sub
        Private Sub DragWindow()
            ' Mouse capture must be released first so Windows can take over the mouse for its own
            ' move loop.
            ReleaseCapture()
            ' Message 161 with wParam 2 is a non-client left-button press on the caption, so
            ' Windows moves the window as if its title bar were dragged.
            SendMessage(Me.Handle, 161, 2, 0)
        End Sub
        Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Label8.Text = CStr(ResourceStrings.jsj(12248))
        End Sub

        '关闭按钮功能
        Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
            Me.Close()
        End Sub

        '联系方式
        Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
            ' This is the MainForm in the MainApp namespace, not this class.
            Dim qq As New Global.MainApp.MainForm
            qq.ShowDialog()
            ' A form shown with ShowDialog isn't disposed when it closes, so it is disposed here.
            qq.Dispose()
        End Sub
        Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PngButton1.MouseClick
            Me.Close()
        End Sub
        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub

    End Class
End Namespace
