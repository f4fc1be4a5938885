''' <summary>The product list page App.Forms2.MainForm over the Access store, through its own handlers.</summary>
Public Class Forms2PageTests

    Private Shared Function OpenPage(ByVal day As Date) As App.Forms2.MainForm
        UseNewSettings()
        Dim page As New App.Forms2.MainForm()
        page.DateTimePicker1.Value = day
        page.Show()
        Application.DoEvents()
        Return page
    End Function

    ''' <summary>Runs a date-range query as a click on the query button does (unless one runs already) and waits until its completion has hidden the progress box.</summary>
    Private Shared Sub Query(ByVal page As App.Forms2.MainForm, Optional ByVal click As Boolean = True)
        If click Then MouseClick(page.CrystalButton1)
        Assert.True(page.MyProgress1.Visible)
        WaitWhileBusy(page.BackgroundWorker1, page.MyProgress1)
    End Sub

    <Fact>
    Public Sub LoadSetsThePickersHeadersAndFillerRow()
        Dim page = OpenPage(New Date(2020, 3, 4, 10, 20, 30))
        Try
            ' The day's start and end texts are hidden, so both pickers keep the start picker's day and time.
            Assert.Equal(New Date(2020, 3, 4, 10, 20, 30), page.DateTimePicker1.Value)
            Assert.Equal(New Date(2020, 3, 4, 10, 20, 30), page.DateTimePicker2.Value)
            Assert.Equal(11, page.DataGridView1.Columns.Count)
            Assert.Equal(1, page.DataGridView1.Rows.Count)
            Assert.True(page.DataGridView1.Rows(0).ReadOnly)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DateRangeQueryHidesTheProgressBoxLeavesThePagingButtonsOffAndRowActionsDoNothing()
        Dim page = OpenPage(Today)
        Try
            Query(page)
            Assert.False(page.MyProgress1.Visible)
            Assert.Equal("1", page.TextBox1.Text)
            Assert.False(page.Button1.Enabled OrElse page.Button2.Enabled OrElse page.Button3.Enabled)
            ' No current cell is left: opening the URL opens nothing and shows nothing.
            Assert.Null(page.DataGridView1.CurrentCell)
            Assert.Empty(RowActions(page.DataGridView1, page.OpenProductMenuItem))
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub KeywordSearchRunsOnlyWithAKeyword()
        Dim page = OpenPage(Today)
        Try
            ' An empty keyword starts nothing.
            Press(page.TextBoxControl, ChrW(13))
            Assert.False(page.MyProgress1.Visible)
            Assert.False(page.BackgroundWorker1.IsBusy)
            Raise(page.TextBoxControl, "OnGotFocus", EventArgs.Empty)
            page.TextBoxControl.Text = "phone"
            MouseClick(page.PngButton)
            Assert.True(page.MyProgress1.Visible)
            Query(page, False)
            Assert.False(page.MyProgress1.Visible)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub APagingButtonReachesLoadProductPageWhichReadsTheAccessStore()
        Dim page = OpenPage(Today)
        Dim store = Maintenance.SetupHelpers.AccessStore
        Try
            ' The mode texts are hidden, so every button lands on the first mode: the page after
            ' the one in the box.
            page.TextBox1.Text = "1"
            store.Close()
            page.Button3.Enabled = True
            page.Button3.PerformClick()
            Assert.True(store.IsOpen())
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OpeningARowsUrlIsRefusedByTheLicenceCheck()
        Dim page = OpenPage(Today)
        Try
            page.DataGridView1.Rows(0).Cells(10).Value = "http://localhost/item"
            page.DataGridView1.CurrentCell = page.DataGridView1.Rows(0).Cells(0)
            Dim refusals = RowActions(page.DataGridView1, page.OpenProductMenuItem)
            Assert.Equal(2, refusals.Count)
            Assert.True(AllExpiry(refusals))
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NoInTheDeleteConfirmationDeletesNothing()
        Dim page = OpenPage(Today)
        Dim store = Maintenance.SetupHelpers.AccessStore
        store.Close()
        Try
            Dim messages As List(Of MessageDialogs.MessageDialog) = Nothing
            Dim confirms = Closing(Of ConfirmDialogs.ConfirmForm)(Sub() messages = Closing(Of MessageDialogs.MessageDialog)(Sub() MouseClick(page.CrystalButton2)))
            Assert.Equal(1, confirms.Count)
            Assert.Empty(messages)
            Assert.False(store.IsOpen())
        Finally
            page.Dispose()
        End Try
    End Sub

End Class
