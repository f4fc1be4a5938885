' Formatting toolbar that drives a RichTextBox handed in through SetTargetEditor: its buttons,
' colour picker and font-name and size boxes change the font, colour and alignment of the editor's
' current selection, then raise Changed. The public Toggle and Set methods do the work and can
' also be called directly. RefreshToolbar runs the other way, copying the selection's colour, size
' and name back into the controls. While it does so it sets _Refreshing, so the boxes' TextChanged
' handlers skip applying those values back to the selection.
Namespace RichTextEditor
Friend Class RichTextToolbar
   ''' <summary>
   ''' Raised after each user action on the toolbar has been passed to the editor, with the clicked
   ''' or edited control as sender.
   ''' </summary>
   Friend Event Changed As EventHandler
   ''' <summary>
   ''' Editor that every formatting method acts on. Until SetTargetEditor is called it is Nothing,
   ''' and the methods' empty Catch blocks swallow the resulting error.
   ''' </summary>
   Private _RichTextBox As RichTextBox
   ''' <summary>
   ''' True only while RefreshToolbar writes into the size and name boxes; the Finally there always
   ''' clears it.
   ''' </summary>
   Private _Refreshing As Boolean
   Public Sub New()

      ' 此调用是 Windows 窗体设计器所必需的。
      InitializeComponent()

      ' 在 InitializeComponent() 调用之后添加任何初始化。

   End Sub

   Public Sub SetTargetEditor(ByRef Sender As RichTextBox)
      _RichTextBox = Sender
   End Sub

   Private Sub ToolStripLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripLabel4.Click
      ' The swatch colour and the selection colour change only when the dialog returns OK;
      ' cancelling leaves both and raises no Changed.
      If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
         ToolStripLabel4.BackColor = Me.ColorDialog1.Color
         SetTextColor(Me.ColorDialog1.Color)
         RaiseEvent Changed(sender, e)
      End If
   End Sub

   Private Sub RichTextToolbar_Load(Sender As Object, e As EventArgs) Handles MyBase.Load
      ' Fills the font list with the name of each installed font family, between BeginUpdate and
      ' EndUpdate so the list is redrawn once.
      Dim c枚举 As New Drawing.Text.InstalledFontCollection
      Dim l字体列表 As Drawing.FontFamily() = c枚举.Families
      ToolStripComboBox1.BeginUpdate()
      For Each I枚举字体 As Drawing.FontFamily In l字体列表
         '枚举电脑字体
         ToolStripComboBox1.Items.Add(I枚举字体.Name)
      Next
      ToolStripComboBox1.EndUpdate()
      c枚举.Dispose()
      ' Offers sizes 6 through 24 as strings, 19 entries; other sizes can still be typed.
      For I As Integer = 6 To 24
         ToolStripTextBox1.Items.Add(CStr(I))
      Next
   End Sub

   Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
      SendKeys.Send("")
      RaiseEvent Changed(sender, e)
   End Sub

   Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
      SendKeys.Send("")
      RaiseEvent Changed(sender, e)
   End Sub

   Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
      ToggleBold()
      RaiseEvent Changed(sender, e)
   End Sub

   ''' <summary>
   ''' Reads the style of the current selection font and flips the Bold flag. If the editor has no
   ''' single selection font, the property read throws and the selection stays as it was.
   ''' </summary>
   Public Sub ToggleBold()
      Dim newFont As Font
      Try
         Dim Lrich As Font = CType(_RichTextBox.SelectionFont, Font)
         Dim l加粗 As Boolean = Lrich.Bold
         If l加粗 = True Then
            ' Subtraction works because Bold is known to be set: with Bold Or Italic (1 + 2 = 3),
            ' taking away Bold (1) leaves Italic (2).
            newFont = New Font(Lrich, Lrich.Style - FontStyle.Bold)
         Else
            newFont = New Font(Lrich, Lrich.Style Or FontStyle.Bold)
         End If
         _RichTextBox.SelectionFont = newFont
         ' Gives focus back to the editor so typing continues there after a toolbar click.
         _RichTextBox.Focus()
      Catch ex As Exception
      End Try
   End Sub

   Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
      ToggleItalic()
      RaiseEvent Changed(sender, e)
   End Sub

   Public Sub ToggleItalic()
      Dim newFont As Font
      Try
         Dim Lrich As Font = CType(_RichTextBox.SelectionFont, Font)
         Dim l倾斜 As Boolean = Lrich.Italic
         If l倾斜 = True Then
            newFont = New Font(Lrich, Lrich.Style - FontStyle.Italic)
         Else
            newFont = New Font(Lrich, Lrich.Style Or FontStyle.Italic)
         End If
         _RichTextBox.SelectionFont = newFont
         _RichTextBox.Focus()
      Catch ex As Exception
      End Try
   End Sub

   Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
      ToggleUnderline()
      RaiseEvent Changed(sender, e)
   End Sub

   Public Sub ToggleUnderline()
      Dim newFont As Font
      Try
         Dim Lrich As Font = CType(_RichTextBox.SelectionFont, Font)
         Dim l下划线 As Boolean = Lrich.Underline
         If l下划线 = True Then
            newFont = New Font(Lrich, Lrich.Style - FontStyle.Underline)
         Else
            newFont = New Font(Lrich, Lrich.Style Or FontStyle.Underline)
         End If
         _RichTextBox.SelectionFont = newFont
         _RichTextBox.Focus()
      Catch ex As Exception
      End Try
   End Sub

   Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
      ToggleCenterAlignment()
      RaiseEvent Changed(sender, e)
   End Sub

   ''' <summary>
   ''' Toggles between Center and Left: a centred selection becomes left-aligned, and any other
   ''' alignment becomes centred.
   ''' </summary>
   Public Sub ToggleCenterAlignment()
      Try
         Dim lb As Boolean = _RichTextBox.SelectionAlignment = HorizontalAlignment.Center

         If lb = True Then
            _RichTextBox.SelectionAlignment = HorizontalAlignment.Left
         Else
            _RichTextBox.SelectionAlignment = HorizontalAlignment.Center
         End If
         _RichTextBox.Focus()

      Catch ex As Exception
      End Try
   End Sub

   Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
      ToggleLeftAlignment()
      RaiseEvent Changed(sender, e)
   End Sub

   ''' <summary>
   ''' Sets Left only when the alignment differs and never switches it back, so a second click
   ''' changes nothing.
   ''' </summary>
   Public Sub ToggleLeftAlignment()
      Try
         Dim lb As Boolean = _RichTextBox.SelectionAlignment <> HorizontalAlignment.Left

         If lb = True Then
            _RichTextBox.SelectionAlignment = HorizontalAlignment.Left
         End If
         _RichTextBox.Focus()

      Catch ex As Exception
      End Try
   End Sub

   Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
      ToggleRightAlignment()
      RaiseEvent Changed(sender, e)
   End Sub

   ''' <summary>
   ''' Like ToggleLeftAlignment: it only ever sets Right.
   ''' </summary>
   Public Sub ToggleRightAlignment()
      Try
         Dim lb As Boolean = _RichTextBox.SelectionAlignment <> HorizontalAlignment.Right

         If lb = True Then
            _RichTextBox.SelectionAlignment = HorizontalAlignment.Right
         End If
         _RichTextBox.Focus()

      Catch ex As Exception
      End Try
   End Sub

   Private Sub ToolStripTextBox1_TextChanged(sender As Object, e As EventArgs) Handles ToolStripTextBox1.TextChanged
      ' Skips values written by RefreshToolbar so that displaying the current size does not
      ' reapply it or raise Changed.
      If _Refreshing Then Return
      Try
         ' Val reads the leading number, so "14pt" gives 14 and "12.5" rounds to 12. Text with no
         ' number gives 0; the font then cannot be built and nothing changes.
         SetFontSize(CInt(Val(ToolStripTextBox1.Text)))
         RaiseEvent Changed(sender, e)
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Builds the new font from the selection's name and the given size only, so the style falls
   ''' back to Regular. If reading the selection font fails, the fallback font is tried instead.
   ''' </summary>
   Public Sub SetFontSize(size As Integer)
      Try
         Dim f新字体 As Font
         Dim m As Integer = CInt(System.Convert.ToSingle(size))
         Dim Lrich As Font = CType(_RichTextBox.SelectionFont, Font)
         f新字体 = New Font(Lrich.Name, m)
         _RichTextBox.SelectionFont = f新字体
      Catch ex As Exception
         ' Runs when there is no selection font or the first font cannot be built; a second
         ' failure is ignored.
         Dim f备用字体 As Font
         Dim m2 As Integer = CInt(System.Convert.ToSingle(size))
         Try
            f备用字体 = New Font("", m2)
            _RichTextBox.SelectionFont = f备用字体
         Catch ex2 As Exception
         End Try
      End Try
   End Sub

   Private Sub ToolStripComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.TextChanged
      If _Refreshing Then Return
      Try
         '设置字体
         SetFontName(Trim(ToolStripComboBox1.Text))
         RaiseEvent Changed(sender, e)
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Keeps the selection's current size and swaps only the name. If no selection font can be read,
   ''' it uses the given name at 12 points instead.
   ''' </summary>
   Public Sub SetFontName(fontName As String)
      Try
         Dim f新字体 As Font
         Dim l名称 As String = System.Convert.ToString(fontName)
         Dim Lrich As Font = CType(_RichTextBox.SelectionFont, Font)
         f新字体 = New Font(l名称, Lrich.Size)
         _RichTextBox.SelectionFont = f新字体
      Catch ex As Exception
         Dim f备用字体 As Font
         Dim l备用名称 As String = System.Convert.ToString(fontName)
         Try
            f备用字体 = New Font(l备用名称, 12.0F)
            _RichTextBox.SelectionFont = f备用字体
         Catch ex2 As Exception
         End Try
      End Try
   End Sub

   Public Sub SetTextColor(textColor As Color)
      Try
         _RichTextBox.SelectionColor = textColor
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Copies the selection's colour, size and name into the toolbar controls.
   ''' </summary>
   Public Sub RefreshToolbar()
      Dim Lrich As Font
      Try
         ' Updates nothing when the selection starts at position 0, so the controls keep their
         ' previous values there.
         Dim lb As Boolean = _RichTextBox.SelectionStart > 0
         If lb = True Then
            ToolStripLabel4.BackColor = _RichTextBox.SelectionColor
            Lrich = CType(_RichTextBox.SelectionFont, Font)
            ' Only shows the selection's size and name: while _Refreshing is set their TextChanged
            ' handlers apply nothing to the selection and raise no Changed.
            _Refreshing = True
            ToolStripTextBox1.Text = CStr(Lrich.Size)
            ToolStripComboBox1.Text = Lrich.Name
         End If
      Catch ex As Exception
      Finally
         ' Runs on success and on error, so a failed read never leaves the size and name boxes
         ' ignoring user edits.
         _Refreshing = False
      End Try
   End Sub

End Class
End Namespace
