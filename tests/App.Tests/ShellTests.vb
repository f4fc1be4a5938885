Imports System.IO
Imports System.Reflection

''' <summary>The main window's cards, tabs and start page, its close button, the lock flag at the start, the language menu, the confirm dialog, the About window and the notice window.</summary>
Public Class ShellTests

    ''' <summary>The running shell, shown as the start shows it. Its closing ends the process, so it is never closed.</summary>
    Private Shared Function Shell() As MainWindow.AppShell
        ' My.Forms gives the single default AppShell, so every test shares one window; settings
        ' are reset and the window shown only the first time, because closing it would end the
        ' process.
        Dim running As MainWindow.AppShell = My.MyProject.Forms.AppShell
        If Not running.Visible Then
            UseNewSettings()
            running.Show()
        End If
        ' DoEvents lets the shell handle queued messages, such as tab changes, before a test reads
        ' it.
        Application.DoEvents()
        Return running
    End Function

    ''' <summary>
    ''' Clicks a card, then pumps messages so the page it opens is in the tab control before the
    ''' next check.
    ''' </summary>
    Private Shared Sub Pick(ByVal card As Control)
        MouseClick(card)
        Application.DoEvents()
    End Sub

    Private Shared Function Forms(ByVal shell As MainWindow.AppShell) As List(Of Form)
        ' Each tab page exposes the form it hosts; the list is rebuilt on every call, so it
        ' reflects tabs opened or closed since the last one.
        Return shell.TabControl1.TabPages.Select(Function(p) p.Form).ToList()
    End Function

    ''' <summary>Clicks the tab's close box as the mouse does: a button down, which focuses what can take the focus, then up.</summary>
    Private Shared Sub CloseTab(ByVal page As MdiTabControl.TabPage)
        Dim header As Control = page.Header
        ' lParam packs the click point with y in the high word and x in the low word: half the
        ' header's height and 11 pixels from its right edge, so a header 24 high and 120 wide
        ' gives (12 << 16) Or 109 = 786541.
        Dim at As New IntPtr(((header.Height \ 2) << 16) Or (header.Width - 11))
        ' WndProc is protected, so it is reached by reflection to feed the header raw mouse
        ' messages.
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' &H201 and &H202 are the Win32 left-button down and up messages; wParam 1 on the down
        ' message marks the left button as held.
        wndProc.Invoke(header, New Object() {Message.Create(header.Handle, &H201, New IntPtr(1), at)})
        wndProc.Invoke(header, New Object() {Message.Create(header.Handle, &H202, IntPtr.Zero, at)})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ProgramStartsWithItsStartTabAndPassesTheStoreCheckWhileTheLicenceStillRefuses()
        Dim s As MainWindow.AppShell = Shell()
        Dim waited As Integer = 0
        ' The shell's background worker has to finish before its results are read; the loop waits
        ' at most 200 passes of 50 ms, about 10 seconds.
        While s.BackgroundWorker1.IsBusy AndAlso waited < 200
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            waited += 1
        End While
        Assert.True(s.StoresValid)
        Assert.IsType(Of App.StartPage.MainForm)(DirectCast(s.StartTabPage, MdiTabControl.TabPage).Form)
        Assert.IsType(Of App.Timing.TimeRecord)(Maintenance.SetupHelpers.Telemetry)
        Assert.Equal(Date.MaxValue, Maintenance.SetupHelpers.LastRunTime)
    End Sub

    <Fact>
    Public Sub CardOpensItsPageOnceAndASecondClickAddsNoTab()
        Dim s As MainWindow.AppShell = Shell()
        ' Each card is paired with the form type it must open: cards 1, 2 and 3 give the two
        ' product list pages and the data-entry page.
        For Each pair In {Tuple.Create(Of Control, Type)(s.PngButtonLable1, GetType(App.Forms.MainForm)), Tuple.Create(Of Control, Type)(s.PngButtonLable2, GetType(App.Forms2.MainForm)), Tuple.Create(Of Control, Type)(s.PngButtonLable3, GetType(DataEntry.ProductForm))}
            Pick(pair.Item1)
            ' The tab count is taken after the first click, so the second click on the same card
            ' can be shown to add no tab and only select the existing page.
            Dim count As Integer = s.TabControl1.TabPages.Count
            Assert.Equal(1, Forms(s).Where(Function(f) f.GetType() Is pair.Item2).Count())
            Pick(pair.Item1)
            Assert.Equal(count, s.TabControl1.TabPages.Count)
            Assert.Same(s.TabControl1.SelectedTab.Form, Forms(s).Single(Function(f) f.GetType() Is pair.Item2))
        Next
    End Sub

    <Fact>
    Public Sub ClosingThePagesTabLetsTheNextClickOpenANewPage()
        Dim s As MainWindow.AppShell = Shell()
        Pick(s.PngButtonLable1)
        ' The selected tab is the one the card just opened, so closing it removes that page's
        ' form.
        Dim page As MdiTabControl.TabPage = s.TabControl1.SelectedTab
        Dim first As Form = page.Form
        CloseTab(page)
        ' FormsViewOpened goes False when the tab closes, which lets the next click on the card
        ' build a new page instead of selecting the old one.
        Assert.False(s.FormsViewOpened)
        Assert.DoesNotContain(first, Forms(s))
        Pick(s.PngButtonLable1)
        Assert.NotSame(first, s.TabControl1.SelectedTab.Form)
        Assert.IsType(Of App.Forms.MainForm)(s.TabControl1.SelectedTab.Form)
    End Sub

    <Fact>
    Public Sub EachStartPageTileOpensItsPageAndTheCardsStillOpenPagesOnceTheLastTabIsClosed()
        Dim s As MainWindow.AppShell = Shell()
        Dim start As App.StartPage.MainForm = DirectCast(DirectCast(s.StartTabPage, MdiTabControl.TabPage).Form, App.StartPage.MainForm)
        ' Five start-page tiles, each paired with the form type whose page must become the
        ' selected tab.
        For Each pair In {Tuple.Create(Of Control, Type)(start.ImageButton7, GetType(App.Forms.MainForm)), Tuple.Create(Of Control, Type)(start.ImageButton4, GetType(App.Forms2.MainForm)), Tuple.Create(Of Control, Type)(start.ImageButton8, GetType(DataEntry.ProductForm)), Tuple.Create(Of Control, Type)(start.ImageButton5, GetType(App.DataMonitor.MainForm)), Tuple.Create(Of Control, Type)(start.ImageButton3, GetType(App.Favorites.MainForm))}
            Pick(pair.Item1)
            Assert.IsType(pair.Item2, s.TabControl1.SelectedTab.Form)
        Next
        ' Every tab closed, the start tab last while it is the only one: the cards still open pages,
        ' and a page's tab closes as the last one too.
        Do While s.TabControl1.TabPages.Count > 0
            ' Last() re-reads the tab list on every pass, and the loop ends only when every tab
            ' has closed.
            CloseTab(s.TabControl1.TabPages.Last())
        Loop
        ' Two rounds show that the card opens a page and its tab closes even when it is the only
        ' tab each time.
        For i As Integer = 1 To 2
            Pick(s.PngButtonLable2)
            Assert.IsType(Of App.Forms2.MainForm)(s.TabControl1.TabPages.Single().Form)
            CloseTab(s.TabControl1.SelectedTab)
            Assert.Empty(s.TabControl1.TabPages)
        Next
    End Sub

    <Fact>
    Public Sub LanguageChoiceIsSentAndReadBackByTheNextStringTable()
        Dim s As MainWindow.AppShell = Shell()
        ' Settings are reset after the shell is fetched, because Shell calls UseNewSettings only
        ' when it first shows the window.
        UseNewSettings()
        Maintenance.SetupHelpers.LanguageTable = New App.Text.StringTable
        Dim sent As New List(Of String)
        Dim note As New Notifications.DialogHost.ResultCallback(AddressOf sent.Add)
        Maintenance.SetupHelpers.NoticeHost.AddResultCallback(note)
        Try
            s.英文ToolStripMenuItem.PerformClick()
            ' A new StringTable reads the choice back from the settings: English gives mode 2 and
            ' Simplified Chinese mode 1.
            Assert.Equal(2, New App.Text.StringTable().Mode)
            s.简体中文ToolStripMenuItem.PerformClick()
            Assert.Equal(1, New App.Text.StringTable().Mode)
            ' Each menu click also sends its mode as text to the notice host's callbacks, in click
            ' order.
            Assert.Equal({"2", "1"}, sent)
        Finally
            Maintenance.SetupHelpers.NoticeHost.RemoveResultCallback(note)
        End Try
    End Sub

    <Fact>
    Public Sub TheCloseButtonAsksFirstAndNoKeepsTheWindow()
        Dim s As MainWindow.AppShell = Shell()
        ' The close card must show one confirm dialog; closing that dialog gives No, as the
        ' confirm test below shows, so the shell stays visible.
        Assert.Single(Closing(Of ConfirmDialogs.ConfirmForm)(Sub() Pick(s.PngButton3)))
        Assert.True(s.Visible)
    End Sub

    <Fact>
    Public Sub TheAboutWindowsLinkOpensTheNoticeWindow()
        Dim s As MainWindow.AppShell = Shell()
        Dim notices As List(Of MainApp.MainForm) = Nothing
        ' The second delegate runs on the About window while it is open: it raises the link click,
        ' collects the notice window that opens, then closes the About window.
        Dim abouts = Closing(Of App.MainForm)(Sub() Pick(s.PngButtonLable9),
                                              Sub(about)
                                                  notices = Closing(Of MainApp.MainForm)(Sub() Raise(about.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(New LinkLabel.Link())))
                                                  about.Close()
                                              End Sub)
        Assert.Single(abouts)
        Assert.Single(notices)
    End Sub

    <Fact>
    Public Sub AStoredLockFlagShowsTheLockScreenAtTheStartUntilThePasswordIsTyped()
        Dim s As MainWindow.AppShell = Shell()
        UseNewSettings()
        ' A stored lock flag of "1" and a password encrypted with the resource key set up the
        ' state the start reads.
        Maintenance.SetupHelpers.WriteLockFlag("1")
        Maintenance.SetupHelpers.WritePassword(Maintenance.SetupHelpers.Encrypt("secret", ResourceTable.ResourceStrings.GetString(5744)))
        Dim locks = Closing(Of App.Login2.LoginForm)(Sub()
                                                         ' The start again: Load reads the flag and starts Timer3, whose tick turns it off and shows the lock screen.
                                                         Raise(s, "OnLoad", EventArgs.Empty)
                                                         ' Timer3 must be running straight after Load; the
                                                         ' loop then pumps messages for at most 10 seconds
                                                         ' until its tick stops it.
                                                         Assert.True(s.Timer3.Enabled)
                                                         Dim until As Date = Now.AddSeconds(10)
                                                         Do While s.Timer3.Enabled AndAlso Now < until
                                                             Application.DoEvents()
                                                         Loop
                                                     End Sub,
                                                     Sub(lock)
                                                         ' Typing the stored password and Enter unlocks the
                                                         ' lock screen, as in the password tests.
                                                         lock.MyTextBox1.Text = "secret"
                                                         Press(lock.MyTextBox1, ControlChars.Cr)
                                                     End Sub)
        Assert.Single(locks)
        Assert.Equal("", Maintenance.SetupHelpers.ReadLockFlag())
    End Sub

    ''' <summary>Shows a ConfirmForm modally and does the action to it once it shows.</summary>
    Private Shared Function Answer(ByVal action As Action(Of ConfirmDialogs.ConfirmForm)) As DialogResult
        Dim dialog As New ConfirmDialogs.ConfirmForm("t")
        ' The action is attached to Shown, so it runs once the modal loop is running; running it
        ' before ShowDialog would act on a form not yet shown.
        AddHandler dialog.Shown, Sub() action(dialog)
        Return dialog.ShowDialog()
    End Function

    <Fact>
    Public Sub ConfirmGivesOkOnlyFromButton1AndNoFromEveryOtherClose()
        ' Only Button1 gives OK; Button2, PngButton1 and a plain Close all give No, not the Cancel
        ' that closing a modal form gives by default.
        Assert.Equal(DialogResult.OK, Answer(Sub(d) Click(d.Button1)))
        Assert.Equal(DialogResult.No, Answer(Sub(d) Click(d.Button2)))
        Assert.Equal(DialogResult.No, Answer(Sub(d) Click(d.PngButton1)))
        Assert.Equal(DialogResult.No, Answer(Sub(d) d.Close()))
    End Sub

    ''' <summary>Opens the notice window with Info.xml in the start folder holding text (Nothing: no file).</summary>
    Private Shared Function Notice(ByVal text As String) As RichTextBox
        ' Info.xml is read from the start folder, so the test writes it there and deletes it in
        ' Finally even when the window throws.
        Dim file As String = Path.Combine(Application.StartupPath, "Info.xml")
        ' Nothing writes no file, which gives the missing-file case.
        If text IsNot Nothing Then System.IO.File.WriteAllText(file, text)
        Try
            Dim window As New MainApp.MainForm
            window.Show()
            Application.DoEvents()
            window.Close()
            Return window.RichTextBox1
        Finally
            System.IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Public Sub NoticeWindowShowsTheInformationRtfOrItsFallback()
        ' The text shown with no file is the fallback; an XML file without Information, an
        ' Information that is not RTF and a file that is not XML must all show that same text.
        Dim fallback As String = Notice(Nothing).Text
        Assert.NotEqual("", fallback)
        Assert.Equal(fallback, Notice("<Root><Other/></Root>").Text)
        Assert.Equal(fallback, Notice("<Root><Information>not rtf</Information></Root>").Text)
        Assert.Equal(fallback, Notice("not xml").Text)
        ' Only well-formed RTF inside Information replaces the fallback; Trim is applied because
        ' the box's plain text can end with a line break.
        Assert.Equal("Notice", Notice("<Root><Information>{\rtf1\ansi Notice}</Information></Root>").Text.Trim())
    End Sub

End Class
