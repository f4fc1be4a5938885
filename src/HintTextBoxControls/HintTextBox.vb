' A TextBox that shows grey hint text while empty and unfocused, filters typed characters by a
' chosen data type, and can swap in a small right-click menu of its own. The hint runs through
' three handlers that share m_hasText, m_isFocused and m_hintActive: HandleCreated places the hint
' first, GotFocus removes it, LostFocus puts it back on an empty box. GetDisplayedText uses the
' same flags to tell the hint from real text. ShowHint and HintText are only stored by their
' setters, so a change shows at the next handle creation or focus change. KeyPress judges each
' character against DataType, and IP text goes through CheckIPv4Address.
Imports System.ComponentModel

Namespace HintTextBoxControls
Partial Friend Class HintTextBox
    Inherits TextBox

    ''' <summary>
    ''' Master switch for the hint; every hint handler exits at once when it is False, leaving Text
    ''' and ForeColor alone.
    ''' </summary>
    Private m_showHint As Boolean
    Private m_hintText As String
    ''' <summary>
    ''' Set True in the constructor and in HandleCreated, and no member of this class sets it False,
    ''' so the GotFocus and LostFocus checks on it pass whenever ShowHint is on.
    ''' </summary>
    Private m_hintActive As Boolean
    ''' <summary>
    ''' Set in LostFocus: True when the user left text in the box, False when the hint was written
    ''' back. It lets text that equals the hint string be kept as the user's own.
    ''' </summary>
    Private m_hasText As Boolean
    Private m_dataType As TextDataType
    Private m_customMenu As ContextMenuStrip
    Private m_showCustomMenu As Boolean
    Private CutMenuItem As ToolStripMenuItem
    Private SelectAllMenuItem As ToolStripMenuItem
    Private UndoMenuItem As ToolStripMenuItem
    Private PasteMenuItem As ToolStripMenuItem
    Private DeleteMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Kept by GotFocus and LostFocus even with the hint off, so GetDisplayedText returns the real
    ''' text while the user is editing.
    ''' </summary>
    Private m_isFocused As Boolean

    ''' <summary>What the box accepts from the keyboard.</summary>
    Public Enum TextDataType
        AnyText
        WholeNumber
        DecimalNumber
        IPAddress
    End Enum

    <DescriptionAttribute("是否显示自定义的右键菜单."), DefaultValueAttribute(False), CategoryAttribute("MyCustomize")>
    Public Property ShowCustomMenu As Boolean
        Get
            Return Me.m_showCustomMenu
        End Get
        Set(ByVal value As Boolean)
            ' The early exit matters because UpdateCustomMenu attaches Click handlers with
            ' AddHandler. Enabling twice in a row would attach each handler again, and one click
            ' would then run its action twice.
            If Me.m_showCustomMenu = value Then Exit Property
            Me.m_showCustomMenu = value
            Me.UpdateCustomMenu(Me.m_showCustomMenu)
        End Set
    End Property

    <CategoryAttribute("MyCustomize"), DescriptionAttribute("提示文本."), DefaultValueAttribute(0)>
    Public Property HintText As String
        Get
            Return Me.m_hintText
        End Get
        Set(ByVal value As String)
            Me.m_hintText = value
        End Set
    End Property
    <CategoryAttribute("MyCustomize"), DefaultValueAttribute(False), DescriptionAttribute("提示文本开关.")>
    Public Property ShowHint As Boolean
        Get
            Return Me.m_showHint
        End Get
        Set(ByVal value As Boolean)
            Me.m_showHint = value
        End Set
    End Property

    '文本数据类型
    <DefaultValueAttribute(1), BrowsableAttribute(True), CategoryAttribute("MyCustomize"), DescriptionAttribute("文本数据类型.")>
    Public Property DataType As TextDataType
        Get
            Return Me.m_dataType
        End Get
        Set(ByVal value As TextDataType)
            Me.m_dataType = value
        End Set
    End Property

    ''' <summary>
    ''' Example with hint "Name": an empty, unfocused box shows "Name" and this returns "". If the
    ''' user typed "Name" and left, m_hasText is True and "Name" is returned.
    ''' </summary>
    Public Function GetDisplayedText() As String
        Dim result As String
        ' While the hint is on screen, Text holds the hint string, so callers get "" instead. With
        ' the hint off, or any other text in the box, Text is the user's.
        If Me.m_showHint And Not Me.m_hasText And Not Me.m_isFocused And Me.Text = Me.m_hintText Then
            result = ""
        Else
            result = Me.Text
        End If
        Return result
    End Function

    ''' <summary>
    ''' The five menu items are created here once and reused. They go into m_customMenu and get
    ''' their handlers only when ShowCustomMenu turns True.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.m_showHint = False '设默认值
        Me.m_hintText = ""
        Me.m_hintActive = True
        Me.m_hasText = False
        Me.m_dataType = TextDataType.AnyText    '设默认值.
        Me.m_customMenu = New ContextMenuStrip()
        Me.m_showCustomMenu = False
        Me.m_isFocused = False
        Me.CutMenuItem = New ToolStripMenuItem()
        Me.CutMenuItem.Name = "Tb10"
        Me.CutMenuItem.Text = "剪切"
        Me.SelectAllMenuItem = New ToolStripMenuItem()
        Me.SelectAllMenuItem.Name = "Tb20"
        Me.SelectAllMenuItem.Text = "全选"
        Me.UndoMenuItem = New ToolStripMenuItem()
        Me.UndoMenuItem.Name = "Tb60"
        Me.UndoMenuItem.Text = "撤消"
        Me.PasteMenuItem = New ToolStripMenuItem()
        Me.PasteMenuItem.Name = "Tb40"
        Me.PasteMenuItem.Text = "粘贴"
        Me.DeleteMenuItem = New ToolStripMenuItem()
        Me.DeleteMenuItem.Name = "Tb50"
        Me.DeleteMenuItem.Text = "删除"
    End Sub

    ''' <summary>
    ''' Enabling clears the menu and refills it in a fixed order: Cut, Select All, Undo, Paste,
    ''' Delete. Disabling detaches each handler and drops the ContextMenuStrip, but leaves the items
    ''' in m_customMenu.
    ''' </summary>
    Private Sub UpdateCustomMenu(ByVal enabled As Boolean)
        If enabled Then
            Me.m_customMenu.Items.Clear()
            AddHandler Me.CutMenuItem.Click, AddressOf Me.CutMenuItem_Click
            Me.m_customMenu.Items.Add(Me.CutMenuItem)
            '
            AddHandler Me.SelectAllMenuItem.Click, AddressOf Me.SelectAllMenuItem_Click
            Me.m_customMenu.Items.Add(Me.SelectAllMenuItem)
            '
            AddHandler Me.UndoMenuItem.Click, AddressOf Me.UndoMenuItem_Click
            Me.m_customMenu.Items.Add(Me.UndoMenuItem)
            '
            AddHandler Me.PasteMenuItem.Click, AddressOf Me.PasteMenuItem_Click
            Me.m_customMenu.Items.Add(Me.PasteMenuItem)
            '
            AddHandler Me.DeleteMenuItem.Click, AddressOf Me.DeleteMenuItem_Click
            Me.m_customMenu.Items.Add(Me.DeleteMenuItem)
            '
            Me.ContextMenuStrip = Me.m_customMenu
            ' Mono gives a TextBox its own ContextMenu, which it shows before any ContextMenuStrip.
            Me.ContextMenu = Nothing
        Else
            ' 解除事件
            RemoveHandler Me.CutMenuItem.Click, AddressOf Me.CutMenuItem_Click
            RemoveHandler Me.SelectAllMenuItem.Click, AddressOf Me.SelectAllMenuItem_Click
            RemoveHandler Me.UndoMenuItem.Click, AddressOf Me.UndoMenuItem_Click
            RemoveHandler Me.PasteMenuItem.Click, AddressOf Me.PasteMenuItem_Click
            RemoveHandler Me.DeleteMenuItem.Click, AddressOf Me.DeleteMenuItem_Click
            Me.ContextMenuStrip = Nothing
        End If
    End Sub
    Private Sub CutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The menu items act on this box through its own editing members (Mono's SendKeys refuses
        ' "^{X}" and sends only to an active window).
        Me.Cut()
    End Sub

    Private Sub SelectAllMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.SelectAll()
    End Sub

    Private Sub UndoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Undo()
    End Sub

    Private Sub PasteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Paste()
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Replaces the selection with nothing; with an empty selection no text is removed.
        Me.SelectedText = ""
    End Sub
    ''' <summary>
    ''' The focus flag is set before the ShowHint test so that GetDisplayedText sees focus even when
    ''' the hint is off. The hint is cleared only when the box still shows it and holds no user
    ''' text; the colour then goes back to black.
    ''' </summary>
    Private Sub HintTextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.m_isFocused = True
        '================== 如果 ShowHint 属性为false 则直接退出
        If Me.m_showHint = False Then
            Exit Sub
        End If
        If Me.m_hintActive Then
            '=== 清除提示文本
            If Not Me.m_hasText And Me.Text = Me.m_hintText Then
                Me.Text = ""
                Me.ForeColor = Color.Black
            End If
        End If
    End Sub
    ''' <summary>
    ''' Example with hint "Name": the user empties the box and tabs away, so m_hasText becomes False
    ''' and "Name" is written back in silver. If they leave "abc", only m_hasText changes.
    ''' </summary>
    Private Sub HintTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Me.m_isFocused = False
        '
        If Me.m_showHint = False Then
            Exit Sub
        End If
        '失去焦点时判断，如果编辑框没有文本则将默认文字赋予编辑框
        If Me.m_hintActive Then
            If Len(Me.Text) > 0 Then
                Me.m_hasText = True
            Else
                Me.m_hasText = False
                Me.Text = Me.m_hintText
                Me.ForeColor = Color.Silver
            End If
        End If
    End Sub
    Private Sub HintTextBox_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        '
        If Me.m_showHint = False Then
            Exit Sub
        End If
        '
        ' The hint only takes an empty box (or one that shows it already); existing text is kept.
        If Len(Me.m_hintText) > 0 And (Len(Me.Text) = 0 Or Me.Text = Me.m_hintText) Then
            Me.Text = Me.m_hintText
            Me.ForeColor = Color.Silver
            Me.m_hintActive = True
        Else
            ' With an empty hint, or text already in the box, that text is kept and shown in black.
            Me.Text = Me.Text
            Me.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Setting e.Handled to True drops the character, and leaving it False lets the TextBox insert
    ''' it. Control characters other than backspace match none of the Char tests, so they keep
    ''' Handled False and pass in every mode.
    ''' </summary>
    Private Sub HintTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim ipText As String

        Select Case Me.DataType

            Case TextDataType.AnyText

                Exit Sub

            Case TextDataType.WholeNumber

                ' Whole numbers take digits, backspace and a minus sign. The minus is judged
                ' against the whole current text, not the caret: "-" in an empty box is kept, and
                ' "-" typed into "12" is dropped.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "-" Then '8为退格输入
                    If e.KeyChar = "-" And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." And InStr(Me.Text, ".") > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = CStr(ResourceTable.ResourceStrings.jsj(3798)) Or Me.Text = CStr(ResourceTable.ResourceStrings.jsj(25882))) And e.KeyChar = CStr(ResourceTable.ResourceStrings.jsj(3798)) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

            Case TextDataType.DecimalNumber

                ' Decimal numbers also allow one dot, never as the first character. "" plus "." is
                ' dropped, "3" plus "." is kept, "3.1" plus "." is dropped.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Or e.KeyChar = "-" Then '8为退格输入
                    If e.KeyChar = "-" And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." And InStr(Me.Text, ".") > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = CStr(ResourceTable.ResourceStrings.jsj(3798)) Or Me.Text = CStr(ResourceTable.ResourceStrings.jsj(25882))) And e.KeyChar = CStr(ResourceTable.ResourceStrings.jsj(3798)) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

            ' The candidate text is the current text with the key added at its end, whatever the
            ' caret position or selection.
            Case TextDataType.IPAddress 'IP地址,每段数字范围在0-255之间

                ipText = Me.Text
                ipText = ipText & e.KeyChar.ToString()

                If Not Me.CheckIPv4Address(ipText) Then
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
                    If e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf Me.Text = CStr(ResourceTable.ResourceStrings.jsj(3798)) And e.KeyChar = CStr(ResourceTable.ResourceStrings.jsj(3798)) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

        End Select

    End Sub

    'IP地址验证

    Private Function CheckIPv4Address(ByVal ipText As String) As Boolean
        ' Splits the text on dots and rejects more than four parts or any part whose Val is above
        ' 255. An empty part fails when it comes first or follows another empty part, so a text
        ' that is still being typed passes. Examples: "10." gives "10","" and passes; "10.."
        ' fails; ".5" fails; "1.2.3.4.5" fails. Val reads only leading digits, so a part "12a"
        ' counts as 12.
        Dim canf As Boolean

        canf = True

        If ipText = "" Then
            canf = True
        Else

            Dim iparray As String() = ipText.Split(New Char() {"."c})

            If iparray.Length > 4 Then
                canf = False
            Else
                For Idx As Integer = 0 To iparray.Length - 1
                    If iparray(Idx) = "" Or Val(iparray(Idx)) > 255 Then
                        If Val(iparray(Idx)) > 255 Then
                            canf = False
                            Exit For
                        ElseIf Idx > 0 Then
                            If iparray(Idx - 1) = "" Then
                                canf = False
                                Exit For
                            End If
                        Else
                            canf = False
                            Exit For
                        End If
                    End If
                Next
            End If

        End If

        Return canf
    End Function

End Class
End Namespace
