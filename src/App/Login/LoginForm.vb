' Lets the user replace a stored password, and lets the window be dragged by its panel or label.
' Button1 first requires both new-password boxes to be nonblank. It then decrypts the stored
' password and compares it with the current one typed, and requires the two new entries to match
' before encrypting and saving. Each failed check shows its own message and leaves the form open.
Imports System.Runtime.InteropServices
Imports Maintenance
Imports MessageDialogs
Imports ResourceTable

Namespace App.Login
Partial Class LoginForm
    Inherits SkinForm.CCWin.SkinMain
    Public Sub New()
        RegisterInstance(Me)
        InitializeComponent()
    End Sub
    '窗体拖动模块
    <DllImport("user32.dll")> Public Shared Function ReleaseCapture() As Boolean
    End Function
    <DllImport("user32.dll")> Public Shared Function SendMessage( _
    ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, _
    ByVal lParam As Integer) As Integer

    End Function
    Private Sub 登陆_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, Label6.MouseDown
        Dim bool_isLeftDown As Boolean
        ' Only a left press on a window that is not maximized starts a drag.
        bool_isLeftDown = (e.Button = Windows.Forms.MouseButtons.Left) And (Me.WindowState <> FormWindowState.Maximized)

        If bool_isLeftDown Then
            ReleaseCapture()
            ' &HA1 is WM_NCLBUTTONDOWN and 2 is HTCAPTION. Releasing capture first lets Windows
            ' treat this as a press on the caption and move the window itself.
            SendMessage(Me.Handle, &HA1, 2, 0)
        End If
    End Sub
    '设置窗体边框样式
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
    End Sub


    ''**强行退出窗体
    ''
    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If (MyTextBox1.Text.Trim <> "") And (MyTextBox2.Text.Trim <> "") Then
            ' The current password is compared untrimmed, unlike the new entries. The same
            ' resource string goes to Decrypt here and to Encrypt below, so a saved password
            ' passes this check next time.
            If (SetupHelpers.Decrypt(SetupHelpers.ReadPassword(), ResourceStrings.GetString(5744)) = MyTextBox3.Text) Then
                If (MyTextBox1.Text.Trim = MyTextBox2.Text.Trim) Then
                    ' The trimmed value is stored, so spaces typed around the new password are
                    ' dropped.
                    SetupHelpers.WritePassword(SetupHelpers.Encrypt(MyTextBox1.Text.Trim, ResourceStrings.GetString(5744)))
                    Dim successDialog As New MessageDialog(ResourceStrings.GetString(12408), ResourceStrings.GetString(3438))
                    successDialog.ShowDialog()
                    Me.Close()
                Else
                    Dim mismatchDialog As New MessageDialog(ResourceStrings.GetString(12426), ResourceStrings.GetString(3438))
                    mismatchDialog.ShowDialog()
                End If
            Else
                Dim wrongPasswordDialog As New MessageDialog(ResourceStrings.GetString(12446), ResourceStrings.GetString(3438))
                wrongPasswordDialog.ShowDialog()
            End If
        Else
            Dim emptyInputDialog As New MessageDialog(ResourceStrings.GetString(12466), ResourceStrings.GetString(3438))
            emptyInputDialog.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class
End Namespace
