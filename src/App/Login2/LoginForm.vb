' A password gate that cannot be closed until the right password is entered. Pressing Enter in
' MyTextBox1 compares the text with the stored password, decrypted by SetupHelpers. A match sets
' isAuthorized, writes a lock flag and closes the form.
Namespace App.Login2
    Friend Class LoginForm

        Private isAuthorized As Boolean = False

        Private Sub LoginForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            ' Any close is cancelled while unauthorized, and the form is shown again.
            If Not Me.isAuthorized Then
                e.Cancel = True
                Me.Show()
            End If
        End Sub

        Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.SkinMobile = False
        End Sub

        Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

            Dim changeForm As New App.Login.LoginForm()

            changeForm.ShowDialog()
            ' ShowDialog blocks until the dialog closes, so the form is disposed only after the
            ' user is done with it.
            changeForm.Dispose()
        End Sub

        Private Sub MyTextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyTextBox1.KeyPress
            Dim isEnter As Boolean = (e.KeyChar = ControlChars.Cr)
            If Not isEnter Then
                Return
            End If

            Dim hasText As Boolean = (Me.MyTextBox1.Text <> "")
            ' Enter on an empty box compares nothing but is still swallowed below.
            If hasText Then
                Dim isMatch As Boolean = (Me.MyTextBox1.Text = Maintenance.SetupHelpers.Decrypt(Maintenance.SetupHelpers.ReadPassword(), ResourceTable.ResourceStrings.GetString(5744)))
                If isMatch Then
                    ' The flag must be set before Close; otherwise FormClosing would cancel the
                    ' close.
                    Me.isAuthorized = True
                    Maintenance.SetupHelpers.WriteLockFlag(ResourceTable.ResourceStrings.GetString(3798))
                    Me.Close()
                Else
                    Me.Label3.Text = "请输入密码"
                    ' Selecting the whole wrong entry lets the next keystroke replace it.
                    Me.MyTextBox1.SelectionStart = 0
                    Me.MyTextBox1.SelectionLength = Len(Me.MyTextBox1.Text)
                End If
            End If

            e.Handled = True
        End Sub
    End Class
End Namespace
