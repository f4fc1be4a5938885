Namespace RichTextEditor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RichTextToolbar
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowMerge = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator6, Me.ToolStripButton4, Me.ToolStripSeparator7, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton7, Me.ToolStripSeparator9, Me.ToolStripButton8, Me.ToolStripSeparator10, Me.ToolStripButton9, Me.ToolStripSeparator11, Me.ToolStripLabel1, Me.ToolStripComboBox1, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.ToolStripTextBox1, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.ToolStripLabel4, Me.ToolStripSeparator8, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.MinimumSize = New System.Drawing.Size(0, 25)
        Me.ToolStrip1.Name = ""
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 1, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(712, 27)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = ""
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = Global.Resources.ImageResources.GetIcon1814()
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = ""
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton5.Text = ""
        Me.ToolStripButton5.ToolTipText = ""
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = ""
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Enabled = False
        Me.ToolStripButton4.Image = Global.Resources.ImageResources.GetIcon1656()
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = ""
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton4.Text = ""
        Me.ToolStripButton4.ToolTipText = ""
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = ""
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.Resources.ImageResources.左对齐
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = ""
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton1.Text = ""
        Me.ToolStripButton1.ToolTipText = ""
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = ""
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = Global.Resources.ImageResources.中间对齐
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = ""
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton2.Text = ""
        Me.ToolStripButton2.ToolTipText = ""
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = ""
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = Global.Resources.ImageResources.右对齐
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = ""
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton3.Text = ""
        Me.ToolStripButton3.ToolTipText = ""
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = ""
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = Global.Resources.ImageResources.加粗
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = ""
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton7.Text = ""
        Me.ToolStripButton7.ToolTipText = ""
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = ""
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = Global.Resources.ImageResources.倾斜
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = ""
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton8.Text = ""
        Me.ToolStripButton8.ToolTipText = ""
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = ""
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = Global.Resources.ImageResources.下划线
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = ""
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton9.Text = ""
        Me.ToolStripButton9.ToolTipText = ""
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = ""
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = ""
        Me.ToolStripLabel1.Size = New System.Drawing.Size(32, 23)
        Me.ToolStripLabel1.Text = ""
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.DropDownHeight = 80
        Me.ToolStripComboBox1.IntegralHeight = False
        Me.ToolStripComboBox1.Name = ""
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(100, 26)
        Me.ToolStripComboBox1.Text = ""
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = ""
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = ""
        Me.ToolStripLabel2.Size = New System.Drawing.Size(32, 23)
        Me.ToolStripLabel2.Text = ""
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.DropDownHeight = 80
        Me.ToolStripTextBox1.IntegralHeight = False
        Me.ToolStripTextBox1.Name = ""
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(75, 26)
        Me.ToolStripTextBox1.Text = ""
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = ""
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = ""
        Me.ToolStripLabel3.Size = New System.Drawing.Size(32, 23)
        Me.ToolStripLabel3.Text = ""
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.BackColor = System.Drawing.Color.Black
        Me.ToolStripLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripLabel4.Name = ""
        Me.ToolStripLabel4.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripLabel4.Text = ""
        Me.ToolStripLabel4.ToolTipText = ""
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = ""
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 26)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Enabled = False
        Me.ToolStripButton6.Image = Global.Resources.ImageResources.GetIcon1680()
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = ""
        Me.ToolStripButton6.Size = New System.Drawing.Size(76, 23)
        Me.ToolStripButton6.Text = ""
        '
        'RichTextToolbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(712, 27)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
