Imports System.Reflection

''' <summary>The data-entry page DataEntry.ProductForm, through its own handlers.</summary>
Public Class ProductPageTests

    ''' <summary>
    ''' Show runs Load, which sets the pickers and the grid; DoEvents lets the queued messages run
    ''' before the checks.
    ''' </summary>
    Private Shared Function OpenPage() As DataEntry.ProductForm
        Dim page As New DataEntry.ProductForm()
        page.Show()
        Application.DoEvents()
        Return page
    End Function

    <Fact>
    Public Sub LoadPutsTheStartPickerThreeDaysBeforeTheEndAndAddsTheFillerRow()
        Dim page = OpenPage()
        Try
            Assert.Equal(Today, page.DateTimePicker2.Value.Date)
            ' Load puts the end picker on today and the start three days earlier; an end on the
            ' 10th gives a start on the 7th.
            Assert.Equal(Today.AddDays(-3), page.DateTimePicker1.Value.Date)
            Assert.Equal(11, page.ProductGrid.Columns.Count)
            Assert.Equal(1, page.ProductGrid.Rows.Count)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ATickedRangeEnablesItsGroupAndResetEmptiesTheCriteriaAndDisablesTheRangesAgain()
        Dim page = OpenPage()
        Try
            page.MyTextBox2.Text = "shoe"
            page.MyTextBox6.Text = "north"
            ' Each tick enables only its own group: boxes 1 and 4 ticked give True for groups 1
            ' and 4 and False for 2 and 3.
            Click(page.CheckBox1)
            Click(page.CheckBox4)
            Assert.Equal({True, False, False, True}, {page.GroupBox1.Enabled, page.GroupBox2.Enabled, page.GroupBox3.Enabled, page.GroupBox4.Enabled})
            ' Reset clears the text criteria and unticks the boxes, and unticking disables their
            ' groups again.
            MouseClick(page.CrystalButton2)
            Assert.Equal("", page.MyTextBox2.Text)
            Assert.Equal("", page.MyTextBox6.Text)
            Assert.False(page.CheckBox1.Checked Or page.CheckBox4.Checked)
            Assert.False(page.GroupBox1.Enabled Or page.GroupBox4.Enabled)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TwoQueriesInARowBothRunEachClosesTheStoreAndRowActionsOnTheEmptiedGridDoNothing()
        Dim page = OpenPage()
        ' The page's private store is fetched by reflection so its state can be checked after each
        ' query.
        Dim store = DirectCast(GetType(DataEntry.ProductForm).GetField("_connection", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), AppSettings.SettingsStore)
        Try
            For i As Integer = 1 To 2
                ' A marker column is added before every run, so a count of zero afterwards proves
                ' the empty result was bound in place of the grid's columns on both passes.
                page.ProductGrid.Columns.Add("marker", "marker")
                MouseClick(page.CrystalButton1)
                Assert.True(page.LoadProgress.Visible)
                WaitWhileBusy(page.LoadWorker, page.LoadProgress)
                Assert.False(page.LoadProgress.Visible)
                ' The hidden statement fails: the empty result is bound (its columns replace the
                ' marker), page 1 of 0 is shown and the paging buttons stay off.
                Assert.Equal(0, page.ProductGrid.Columns.Count)
                Assert.Equal("1", page.TextBox1.Text)
                Assert.Equal("0", page.Label9.Text)
                Assert.False(page.Button3.Enabled)
                ' The store is closed after each run, the second one included, so a query never
                ' leaves the connection open for the next.
                Assert.False(store.IsOpen())
            Next
            ' No current cell is left: the row actions and the timed check open nothing and show nothing.
            Assert.Null(page.ProductGrid.CurrentCell)
            Assert.Empty(RowActions(page.ProductGrid, page.OpenProductUrlMenuItem, page.AddFavoriteMenuItem))
            Raise(page.RefreshTimer, "OnTick", EventArgs.Empty)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheLicenceCheckRefusesOpeningTheUrlAndAddingTheFavourite()
        Dim page = OpenPage()
        Try
            ' Insert at index 0 puts this row above the filler row; the values fill the eleven
            ' columns in order, with the URL last.
            page.ProductGrid.Rows.Insert(0, Today, "1001", "Shoe", "Shop", 9.5, 3, 2, 4.5, "Cat", "Here", "http://localhost/item")
            page.ProductGrid.CurrentCell = page.ProductGrid.Rows(0).Cells(1)
            ' Each ends in the expiry message, not in an opened link or a save.
            Dim shown = RowActions(page.ProductGrid, page.OpenProductUrlMenuItem, page.AddFavoriteMenuItem)
            ' The two menu items produce three dialogs, each of them the expiry message.
            Assert.Equal(3, shown.Count)
            Assert.True(AllExpiry(shown))
        Finally
            page.Dispose()
        End Try
    End Sub

End Class
