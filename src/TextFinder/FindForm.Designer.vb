Namespace TextFinder
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。 使用
    '代码编辑器不要修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnFind = New System.Windows.Forms.Button
        Me.rdoSearchDown = New System.Windows.Forms.RadioButton
        Me.rdoSearchUp = New System.Windows.Forms.RadioButton
        Me.chkMatchCase = New System.Windows.Forms.CheckBox
        Me.chkMatchWholeWord = New System.Windows.Forms.CheckBox
        Me.txtSearchText = New System.Windows.Forms.TextBox
        Me.lblSearchText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancel.Location = New System.Drawing.Point(161, 102)
        Me.btnCancel.Name = GetResourceString(32448)
        Me.btnCancel.Size = New System.Drawing.Size(75, 21)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = GetResourceString(32470)
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFind.Location = New System.Drawing.Point(21, 102)
        Me.btnFind.Name = GetResourceString(32486)
        Me.btnFind.Size = New System.Drawing.Size(75, 21)
        Me.btnFind.TabIndex = 14
        Me.btnFind.Text = GetResourceString(32504)
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'rdoSearchDown
        '
        Me.rdoSearchDown.AutoSize = True
        Me.rdoSearchDown.CausesValidation = False
        Me.rdoSearchDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoSearchDown.Location = New System.Drawing.Point(146, 79)
        Me.rdoSearchDown.Name = GetResourceString(32518)
        Me.rdoSearchDown.Size = New System.Drawing.Size(89, 16)
        Me.rdoSearchDown.TabIndex = 13
        Me.rdoSearchDown.TabStop = True
        Me.rdoSearchDown.Text = GetResourceString(32548)
        Me.rdoSearchDown.UseVisualStyleBackColor = True
        '
        'rdoSearchUp
        '
        Me.rdoSearchUp.AutoSize = True
        Me.rdoSearchUp.CausesValidation = False
        Me.rdoSearchUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdoSearchUp.Location = New System.Drawing.Point(146, 58)
        Me.rdoSearchUp.Name = GetResourceString(32576)
        Me.rdoSearchUp.Size = New System.Drawing.Size(77, 16)
        Me.rdoSearchUp.TabIndex = 12
        Me.rdoSearchUp.TabStop = True
        Me.rdoSearchUp.Text = GetResourceString(32602)
        Me.rdoSearchUp.UseVisualStyleBackColor = True
        '
        'chkMatchCase
        '
        Me.chkMatchCase.AutoSize = True
        Me.chkMatchCase.CausesValidation = False
        Me.chkMatchCase.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkMatchCase.Location = New System.Drawing.Point(21, 80)
        Me.chkMatchCase.Name = GetResourceString(32626)
        Me.chkMatchCase.Size = New System.Drawing.Size(84, 16)
        Me.chkMatchCase.TabIndex = 11
        Me.chkMatchCase.Text = GetResourceString(32654)
        Me.chkMatchCase.UseVisualStyleBackColor = True
        '
        'chkMatchWholeWord
        '
        Me.chkMatchWholeWord.AutoSize = True
        Me.chkMatchWholeWord.CausesValidation = False
        Me.chkMatchWholeWord.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkMatchWholeWord.Location = New System.Drawing.Point(21, 59)
        Me.chkMatchWholeWord.Name = GetResourceString(32680)
        Me.chkMatchWholeWord.Size = New System.Drawing.Size(120, 16)
        Me.chkMatchWholeWord.TabIndex = 10
        Me.chkMatchWholeWord.Text = GetResourceString(32718)
        Me.chkMatchWholeWord.UseVisualStyleBackColor = True
        '
        'txtSearchText
        '
        Me.txtSearchText.Location = New System.Drawing.Point(24, 35)
        Me.txtSearchText.Name = GetResourceString(32756)
        Me.txtSearchText.Size = New System.Drawing.Size(212, 21)
        Me.txtSearchText.TabIndex = 9
        '
        'lblSearchText
        '
        Me.lblSearchText.AutoSize = True
        Me.lblSearchText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSearchText.Location = New System.Drawing.Point(21, 20)
        Me.lblSearchText.Name = GetResourceString(32786)
        Me.lblSearchText.Size = New System.Drawing.Size(71, 12)
        Me.lblSearchText.TabIndex = 8
        Me.lblSearchText.Text = GetResourceString(32816)
        '
        'FindForm
        '
        Me.AcceptButton = Me.btnFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(255, 136)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.rdoSearchDown)
        Me.Controls.Add(Me.rdoSearchUp)
        Me.Controls.Add(Me.chkMatchCase)
        Me.Controls.Add(Me.chkMatchWholeWord)
        Me.Controls.Add(Me.txtSearchText)
        Me.Controls.Add(Me.lblSearchText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = GetResourceString(32844)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = GetResourceString(32866)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents rdoSearchDown As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchUp As System.Windows.Forms.RadioButton
    Friend WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatchWholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchText As System.Windows.Forms.Label
End Class
End Namespace
