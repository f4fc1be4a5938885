Imports MessageDialogs
Imports ConfirmDialogs
Imports Maintenance

''' <summary>The product list page App.Forms.MainForm over the Access store (issue 5).</summary>
Public Class FormsPageTests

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
        page.DateTimePicker1.Value = #5/6/2020 1:14:15 PM#
        page.DateTimePicker2.Value = #1/1/2021#
        page.Show()
        Assert.Equal(#5/6/2020#, page.DateTimePicker1.Value.Date)
        Assert.Equal(#5/6/2020#, page.DateTimePicker2.Value.Date)
        Assert.Equal(11, page.DataGridView1.Columns.Count)
        Assert.Equal(1, page.DataGridView1.Rows.Count)
        Assert.True(page.DataGridView1.Rows(0).ReadOnly)
        page.Close()
    End Sub

    <Fact>
    Public Sub ARangeQueryEndsWithTheProgressHiddenAndNoPagingWithoutRows()
        Dim page = OpenPage()
        page.Button1.Enabled = True
        page.Button3.Enabled = True
        Raise(page.CrystalButton1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.True(page.MyProgress1.Visible)
        Dim until As Date = Now.AddSeconds(10)
        While page.MyProgress1.Visible AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.False(page.MyProgress1.Visible)
        Assert.Equal("1", page.TextBox1.Text)
        Assert.False(page.Button1.Enabled Or page.Button2.Enabled Or page.Button3.Enabled)
        page.Close()
    End Sub

    <Fact>
    Public Sub EachPagingButtonAsksTheStoreForTheNextPage()
        Dim page = OpenPage()
        For Each button In {page.Button1, page.Button2, page.Button3}
            SetupHelpers.PrimaryWorker.Close()
            page.TextBox1.Text = "1"
            button.Enabled = True
            button.PerformClick()
            Assert.True(SetupHelpers.PrimaryWorker.IsOpen())
        Next
        page.Close()
    End Sub

    <Fact>
    Public Sub OpeningARowsUrlAndAddingTheRowToFavouritesAreRefusedByTheLicenceCheck()
        Dim page = OpenPage()
        Dim row As Integer = page.DataGridView1.Rows.Add("", "1", "title", "shop", 1, 2, 3, 4, "category", "place", "http://localhost/")
        page.DataGridView1.CurrentCell = page.DataGridView1.Rows(row).Cells(10)
        Assert.Single(Closing(Of MessageDialog)(Sub() Raise(page.DataGridView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))))
        SetupHelpers.PrimaryWorker.Close()
        Assert.Single(Closing(Of MessageDialog)(Sub() page.添加收藏ToolStripMenuItem.PerformClick()))
        Assert.False(SetupHelpers.PrimaryWorker.IsOpen())
        page.Close()
    End Sub

    <Fact>
    Public Sub AnsweringNoToTheDeleteConfirmationDeletesNothing()
        Dim page = OpenPage()
        SetupHelpers.PrimaryWorker.Close()
        Dim confirms As List(Of ConfirmForm) = Nothing
        Dim messages = Closing(Of MessageDialog)(Sub() confirms = Closing(Of ConfirmForm)(Sub() Raise(page.CrystalButton2, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))))
        Assert.Single(confirms)
        Assert.Empty(messages)
        Assert.False(SetupHelpers.PrimaryWorker.IsOpen())
        page.Close()
    End Sub

End Class
