' Lets the user set a new password: both entries must match, and the trimmed value is then
' encrypted and written through the maintenance helpers. The window drags by its title panel and
' label, and several buttons close it.
Namespace AppUi
Partial Friend Class MainForm
    Inherits SkinForm.CCWin.SkinMain
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Sub TitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        ' Only a left-button press on a non-maximized window starts a drag.
        If e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized Then
            DragWindow()
        End If
    End Sub
    Private Sub DragWindow()
        ' Releasing capture lets Windows take over the mouse; WM_NCLBUTTONDOWN with HTCAPTION (2)
        ' makes the press act as a title-bar drag.
        ReleaseCapture()
        Call SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Entries are compared trimmed, so surrounding spaces are neither rejected nor stored, and
        ' whitespace-only input counts as empty.
        If Me.MyTextBox1.Text.Trim <> "" And Me.MyTextBox2.Text.Trim <> "" Then
            If Me.MyTextBox1.Text.Trim = Me.MyTextBox2.Text.Trim Then
                Global.Maintenance.SetupHelpers.WritePassword(Global.Maintenance.SetupHelpers.Encrypt(Me.MyTextBox1.Text.Trim, ResourceTable.ResourceStrings.GetString(5744)))
                Dim fr As New Global.MessageDialogs.MessageDialog("用户密码修改成功！", "提示")
                fr.ShowDialog()
                ' The form closes only on success; otherwise it stays open for correction.
                Me.Close()
            Else
                Dim fr As New Global.MessageDialogs.MessageDialog("两次密码不一致！", "提示")
                fr.ShowDialog()
            End If
        Else
            Dim fr As New Global.MessageDialogs.MessageDialog("密码不能为空！", "提示")
            fr.ShowDialog()
        End If
    End Sub
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub
End Class
End Namespace
