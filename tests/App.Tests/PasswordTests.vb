Imports MessageDialogs

''' <summary>Setting the password, the lock screen and changing the password.</summary>
Public Class PasswordTests

    ''' <summary>
    ''' The key comes from the resource table, and the equal stored values below show it is the same
    ''' key the password forms use.
    ''' </summary>
    Private Shared ReadOnly Key As String = ResourceTable.ResourceStrings.GetString(5744)

    Private Shared Function StoredPassword() As String
        ' ReadPassword gives the stored cipher text, and Decrypt turns it back into the plain
        ' password for comparison.
        Return Maintenance.SetupHelpers.Decrypt(Maintenance.SetupHelpers.ReadPassword(), Key)
    End Function

    <Fact>
    Public Sub SetThenLockRefusesCloseAndWrongEntryThenTheRightOneUnlocks()
        UseNewSettings()
        Dim setForm As New AppUi.MainForm
        setForm.Show()
        ' The first entry has spaces around it and the second has none, yet they match and the
        ' stored value is "secret": the surrounding spaces neither stop the match nor get stored.
        setForm.MyTextBox1.Text = " secret "
        setForm.MyTextBox2.Text = "secret"
        Dim shown = Closing(Of MessageDialog)(Sub() Click(setForm.Button1))
        Assert.Single(shown)
        Assert.True(setForm.IsDisposed)
        Assert.Equal("secret", StoredPassword())

        Dim lockForm As New App.Login2.LoginForm
        lockForm.Show()
        ' Closing the lock screen is refused, so the form stays undisposed until the right
        ' password is typed.
        lockForm.Close()
        Assert.False(lockForm.IsDisposed)
        lockForm.MyTextBox1.Text = "wrong"
        Press(lockForm.MyTextBox1, ControlChars.Cr)
        Assert.False(lockForm.IsDisposed)
        ' After a wrong entry all five characters of "wrong" are selected, ready to be typed over.
        Assert.Equal(5, lockForm.MyTextBox1.SelectionLength)
        lockForm.MyTextBox1.Text = "secret"
        Press(lockForm.MyTextBox1, ControlChars.Cr)
        Assert.True(lockForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub SettingRefusesEmptyAndUnequalEntries()
        UseNewSettings()
        Dim setForm As New AppUi.MainForm
        setForm.Show()
        ' Blank spaces count as empty, so this pair is refused just like the unequal pair after
        ' it, and neither attempt writes a password.
        setForm.MyTextBox1.Text = "   "
        setForm.MyTextBox2.Text = "a"
        Assert.Single(Closing(Of MessageDialog)(Sub() Click(setForm.Button1)))
        setForm.MyTextBox1.Text = "a"
        setForm.MyTextBox2.Text = "b"
        Assert.Single(Closing(Of MessageDialog)(Sub() Click(setForm.Button1)))
        Assert.False(setForm.IsDisposed)
        Assert.Equal("", Maintenance.SetupHelpers.ReadPassword())
        setForm.Close()
    End Sub

    <Fact>
    Public Sub ChangeStoresOnlyWithTheRightOldPasswordAndTwoEqualNewOnes()
        UseNewSettings()
        Maintenance.SetupHelpers.WritePassword(Maintenance.SetupHelpers.Encrypt("old", Key))
        Dim changeForm As New App.Login.LoginForm
        changeForm.Show()
        ' Three refused cases: a wrong old password, unequal new entries and an empty first new
        ' entry; each shows one message and leaves "old" stored.
        For Each entry In {({"wrong", "new", "new"}), ({"old", "new", "other"}), ({"old", "", "new"})}
            changeForm.MyTextBox3.Text = entry(0)
            changeForm.MyTextBox1.Text = entry(1)
            changeForm.MyTextBox2.Text = entry(2)
            Assert.Single(Closing(Of MessageDialog)(Sub() Click(changeForm.Button1)))
            Assert.Equal("old", StoredPassword())
        Next
        changeForm.MyTextBox3.Text = "old"
        changeForm.MyTextBox1.Text = "new"
        changeForm.MyTextBox2.Text = "new"
        ' The accepted change also shows one message, stores the new password under the same key
        ' and disposes the form.
        Assert.Single(Closing(Of MessageDialog)(Sub() Click(changeForm.Button1)))
        Assert.Equal("new", StoredPassword())
        Assert.True(changeForm.IsDisposed)
    End Sub

End Class
