Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports App.DataMonitor

''' <summary>The data-monitor page over the MySQL store: load, the date-range query on its worker, the paging buttons, and DataAccess2's server-time read.</summary>
Public Class DataMonitorPageTests

    <Fact>
    Public Sub LoadSetsThePickersAndClosingClearsTheShellFlag()
        UseNewSettings()
        Dim shell As MainWindow.AppShell = CType(MainForm.ReadOwnerForm(MainForm.ReadMyForms()), MainWindow.AppShell)
        Using page As New MainForm()
            page.Show()
            Application.DoEvents()
            ' Both pickers are set from one date text (the pickers' own defaults differ by their creation time).
            Assert.Equal(page.DateTimePicker1.Value, page.DateTimePicker2.Value)
            Assert.Equal(12, page.DataGridView1.Columns.Count)
            shell.DataMonitorViewOpened = True
            page.Close()
            Assert.False(shell.DataMonitorViewOpened)
        End Using
    End Sub

    <Fact>
    Public Sub TwoQueriesInARowBothRun()
        UseNewSettings()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using page As New MainForm()
            page.Show()
            Application.DoEvents()
            For Each run As Integer In {1, 2}
                page.TextBox1.Text = ""
                MouseClick(page.CrystalButton1)
                Assert.True(page.MyProgress1.Visible)
                WaitWhileBusy(page._worker, page.MyProgress1)
                ' The completion ran (page 1 shown, progress hidden). Had it left the page's store
                ' open, the second click would have returned before starting the worker.
                Assert.Equal("1", page.TextBox1.Text)
                Assert.False(page.MyProgress1.Visible)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub APagingButtonReachesRefreshData()
        UseNewSettings()
        Using page As New MainForm()
            page.Show()
            Application.DoEvents()
            ' Nothing listens on port 1: RefreshData's opening of the page's own store is what fails.
            DirectCast(GetType(MainForm).GetField("_dbConnection", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), AppSettings.SettingsStore).Configure("Server=localhost;Port=1")
            Dim ex As TargetInvocationException = Assert.Throws(Of TargetInvocationException)(Sub() Click(page.Button3))
            Assert.IsType(Of MySqlException)(ex.InnerException)
        End Using
    End Sub

    <Fact>
    Public Sub TryReadDateGivesTheCurrentTimeWhenItsQueryFails()
        UseNewSettings()
        Dim serverTime As Date = Date.MinValue
        ' The statement is a hidden (empty) string, so the query fails against the MySQL store.
        Assert.False(App.Database.DataAccess2.TryReadDate(serverTime))
        Assert.InRange((Now - serverTime).TotalSeconds, -1.0, 5.0)
    End Sub

End Class
