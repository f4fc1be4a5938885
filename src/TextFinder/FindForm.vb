' Holds a search string and RichTextBox find flags for a find dialog, and moves them between its
' fields and its controls. The constructor stores the starting values, and Load copies them into
' the text box, the check boxes and the direction buttons. The Find button reads the controls back
' into the fields and closes the dialog with OK. An empty search is blocked both when focus leaves
' the text box and when Find is pressed. The caller reads the results through the getters after
' the dialog returns.
Namespace TextFinder
Class FindForm

    Private m_SearchText As String

    Private m_FindOptions As RichTextBoxFinds

    Public Function GetSearchText() As String
        Return m_SearchText
    End Function

    Public Sub SetSearchText(ByVal value As String)
        m_SearchText = value
    End Sub

    Public Function GetFindOptions() As RichTextBoxFinds
        Return m_FindOptions
    End Function

    Public Sub SetFindOptions(ByVal value As RichTextBoxFinds)
        m_FindOptions = value
    End Sub

    Public Sub New(Optional ByVal searchText As String = "", _
                   Optional ByVal findOptions As RichTextBoxFinds = Nothing)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetSearchText(searchText)
        ' If findOptions is left out it arrives as Nothing, which is RichTextBoxFinds.None, so
        ' Load shows both boxes unchecked and Down selected.
        SetFindOptions(findOptions)

    End Sub

    Friend Shared Function GetResourceString(ByVal id As Integer) As String
        Return ResourceTable.ResourceStrings.jsj(id)
    End Function

    Private Sub Find_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSearchText.Validating
        '   验证查找文本。 该字符串是必需的。
        Dim IsStringInvalid As Boolean = String.IsNullOrEmpty(txtSearchText.Text)

        '   如果 "Search Text" 属性为空的话取消事件。
        If (IsStringInvalid) Then
            ' Cancelling keeps focus in the text box, because of the AutoValidate setting made in
            ' Load, and makes ValidateChildren return False.
            e.Cancel = True
        Else
            Return
        End If

        '   显示一个消息框来表示 "Search Text" 属性为空。
        Beep()

        MessageBox.Show(GetResourceString(32888), Me.Text, MessageBoxButtons.OK)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        ' The caller sees Abort rather than Cancel, and the stored fields keep their earlier
        ' values.
        Me.DialogResult = DialogResult.Abort
    End Sub

    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFind.Click

        ' This runs the Validating handler, so an empty search leaves the dialog open with the
        ' stored values unchanged.
        If Not Me.ValidateChildren() Then
            Return
        Else
            SetSearchText(txtSearchText.Text)

            '   设置查找选项为向上或向下搜索文本。
            If rdoSearchUp.Checked Then
                ' Setting the direction replaces the whole flag set, and the later steps build on
                ' it; for example, Up with Match Case checked ends as Reverse Or MatchCase.
                SetFindOptions(RichTextBoxFinds.Reverse)
            Else
                SetFindOptions(RichTextBoxFinds.None)
            End If

            '   如果勾选了 "Match Case" 复选框就把文件搜寻选项设置为区分大小写搜索，否则设置为非区分大小写搜索。
            If chkMatchCase.Checked Then
                SetFindOptions(GetFindOptions() Or RichTextBoxFinds.MatchCase)
            Else
                SetFindOptions(GetFindOptions() And Not RichTextBoxFinds.MatchCase)
            End If

            '   如果勾选了 "Match whole word" 复选框的话就把文件搜寻选项设置为全字匹配搜索，否则设置为不进行全字匹配搜索。
            If chkMatchWholeWord.Checked Then
                SetFindOptions(GetFindOptions() Or RichTextBoxFinds.WholeWord)
            Else
                SetFindOptions(GetFindOptions() And Not RichTextBoxFinds.WholeWord)
            End If

            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub Find_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange

        '   显示搜寻文本字符串。
        txtSearchText.Text = GetSearchText()

        '   根据搜索是否区分大小写来设置 "Match Case" 复选框。
        chkMatchCase.Checked = (GetFindOptions() And RichTextBoxFinds.MatchCase) <> 0

        '   根据搜索是否为全字匹配搜索来设置 "Match whole word" 复选框。
        chkMatchWholeWord.Checked = (GetFindOptions() And RichTextBoxFinds.WholeWord) <> 0

        '   使用下列代码确定搜索是否向上。
        Dim searchUp As Boolean = (CInt(GetFindOptions()) And CInt( _
           RichTextBoxFinds.Reverse)) > 0

        '   如果检查为TRUE的话则将搜索方向设置为向上。
        If searchUp Then
            rdoSearchUp.Checked = True

            '   否则，将搜索方向设置为向下。
        Else
            rdoSearchDown.Checked = True
        End If
    End Sub
End Class
End Namespace
