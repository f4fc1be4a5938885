Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>The favourites page App.Favorites.MainForm over the MySQL store, through its own handlers.</summary>
Public Class FavoritesPageTests

    ''' <summary>
    ''' Both pickers are set before Show because Show runs the form's Load, which rewrites them;
    ''' DoEvents then lets the messages queued by showing run before the test reads the page.
    ''' </summary>
    Private Shared Function OpenPage(ByVal day As Date) As App.Favorites.MainForm
        Dim page As New App.Favorites.MainForm()
        page.DateTimePicker1.Value = day
        page.DateTimePicker2.Value = day.AddDays(5)
        page.Show()
        Application.DoEvents()
        Return page
    End Function

    <Fact>
    Public Sub LoadSetsThePickersPastItsLateBoundCall()
        Dim page = OpenPage(New Date(2020, 3, 4, 10, 20, 30))
        Try
            ' Load got past its late-bound call and set both pickers (their time texts are hidden,
            ' so both keep the start picker's day and time).
            Assert.Equal(12, page.DataGridView1.Columns.Count)
            Assert.Equal(New Date(2020, 3, 4, 10, 20, 30), page.DateTimePicker1.Value)
            Assert.Equal(New Date(2020, 3, 4, 10, 20, 30), page.DateTimePicker2.Value)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TwoDateRangeQueriesInARowBothRunAndEachHidesTheProgressBox()
        Dim page = OpenPage(Today)
        Dim runs As Integer = 0
        ' This handler only counts runs; it is added after the form's own DoWork handler, so it
        ' runs after it on the worker thread.
        AddHandler page.BackgroundWorker1.DoWork, Sub(s, e) runs += 1
        Try
            ' The second pass shows the worker can start again once its completion has run and
            ' IsBusy has gone false.
            For i As Integer = 1 To 2
                ' The query button acts on mouse-up, so OnMouseUp is raised directly; the progress
                ' box must already be visible before the worker finishes.
                Raise(page.CrystalButton1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.True(page.MyProgress1.Visible)
                WaitWhileBusy(page.BackgroundWorker1, page.MyProgress1)
                Assert.Equal(i, runs)
                Assert.False(page.MyProgress1.Visible)
            Next
            ' The hidden statement fails, so the grid ends empty.
            Assert.Equal(0, page.DataGridView1.Rows.Count)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub APagingButtonReachesExecuteQueryWhichOpensAndClosesTheStore()
        Dim page = OpenPage(Today)
        ' The page's private _connection store is read by reflection so the test can watch its
        ' MySqlConnection; closing it first means any Open counted comes from the button.
        Dim store = DirectCast(GetType(App.Favorites.MainForm).GetField("_connection", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), AppSettings.SettingsStore)
        Dim opens As Integer = 0
        AddHandler DirectCast(store.GetStoreValue(), MySqlConnection).StateChange, Sub(s, e)
                                                                                      If e.CurrentState = ConnectionState.Open Then opens += 1
                                                                                  End Sub
        store.Close()
        Try
            ' Button3 is enabled by hand, since PerformClick does nothing on a disabled button.
            page.Button3.Enabled = True
            page.Button3.PerformClick()
            ' Exactly one Open and a closed store afterwards show that ExecuteQuery opens the
            ' connection once and closes it again.
            Assert.Equal(1, opens)
            Assert.False(store.IsOpen())
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FetchPagedTableSafeGivesNothingWhenItsStatementFails()
        ' A separate connection with the same settings is used, so the failure cannot touch the
        ' shared store; FetchPagedTableSafe must handle its own error and return Nothing.
        Using connection As New MySqlConnection(Maintenance.SetupHelpers.MySqlSettings)
            connection.Open()
            Assert.Null(DataAccess.DatabaseHelper.FetchPagedTableSafe(1, 10, 0, 0, "", connection))
        End Using
    End Sub

End Class
