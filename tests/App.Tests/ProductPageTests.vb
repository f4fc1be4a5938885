Imports System.Reflection

''' <summary>The data-entry page DataEntry.ProductForm, through its own handlers.</summary>
Public Class ProductPageTests

    Private Shared Function OpenPage() As DataEntry.ProductForm
        Dim page As New DataEntry.ProductForm()
        page.Show()
        Application.DoEvents()
        Return page
    End Function

    Private Shared Sub ClickMouse(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    <Fact>
    Public Sub LoadPutsTheStartPickerThreeDaysBeforeTheEndAndAddsTheFillerRow()
        Dim page = OpenPage()
        Try
            Assert.Equal(Today, page.DateTimePicker2.Value.Date)
            Assert.Equal(Today.AddDays(-3), page.DateTimePicker1.Value.Date)
            Assert.Equal(11, page.ProductGrid.Columns.Count)
            Assert.Equal(1, page.ProductGrid.Rows.Count)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ResetEmptiesTheCriteriaBoxesAndUnticksTheRangeBoxes()
        Dim page = OpenPage()
        Try
            page.MyTextBox2.Text = "shoe"
            page.MyTextBox6.Text = "north"
            page.MyTextBox7.Text = "5"
            page.CheckBox1.Checked = True
            page.CheckBox4.Checked = True
            ClickMouse(page.CrystalButton2)
            Assert.Equal("", page.MyTextBox2.Text)
            Assert.Equal("", page.MyTextBox6.Text)
            ' Its reset value is a hidden text, empty here.
            Assert.Equal("", page.MyTextBox7.Text)
            Assert.False(page.CheckBox1.Checked)
            Assert.False(page.CheckBox4.Checked)
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TwoQueriesInARowBothRunAndEachClosesTheStore()
        Dim page = OpenPage()
        Dim store = DirectCast(GetType(DataEntry.ProductForm).GetField("_connection", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), AppSettings.SettingsStore)
        Try
            For i As Integer = 1 To 2
                page.ProductGrid.Columns.Add("marker", "marker")
                ClickMouse(page.CrystalButton1)
                Assert.True(page.LoadProgress.Visible)
                Dim until As Date = Now.AddSeconds(20)
                Do While (page.LoadWorker.IsBusy OrElse page.LoadProgress.Visible) AndAlso Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
                Assert.False(page.LoadProgress.Visible)
                ' The hidden statement fails: the empty result is bound (its columns replace the
                ' marker), page 1 of 0 is shown and the paging buttons stay off.
                Assert.Equal(0, page.ProductGrid.Columns.Count)
                Assert.Equal("1", page.TextBox1.Text)
                Assert.Equal("0", page.Label9.Text)
                Assert.False(page.Button3.Enabled)
                Assert.False(store.IsOpen())
            Next
        Finally
            page.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheLicenceCheckRefusesOpeningTheUrlAndAddingTheFavourite()
        Dim page = OpenPage()
        Try
            page.ProductGrid.Rows.Insert(0, Today, "1001", "Shoe", "Shop", 9.5, 3, 2, 4.5, "Cat", "Here", "http://localhost/item")
            page.ProductGrid.CurrentCell = page.ProductGrid.Rows(0).Cells(1)
            Dim shown = Closing(Of MessageDialogs.MessageDialog)(Sub()
                                                                    page.OpenProductUrlMenuItem.PerformClick()
                                                                    page.AddFavoriteMenuItem.PerformClick()
                                                                End Sub)
            ' Each ends in the expiry message (a hidden text, so empty), not in an opened link
            ' or a save.
            Assert.Equal(2, shown.Count)
            Assert.All(shown, Sub(dialog) Assert.Equal("", dialog.Label1.Text))
        Finally
            page.Dispose()
        End Try
    End Sub

End Class
