Imports MessageDialogs
Imports ConfirmDialogs
Imports Maintenance

''' <summary>The product list page App.Forms.MainForm over the Access store.</summary>
Public Class FormsPageTests

    ''' <summary>
    ''' Settings are reset before the form is built, so both its constructor and Load see fresh
    ''' settings.
    ''' </summary>
    Private Shared Function OpenPage() As App.Forms.MainForm
        UseNewSettings()
        Dim page As New App.Forms.MainForm
        page.Show()
        Application.DoEvents()
        Return page
    End Function

    <Fact>
    Public Sub LoadSetsBothPickersFromTheFirstPickersDayUnderHeadersAndAFillerRow()
        UseNewSettings()
        Dim page As New App.Forms.MainForm
        ' The start picker gets a time of day and the end picker a later date; after Load both
        ' carry 6 May 2020, so only the Date parts are compared.
        page.DateTimePicker1.Value = #5/6/2020 1:14:15 PM#
        page.DateTimePicker2.Value = #1/1/2021#
        ' No DoEvents is needed here, since the checks below depend only on Load, which Show runs
        ' before it returns.
        page.Show()
        Assert.Equal(#5/6/2020#, page.DateTimePicker1.Value.Date)
        Assert.Equal(#5/6/2020#, page.DateTimePicker2.Value.Date)
        Assert.Equal(11, page.DataGridView1.Columns.Count)
        Assert.Equal(1, page.DataGridView1.Rows.Count)
        Assert.True(page.DataGridView1.Rows(0).ReadOnly)
        page.Close()
    End Sub

    <Fact>
    Public Sub ARangeQueryEndsWithTheProgressHiddenAndNoPagingAndRowActionsOnTheEmptiedGridDoNothing()
        Dim page = OpenPage()
        ' The paging buttons are enabled beforehand, so the test proves the query turns them off
        ' rather than finding them still off from Load.
        page.Button1.Enabled = True
        page.Button3.Enabled = True
        MouseClick(page.CrystalButton1)
        Assert.True(page.MyProgress1.Visible)
        WaitWhileBusy(page.BackgroundWorker1, page.MyProgress1)
        Assert.False(page.MyProgress1.Visible)
        Assert.Equal("1", page.TextBox1.Text)
        ' Or, unlike OrElse, reads all three Enabled values, and any one of them being True fails
        ' the check.
        Assert.False(page.Button1.Enabled Or page.Button2.Enabled Or page.Button3.Enabled)
        ' No current cell is left: opening the URL and adding the favourite open nothing and show nothing.
        Assert.Null(page.DataGridView1.CurrentCell)
        Assert.Empty(RowActions(page.DataGridView1, page.打开商品网址ToolStripMenuItem, page.添加收藏ToolStripMenuItem))
        page.Close()
    End Sub

    <Fact>
    Public Sub APagingButtonAsksTheStoreForTheNextPage()
        Dim page = OpenPage()
        ' The shared Access store is closed first, so an open store after the click shows that
        ' Button3 went to the store.
        SetupHelpers.AccessStore.Close()
        page.TextBox1.Text = "1"
        page.Button3.Enabled = True
        page.Button3.PerformClick()
        Assert.True(SetupHelpers.AccessStore.IsOpen())
        page.Close()
    End Sub

    <Fact>
    Public Sub OpeningARowsUrlAndAddingTheRowToFavouritesAreRefusedByTheLicenceCheck()
        Dim page = OpenPage()
        ' The eleven values fill the eleven columns in order, with the URL last; the current cell
        ' is then put on that URL column.
        Dim row As Integer = page.DataGridView1.Rows.Add("", "1", "title", "shop", 1, 2, 3, 4, "category", "place", "http://localhost/")
        page.DataGridView1.CurrentCell = page.DataGridView1.Rows(row).Cells(10)
        SetupHelpers.AccessStore.Close()
        Dim shown = RowActions(page.DataGridView1, page.打开商品网址ToolStripMenuItem, page.添加收藏ToolStripMenuItem)
        ' The two menu items produce three dialogs, all of them expiry messages, and the store
        ' staying closed shows nothing was written.
        Assert.Equal(3, shown.Count)
        Assert.True(AllExpiry(shown))
        Assert.False(SetupHelpers.AccessStore.IsOpen())
        page.Close()
    End Sub

    <Fact>
    Public Sub AnsweringNoToTheDeleteConfirmationDeletesNothing()
        Dim page = OpenPage()
        SetupHelpers.AccessStore.Close()
        Dim confirms As List(Of ConfirmForm) = Nothing
        ' The confirm collector is nested inside the message collector, so any message shown after
        ' the answer would still be caught; only the confirmation may appear.
        Dim messages = Closing(Of MessageDialog)(Sub() confirms = Closing(Of ConfirmForm)(Sub() MouseClick(page.CrystalButton2)))
        Assert.Single(confirms)
        Assert.Empty(messages)
        ' The store staying closed shows the No answer returns before any delete reaches the
        ' store.
        Assert.False(SetupHelpers.AccessStore.IsOpen())
        page.Close()
    End Sub

End Class
