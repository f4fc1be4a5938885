Imports System.Reflection

''' <summary>The program's own controls, driven through their own event handlers.</summary>
Public Class ControlsTests

    ''' <summary>
    ''' Puts text in the box as its contents and raises the key press on it; the key counts as
    ''' accepted when the handler leaves Handled false.
    ''' </summary>
    Private Shared Function Accepts(ByVal box As Control, ByVal text As String, ByVal key As Char) As Boolean
        box.Text = text
        Dim e As New KeyPressEventArgs(key)
        Raise(box, "OnKeyPress", e)
        Return Not e.Handled
    End Function

    ''' <summary>
    ''' Shows a throwaway form holding the controls and pumps messages once, so the controls have
    ''' handles before a test asserts; callers dispose it through Using.
    ''' </summary>
    Private Shared Function Host(ByVal ParamArray controls As Control()) As Form
        Dim f As New Form With {.ShowInTaskbar = False}
        f.Controls.AddRange(controls)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' An 8 by 8 bitmap of one colour; tests compare these by reference for image swaps and by
    ''' pixel colour for drawing.
    ''' </summary>
    Private Shared Function Swatch(ByVal c As Color) As Bitmap
        Dim b As New Bitmap(8, 8)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    <Fact>
    Public Sub HintTextBoxShowsTheHintUntilFocusAndGivesOnlyTypedText()
        Dim other As New TextBox()
        Dim box As New HintTextBoxControls.HintTextBox With {.ShowHint = True, .HintText = "hint"}
        Using f As Form = Host(other, box)
            ' While shown, the hint sits in Text itself, drawn in Silver, yet GetDisplayedText
            ' reports empty, so input must be read through GetDisplayedText.
            Assert.Equal("hint", box.Text)
            Assert.Equal(Color.Silver, box.ForeColor)
            Assert.Equal("", box.GetDisplayedText())
            Raise(box, "OnGotFocus", EventArgs.Empty)
            Assert.Equal("", box.Text)
            box.Text = "typed"
            Raise(box, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("typed", box.GetDisplayedText())
            ' Emptying the box and leaving it puts the hint back.
            box.Text = ""
            Raise(box, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("hint", box.Text)
            Assert.Equal("", box.GetDisplayedText())
        End Using
    End Sub

    <Fact>
    Public Sub HintTextBoxKeepsTextThatIsNotTheHint()
        Dim other As New TextBox()
        ' No hint properties set, so this box covers the hint-off case.
        Dim plain As New HintTextBoxControls.HintTextBox()
        Dim filled As New HintTextBoxControls.HintTextBox With {.ShowHint = True, .HintText = "hint", .Text = "given"}
        Dim hinted As New HintTextBoxControls.HintTextBox With {.ShowHint = True, .HintText = "hint"}
        Using f As Form = Host(other, plain, filled, hinted)
            ' Hint off: what the user typed is the text once the box is left.
            Raise(plain, "OnGotFocus", EventArgs.Empty)
            plain.Text = "typed"
            Raise(plain, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("typed", plain.GetDisplayedText())
            ' Text that was there before the handle, or that code sets over the hint, stays through focus.
            Assert.Equal("given", filled.Text)
            Assert.Equal("given", filled.GetDisplayedText())
            Raise(filled, "OnGotFocus", EventArgs.Empty)
            Assert.Equal("given", filled.Text)
            hinted.Text = "set"
            Assert.Equal("set", hinted.GetDisplayedText())
            Raise(hinted, "OnGotFocus", EventArgs.Empty)
            Assert.Equal("set", hinted.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HintTextBoxDataTypesAcceptAndRefuseKeys()
        Dim box As New HintTextBoxControls.HintTextBox()
        Assert.True(Accepts(box, "x", "a"c))
        box.DataType = HintTextBoxControls.HintTextBox.TextDataType.WholeNumber
        Assert.True(Accepts(box, "1", "2"c))
        ' A minus sign passes only as the first character: after "" it is accepted, after "1" it
        ' is refused.
        Assert.True(Accepts(box, "", "-"c))
        Assert.False(Accepts(box, "1", "-"c))
        Assert.False(Accepts(box, "1", "a"c))
        box.DataType = HintTextBoxControls.HintTextBox.TextDataType.DecimalNumber
        ' One point, and only after a digit: "1" then "." passes; "" then "." and "1.5" then "."
        ' are refused.
        Assert.True(Accepts(box, "1", "."c))
        Assert.False(Accepts(box, "", "."c))
        Assert.False(Accepts(box, "1.5", "."c))
        Assert.False(Accepts(box, "1.5", "x"c))
        box.DataType = HintTextBoxControls.HintTextBox.TextDataType.IPAddress
        Assert.True(Accepts(box, "192.168.1.", "7"c))
        Assert.True(Accepts(box, "192", "."c))
        ' "25" then "6" would make a group of 256 and is refused; a fifth group, two dots in a row
        ' and letters are refused too.
        Assert.False(Accepts(box, "25", "6"c))
        Assert.False(Accepts(box, "1.2.3.4", "."c))
        Assert.False(Accepts(box, "1.", "."c))
        Assert.False(Accepts(box, "1", "a"c))
    End Sub

    <Fact>
    Public Sub HintTextBoxCustomMenuActsOnTheText()
        Dim box As New HintTextBoxControls.HintTextBox With {.ShowCustomMenu = True, .Text = "abcdef"}
        Using f As Form = Host(box)
            ' The five menu items are used by index: 0 cut, 1 select all, 2 undo, 3 paste, 4
            ' delete.
            Dim items As ToolStripItemCollection = box.ContextMenuStrip.Items
            Assert.Equal(5, items.Count)
            box.Focus()
            box.Select(0, 0)
            items(1).PerformClick()                ' select all
            Application.DoEvents()
            Assert.Equal(6, box.SelectionLength)
            items(0).PerformClick()                ' cut
            Application.DoEvents()
            Assert.Equal("", box.Text)
            items(3).PerformClick()                ' paste
            Application.DoEvents()
            Assert.Equal("abcdef", box.Text)
            ' Undo reverts only the paste, bringing back the empty text the cut left.
            items(2).PerformClick()                ' undo
            Application.DoEvents()
            Assert.Equal("", box.Text)
            ' Paste restores "abcdef"; Select(1, 2) marks "bc", and delete removes only the
            ' selection, leaving "adef".
            items(3).PerformClick()
            box.Select(1, 2)
            items(4).PerformClick()                ' delete
            Application.DoEvents()
            Assert.Equal("adef", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchComboBoxSuggestsAndAppendsFromItsItems()
        Dim combo As New CustomControls.SearchComboBox With {.AutoCompleteDropdown = True}
        combo.Items.AddRange(New Object() {"apple", "apricot", "banana"})
        Using f As Form = Host(combo)
            Assert.Equal(AutoCompleteMode.SuggestAppend, combo.AutoCompleteMode)
            Assert.Equal(AutoCompleteSource.ListItems, combo.AutoCompleteSource)
            ' Mono's combo edits in an inner TextBox; its typed characters arrive there as WM_CHAR.
            Dim inner As TextBox = CType(GetType(ComboBox).GetField("textbox_ctrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(combo), TextBox)
            ' WndProc is protected on Control, so it is called by reflection to feed each
            ' character in as if typed.
            Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
            combo.Focus()
            For Each c As Char In "apr"
                wndProc.Invoke(inner, New Object() {Message.Create(inner.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
                Application.DoEvents()
            Next
            ' After "ap" both apple and apricot match; "apr" leaves only apricot, so the combo
            ' fills it in and selects the appended "icot".
            Assert.Equal("apricot", combo.Text)
            Assert.Equal("icot", combo.SelectedText)
        End Using
    End Sub

    <Fact>
    Public Sub SearchComboBoxShowsItsHintOnlyOverAnEmptyBoxAndClearsOnlyTheHint()
        Dim empty As New CustomControls.SearchComboBox With {.HintEnabled = True, .HintText = "Search"}
        Dim given As New CustomControls.SearchComboBox With {.HintEnabled = True, .HintText = "Search", .Text = "given"}
        Using f As Form = Host(New TextBox(), empty, given)
            ' The box given text before it was shown keeps it; only the empty box shows the hint
            ' as its Text.
            Assert.Equal("given", given.Text)
            Assert.Equal("Search", empty.Text)
            Raise(empty, "OnGotFocus", EventArgs.Empty)
            Assert.Equal("", empty.Text)
            Raise(empty, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("Search", empty.Text)
            ' A value code sets over the hint is not the hint: focus keeps it.
            empty.Text = "apple"
            Raise(empty, "OnGotFocus", EventArgs.Empty)
            Assert.Equal("apple", empty.Text)
        End Using
    End Sub

    ''' <summary>Points at the label, presses the left button, drags and releases.</summary>
    Private Shared Sub Drag(ByVal label As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        ' The buttonless move lets the label pick its grip zone from the pointer before the press.
        Raise(label, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x1, y1, 0))
        Raise(label, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        Raise(label, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Raise(label, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    <Fact>
    Public Sub DragResizeLabelMovesAndResizesByTheMouse()
        Dim label As New Widgets.Drag.DragResizeLabel With {.Location = New Point(50, 40)}
        Using f As Form = Host(label)
            ' No grip at (20, 10), so the label moves by the offset (15, 7) from (50, 40) to (65,
            ' 47), keeping its 130 by 25 size.
            Drag(label, 20, 10, 35, 17)
            Assert.Equal(New Point(65, 47), label.Location)
            Assert.Equal(New Size(130, 25), label.Size)
            ' At (127, 22) in a 130 by 25 label the pointer is 3 pixels from both the right and
            ' bottom edges, inside the bottom-right grip.
            Raise(label, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 127, 22, 0))
            Assert.Equal(Widgets.Drag.GripZone.BottomRight, label.Grip)
            ' Dragging that grip by (20, 10) grows the label to 150 by 35 without moving it, and
            ' the release resets the grip to None.
            Drag(label, 127, 22, 147, 32)
            Assert.Equal(New Size(150, 35), label.Size)
            Assert.Equal(New Point(65, 47), label.Location)
            Assert.Equal(Widgets.Drag.GripZone.None, label.Grip)
            ' A resize dragged inward past the corner's band stays a resize.
            Drag(label, 147, 32, 120, 20)
            Assert.Equal(New Size(123, 23), label.Size)
            Assert.Equal(New Point(65, 47), label.Location)
        End Using
    End Sub

    <Fact>
    Public Sub SelectableCardShowsTheSelectedImageAndIsActivatedFromItsParts()
        Dim normal As Image = Swatch(Color.Blue), selected As Image = Swatch(Color.Green)
        Dim card As New Widgets.Cards.SelectableCard With {.NormalImage = normal, .SelectedImage = selected}
        Dim activated As New List(Of Object)
        AddHandler card.Activated, Sub(s, e) activated.Add(s)
        Using f As Form = Host(card)
            Assert.Same(normal, card.BackgroundImage)
            card.IsSelected = True
            Assert.Same(selected, card.BackgroundImage)
            ' Leaving with the mouse keeps the selected image while the card is selected.
            Raise(card, "OnMouseLeave", EventArgs.Empty)
            Assert.Same(selected, card.BackgroundImage)
            card.IsSelected = False
            Assert.Same(normal, card.BackgroundImage)
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            ' A click on Panel1, on Panel2 or on the card raises Activated once each, with the
            ' clicked part as sender.
            Raise(card.Panel1, "OnMouseClick", click)
            Raise(card.Panel2, "OnMouseClick", click)
            Raise(card, "OnMouseClick", click)
            Assert.Equal(New Object() {card.Panel1, card.Panel2, card}, activated.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ImageTileRaisesSelectedAndSwapsItsImages()
        Dim normal As Image = Swatch(Color.Gray), hover As Image = Swatch(Color.White), pressed As Image = Swatch(Color.Black)
        Dim tile As New ImageTiles.ImageTile With {.NormalImage = normal, .HoverImage = hover, .PressedImage = pressed, .Caption = "tile"}
        Dim selected As Integer = 0
        AddHandler tile.Selected, Sub(s, e) selected += 1
        Using f As Form = Host(tile)
            Assert.Same(normal, tile.BackgroundImage)
            Raise(tile, "OnMouseEnter", EventArgs.Empty)
            Assert.Same(hover, tile.BackgroundImage)
            Raise(tile, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.Same(pressed, tile.BackgroundImage)
            ' A click on the tile and one on its Label1 each raise Selected once, giving 2.
            MouseClick(tile)
            Raise(tile.Label1, "OnClick", EventArgs.Empty)
            Assert.Equal(2, selected)
            Assert.Equal("tile", tile.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OwnerDrawComboBoxDrawsAnEntryWithItsImageAndText()
        Dim combo As New Forms.Controls.OwnerDrawComboBox()
        combo.ItemSource.AddImage(New Thumbnails.ImageEntry("Red", Swatch(Color.Red)))
        combo.ItemSource.AddImage(New Thumbnails.ImageEntry("Green", Swatch(Color.Lime)))
        Assert.Equal(2, combo.Items.Count)
        Using f As Form = Host(combo), b As New Bitmap(120, 40), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            ' Draws index 1, "Green" with its lime swatch, into a white row 120 pixels wide and
            ' ItemHeight high.
            Raise(combo, "OnDrawItem", New DrawItemEventArgs(g, combo.Font, New Rectangle(0, 0, 120, combo.ItemHeight), 1, DrawItemState.None, Color.Black, Color.White))
            Assert.Equal(Color.Lime.ToArgb(), b.GetPixel(2, 2).ToArgb())
            Dim inked As Boolean = False
            ' The scan starts at x = ItemHeight, right of the square the image is taken to fill,
            ' so non-white pixels here count as drawn text.
            For x As Integer = combo.ItemHeight To 119
                For y As Integer = 0 To combo.ItemHeight - 1
                    If b.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then inked = True
                Next
            Next
            Assert.True(inked)
        End Using
    End Sub

    <Fact>
    Public Sub RichTextToolbarSetsBoldAlignmentAndSizeOnTheSelection()
        Dim editor As New RichTextBox With {.Text = "one two three", .Font = New Font(FontFamily.GenericSansSerif, 9.0F)}
        Dim bar As New RichTextEditor.RichTextToolbar()
        Dim changed As Integer = 0
        AddHandler bar.Changed, Sub(s, e) changed += 1
        Using f As Form = Host(editor, bar)
            bar.SetTargetEditor(editor)
            editor.Select(4, 3)
            ' ToolStripButton7 toggles bold on the selected "two"; each click raises Changed,
            ' giving 2.
            bar.ToolStripButton7.PerformClick()
            Assert.True(editor.SelectionFont.Bold)
            bar.ToolStripButton7.PerformClick()
            Assert.False(editor.SelectionFont.Bold)
            Assert.Equal(2, changed)
            bar.ToolStripButton2.PerformClick()
            Assert.Equal(HorizontalAlignment.Center, editor.SelectionAlignment)
            bar.ToolStripButton3.PerformClick()
            Assert.Equal(HorizontalAlignment.Right, editor.SelectionAlignment)
            ' The size box applies 16 points to the selection as soon as its text is set, while
            ' "one" keeps its 9 points.
            bar.ToolStripTextBox1.Text = "16"
            Assert.Equal(16.0F, editor.SelectionFont.Size)
            editor.Select(0, 3)
            Assert.NotEqual(16.0F, editor.SelectionFont.Size)
            editor.Select(4, 3)
            ' After the font is changed directly, RefreshToolbar must leave the selection's bold
            ' 10.5-point font untouched.
            editor.SelectionFont = New Font(editor.SelectionFont.FontFamily, 10.5F, FontStyle.Bold)
            bar.RefreshToolbar()
            Assert.True(editor.SelectionFont.Bold)
            Assert.Equal(10.5F, editor.SelectionFont.Size)
        End Using
    End Sub

    <Fact>
    Public Sub FindFormReturnsTheTextAndOptionsOnOk()
        Using find As New TextFinder.FindForm("two", RichTextBoxFinds.WholeWord)
            find.Show()
            Application.DoEvents()
            Assert.Equal("two", find.txtSearchText.Text)
            Assert.True(find.chkMatchWholeWord.Checked)
            Assert.True(find.rdoSearchDown.Checked)
            find.chkMatchCase.Checked = True
            ' Match case and searching up add MatchCase and Reverse to the whole-word option.
            find.rdoSearchUp.Checked = True
            find.txtSearchText.Text = "three"
            find.btnFind.PerformClick()
            Assert.Equal(DialogResult.OK, find.DialogResult)
            Assert.Equal("three", find.GetSearchText())
            Assert.Equal(RichTextBoxFinds.Reverse Or RichTextBoxFinds.MatchCase Or RichTextBoxFinds.WholeWord, find.GetFindOptions())
        End Using
    End Sub

    <Fact>
    Public Sub FindFormRefusesAnEmptyText()
        Using find As New TextFinder.FindForm()
            find.Show()
            Application.DoEvents()
            ' With no text, btnFind leaves DialogResult at None, so the caller never gets OK for
            ' an empty search.
            Assert.NotEmpty(Closing(Of Form)(Sub() find.btnFind.PerformClick()))
            Assert.Equal(DialogResult.None, find.DialogResult)
            Assert.Equal("", find.GetSearchText())
        End Using
    End Sub

End Class
