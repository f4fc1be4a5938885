' Extends the WinForms ComboBox with a silver hint text shown while the box is empty and
' unfocused, optional list-item autocomplete, an optional five-item right-click menu whose items
' send keystrokes taken from the resource table, and key filtering by a chosen data type. The hint
' is placed when the handle is created, cleared on focus gain and put back on focus loss, and
' _hasText and _hintActive carry that state between those three handlers. Each typed character
' goes through the KeyPress handler. For the IP address type, that handler first checks the
' would-be text with IsValidIpv4.
Namespace CustomControls
Partial Friend Class SearchComboBox
    Inherits ComboBox

    ''' <summary>
    ''' Hint settings are only read by the HandleCreated and focus handlers, so a change made after
    ''' the handle exists shows at the next focus change, not at once.
    ''' </summary>
    Private _hintEnabled As Boolean = False
    Private _hintText As String = ""
    Private _hintActive As Boolean = True
    ''' <summary>
    ''' Set to True when the box loses focus while holding real text, so GotFocus then leaves that
    ''' text alone even if it equals the hint.
    ''' </summary>
    Private _hasText As Boolean = False
    ''' <summary>
    ''' KeyPress filters only for WholeNumber, DecimalNumber and IPAddress; any other value,
    ''' including the default AnyText, lets every key through.
    ''' </summary>
    Private _dataType As HintTextBoxControls.HintTextBox.TextDataType = HintTextBoxControls.HintTextBox.TextDataType.AnyText
    ''' <summary>
    ''' One menu instance is kept and refilled on each enable, so toggling CustomContextMenu does
    ''' not build a new menu each time.
    ''' </summary>
    Private _contextMenu As ContextMenuStrip = New ContextMenuStrip()
    Private _customContextMenu As Boolean = False
    Private _autoCompleteDropdown As Boolean = False
    Private _menuItem1 As ToolStripMenuItem
    Private _menuItem2 As ToolStripMenuItem
    Private _menuItem3 As ToolStripMenuItem
    Private _menuItem4 As ToolStripMenuItem
    Private _menuItem5 As ToolStripMenuItem

    <System.ComponentModel.Description("是否显示自定义的查询下拉列表.")>
    <System.ComponentModel.Category("MyCustomize")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property AutoCompleteDropdown As Boolean
        Get
            Return _autoCompleteDropdown
        End Get
        Set(ByVal value As Boolean)
            ' With ListItems as the source, suggestions come from the Items collection; switching
            ' off resets both settings to None.
            If _autoCompleteDropdown <> value Then
                _autoCompleteDropdown = value
                If _autoCompleteDropdown Then
                    Me.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    Me.AutoCompleteSource = AutoCompleteSource.ListItems
                Else
                    Me.AutoCompleteMode = AutoCompleteMode.None
                    Me.AutoCompleteSource = AutoCompleteSource.None
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Description("是否显示自定义的右键菜单.")>
    <System.ComponentModel.Category("MyCustomize")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property CustomContextMenu As Boolean
        Get
            Return _customContextMenu
        End Get
        Set(ByVal value As Boolean)
            ' The guard means SetupContextMenu runs once per real toggle, so setting True twice
            ' does not attach the Click handlers twice.
            If _customContextMenu <> value Then
                _customContextMenu = value
                SetupContextMenu(_customContextMenu)
            End If
        End Set
    End Property

    <System.ComponentModel.Category("MyCustomize")>
    <System.ComponentModel.Description("提示文本.")>
    <System.ComponentModel.DefaultValue(0)>
    Public Property HintText As String
        Get
            Return _hintText
        End Get
        Set(ByVal value As String)
            _hintText = value
        End Set
    End Property

    <System.ComponentModel.Description("提示文本开关.")>
    <System.ComponentModel.Category("MyCustomize")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property HintEnabled As Boolean
        Get
            Return _hintEnabled
        End Get
        Set(ByVal value As Boolean)
            _hintEnabled = value
        End Set
    End Property

    <System.ComponentModel.Description("文本数据类型.")>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.DefaultValue(1)>
    <System.ComponentModel.Category("MyCustomize")>
    Public Property DataType As HintTextBoxControls.HintTextBox.TextDataType
        Get
            Return _dataType
        End Get
        Set(ByVal value As HintTextBoxControls.HintTextBox.TextDataType)
            _dataType = value
        End Set
    End Property

    ''' <summary>
    ''' The five items get names and captions from the resource table but stay detached from any
    ''' menu until CustomContextMenu becomes True.
    ''' </summary>
    Public Sub New()
        _menuItem1 = New ToolStripMenuItem()
        _menuItem1.Name = CStr(ResourceTable.ResourceStrings.jsj(25624))
        _menuItem1.Text = CStr(ResourceTable.ResourceStrings.jsj(25666))
        _menuItem2 = New ToolStripMenuItem()
        _menuItem2.Name = CStr(ResourceTable.ResourceStrings.jsj(25674))
        _menuItem2.Text = CStr(ResourceTable.ResourceStrings.jsj(25716))
        _menuItem3 = New ToolStripMenuItem()
        _menuItem3.Name = CStr(ResourceTable.ResourceStrings.jsj(25724))
        _menuItem3.Text = CStr(ResourceTable.ResourceStrings.jsj(25766))
        _menuItem4 = New ToolStripMenuItem()
        _menuItem4.Name = CStr(ResourceTable.ResourceStrings.jsj(25774))
        _menuItem4.Text = CStr(ResourceTable.ResourceStrings.jsj(25816))
        _menuItem5 = New ToolStripMenuItem()
        _menuItem5.Name = CStr(ResourceTable.ResourceStrings.jsj(21248))
        _menuItem5.Text = CStr(ResourceTable.ResourceStrings.jsj(8844))
    End Sub

    Private Sub SearchComboBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        ' The hint is cleared only while it is showing; text the user typed before leaving the box,
        ' or that code set, is kept.
        If _hintEnabled AndAlso _hintActive AndAlso Not _hasText AndAlso Text = _hintText Then
            Text = ""
            ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Leaving with text records _hasText so GotFocus will not clear it. Leaving empty puts the
    ''' hint back in silver, so Text equals HintText until the next focus.
    ''' </summary>
    Private Sub SearchComboBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        If _hintEnabled AndAlso _hintActive Then
            If Len(Text) > 0 Then
                _hasText = True
            Else
                _hasText = False
                Text = _hintText
                ForeColor = Color.Silver
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hint is first shown when the handle is created, so HintEnabled and HintText must be set
    ''' before then, and only over an empty box: text already there is kept. A later HintText
    ''' change only appears at the next focus loss on an empty box.
    ''' </summary>
    Private Sub SearchComboBox_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated
        If _hintEnabled Then
            If Len(_hintText) > 0 AndAlso (Len(Text) = 0 OrElse Text = _hintText) Then
                Text = _hintText
                ForeColor = Color.Silver
                _hintActive = True
            Else
                Text = Text
                ForeColor = Color.Black
            End If
        End If
    End Sub

    Private Sub SetupContextMenu(ByVal enabled As Boolean)
        If enabled Then
            ' Clearing first keeps the menu from collecting duplicate items across repeated
            ' enables.
            _contextMenu.Items.Clear()
            AddHandler _menuItem1.Click, New EventHandler(AddressOf MenuItem1_Click)
            _contextMenu.Items.Add(_menuItem1)
            AddHandler _menuItem2.Click, New EventHandler(AddressOf MenuItem2_Click)
            _contextMenu.Items.Add(_menuItem2)
            AddHandler _menuItem3.Click, New EventHandler(AddressOf MenuItem3_Click)
            _contextMenu.Items.Add(_menuItem3)
            AddHandler _menuItem4.Click, New EventHandler(AddressOf MenuItem4_Click)
            _contextMenu.Items.Add(_menuItem4)
            AddHandler _menuItem5.Click, New EventHandler(AddressOf MenuItem5_Click)
            _contextMenu.Items.Add(_menuItem5)
            ContextMenuStrip = _contextMenu
        Else
            ' VB matches a removed delegate by target and method, so these new delegates detach
            ' the ones added in the enable branch.
            RemoveHandler _menuItem1.Click, New EventHandler(AddressOf MenuItem1_Click)
            RemoveHandler _menuItem2.Click, New EventHandler(AddressOf MenuItem2_Click)
            RemoveHandler _menuItem3.Click, New EventHandler(AddressOf MenuItem3_Click)
            RemoveHandler _menuItem4.Click, New EventHandler(AddressOf MenuItem4_Click)
            RemoveHandler _menuItem5.Click, New EventHandler(AddressOf MenuItem5_Click)
            ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Each item sends its resource-defined key sequence through SendKeys, which delivers it to the
    ''' window that has focus when it is processed.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(CStr(ResourceTable.ResourceStrings.jsj(25824)))
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(CStr(ResourceTable.ResourceStrings.jsj(25832)))
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(CStr(ResourceTable.ResourceStrings.jsj(25840)))
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(CStr(ResourceTable.ResourceStrings.jsj(25848)))
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(CStr(ResourceTable.ResourceStrings.jsj(25856)))
    End Sub

    ''' <summary>
    ''' Setting e.Handled to True drops the character. Every rule judges the whole current Text, not
    ''' the caret position or selection, so a key that would fit at the caret can still be refused.
    ''' </summary>
    Private Sub SearchComboBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case DataType
            Case HintTextBoxControls.HintTextBox.TextDataType.WholeNumber
                ' The accepted set is digits, backspace and the character at resource 23580. That
                ' character is refused once the box holds any text, so it can only come first.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(23580)) Then
                    If CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(23580)) And Text.Length > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) And InStr(Text, CStr(ResourceTable.ResourceStrings.jsj(25876)), CompareMethod.Binary) > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) Then
                        If Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Text = CStr(ResourceTable.ResourceStrings.jsj(3798)) Or Text = CStr(ResourceTable.ResourceStrings.jsj(25882))) And CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(3798)) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

            Case HintTextBoxControls.HintTextBox.TextDataType.DecimalNumber
                ' Same rules as WholeNumber, except that the resource 25876 character is also
                ' accepted: at most once per text and never as the first character.
                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) Or CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(23580)) Then
                    If CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(23580)) And Text.Length > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) And InStr(Text, CStr(ResourceTable.ResourceStrings.jsj(25876)), CompareMethod.Binary) > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) Then
                        If Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Text = CStr(ResourceTable.ResourceStrings.jsj(3798)) Or Text = CStr(ResourceTable.ResourceStrings.jsj(25882))) And CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(3798)) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

            Case HintTextBoxControls.HintTextBox.TextDataType.IPAddress
                ' The key is appended to the current text and the result validated before any
                ' character-class check. With Text "192.16", typing "8" gives "192.168", which is
                ' valid, and the digit is accepted. With Text "25", typing "6" gives "256", which
                ' is over 255, and the key is refused.
                Dim input As String = Text
                input = input & e.KeyChar.ToString()
                If Not IsValidIpv4(input) Then
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) Then
                    If CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(25876)) Then
                        If Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf Text = CStr(ResourceTable.ResourceStrings.jsj(3798)) And CStr(e.KeyChar) = CStr(ResourceTable.ResourceStrings.jsj(3798)) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks a partial address as it is typed, not a finished one: empty input passes, fewer than
    ''' four parts pass, and a trailing empty part is allowed so the next octet can be typed.
    ''' </summary>
    Private Function IsValidIpv4(ByVal value As String) As Boolean
        Dim result As Boolean = True
        If value = "" Then
            result = True
            Return result
        End If
        Dim parts As String() = value.Split(New Char() {"."c})
        ' Five parts means four dots. For example, "1.2.3.4." splits into five parts and is
        ' refused, so a fourth dot can never be typed.
        If parts.Length > 4 Then
            result = False
            Return result
        End If
        For i As Integer = 0 To parts.Length - 1
            ' Val reads the leading number of each part, so "300" fails at once, while an empty
            ' part reads as 0 and needs the checks below.
            If parts(i) = "" Or Val(parts(i)) > 255 Then
                If Val(parts(i)) > 255 Then
                    result = False
                    Return result
                End If
                ' An empty part is allowed only directly after a non-empty one. "10.1." splits
                ' into 10, 1 and "" and passes. "10.." fails at its third part. A leading "."
                ' fails at index 0.
                If i > 0 Then
                    If parts(i - 1) = "" Then
                        result = False
                        Return result
                    End If
                Else
                    result = False
                    Return result
                End If
            End If
        Next
        Return result
    End Function
End Class
End Namespace
