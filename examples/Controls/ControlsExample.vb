''' <summary>Places the controls that no window of the program uses, each set up with a few lines.</summary>
Module ControlsExample

    ''' <summary>
    ''' Returns a new w by h bitmap filled with one color, 32 by 32 unless sizes are given. The
    ''' Using block disposes the Graphics, while the bitmap itself goes to the caller and ends up
    ''' held by a control property.
    ''' </summary>
    Private Function Swatch(ByVal c As Color, Optional ByVal w As Integer = 32, Optional ByVal h As Integer = 32) As Image
        Dim b As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    Sub Main()
        Dim form As New Form With {.Text = "Controls", .ClientSize = New Size(720, 480)}

        Dim search As New Global.CustomControls.SearchComboBox With {.Location = New Point(10, 10), .Width = 200, .HintEnabled = True, .HintText = "Search", .AutoCompleteDropdown = True, .CustomContextMenu = True}
        search.Items.AddRange(New Object() {"apple", "apricot", "banana"})

        Dim label As New Global.Widgets.Drag.DragResizeLabel With {.Location = New Point(230, 10), .Text = "Drag me"}

        ' The four state images share one size, 165 by 45, while the panel image takes the 32 by
        ' 32 default.
        Dim card As New Global.Widgets.Cards.SelectableCard With {.Location = New Point(10, 50), .NormalImage = Swatch(Color.SteelBlue, 165, 45), .HoverImage = Swatch(Color.LightSkyBlue, 165, 45), .PressedImage = Swatch(Color.Navy, 165, 45), .SelectedImage = Swatch(Color.SeaGreen, 165, 45), .PanelImage = Swatch(Color.Gold), .TitleText = "Selectable card"}
        ' Each Activated event flips IsSelected, so two activations bring the card back to where
        ' it started.
        AddHandler card.Activated, Sub(s, e) card.IsSelected = Not card.IsSelected

        Dim tile As New Global.ImageTiles.ImageTile With {.Location = New Point(230, 50), .Size = New Size(80, 120), .NormalImage = Swatch(Color.DimGray), .HoverImage = Swatch(Color.Gray), .PressedImage = Swatch(Color.Black), .PanelNormalImage = Swatch(Color.Orange), .PanelHoverImage = Swatch(Color.Yellow), .PanelPressedImage = Swatch(Color.Red), .Caption = "Tile", .LabelHeight = 20}
        AddHandler tile.Selected, Sub(s, e) form.Text = "Tile selected"

        Dim combo As New Global.Forms.Controls.OwnerDrawComboBox With {.Location = New Point(330, 50), .Width = 150}
        combo.ItemSource.AddImage(New Global.Thumbnails.ImageEntry("Red", Swatch(Color.Red)))
        combo.ItemSource.AddImage(New Global.Thumbnails.ImageEntry("Green", Swatch(Color.Green)))
        combo.SelectedIndex = 0

        ' HideSelection False keeps the selected text highlighted while focus is on the toolbar or
        ' the Find dialog, so the user still sees what a command will act on.
        Dim editor As New RichTextBox With {.Location = New Point(10, 220), .Size = New Size(700, 250), .HideSelection = False, .Text = "Select some text, then use the toolbar above or Find."}
        Dim toolbar As New Global.RichTextEditor.RichTextToolbar With {.Location = New Point(10, 185), .Width = 620}
        toolbar.SetTargetEditor(editor)
        Dim find As New Button With {.Location = New Point(635, 185), .Text = "Find..."}
        AddHandler find.Click, Sub(s, e)
                                   ' The dialog opens seeded with the editor's current selection,
                                   ' which may be empty.
                                   Dim dialog As New Global.TextFinder.FindForm(editor.SelectedText)
                                   If dialog.ShowDialog(form) <> DialogResult.OK Then Return
                                   ' RichTextBox.Find returns the start index of the first match,
                                   ' or -1 when there is none. For example, a four-letter match at
                                   ' 7 selects characters 7 to 10, and no match leaves the
                                   ' selection as it was.
                                   Dim at As Integer = editor.Find(dialog.GetSearchText(), dialog.GetFindOptions())
                                   If at >= 0 Then editor.Select(at, dialog.GetSearchText().Length)
                               End Sub

        form.Controls.AddRange(New Control() {editor, search, label, card, tile, combo, toolbar, find})
        ' Application.Run shows the form and returns only once it closes.
        Application.Run(form)
    End Sub

End Module
