Namespace App.Login2
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class LoginForm
        Inherits SkinForm.CCWin.SkinMain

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

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()

            Me.MyPanel1 = New PanelControls.PanelControl()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.MyTextBox1 = New HintTextBoxControls.HintTextBox()
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'MyPanel1
            '
            Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel1.BackgroundImage = Global.Resources.ImageResources.GetIcon3336()
            Me.MyPanel1.Location = New System.Drawing.Point(33, 12)
            Me.MyPanel1.Name = "MyPanel1"
            Me.MyPanel1.Size = New System.Drawing.Size(129, 131)
            Me.MyPanel1.TabIndex = 0
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label1.ForeColor = System.Drawing.Color.White
            Me.Label1.Location = New System.Drawing.Point(168, 12)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(135, 24)
            Me.Label1.TabIndex = 1
            Me.Label1.Text = "管理员登录:"
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.Color.Transparent
            Me.Label2.ForeColor = System.Drawing.Color.White
            Me.Label2.Location = New System.Drawing.Point(173, 57)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = "访问码："
            '
            'MyTextBox1
            '
            Me.MyTextBox1.Location = New System.Drawing.Point(174, 83)
            Me.MyTextBox1.Name = "MyTextBox1"
            Me.MyTextBox1.PasswordChar = ChrW(9679)
            Me.MyTextBox1.ShortcutsEnabled = False
            Me.MyTextBox1.HintText = ""
            Me.MyTextBox1.Size = New System.Drawing.Size(175, 21)
            Me.MyTextBox1.TabIndex = 3
            '
            'LinkLabel1
            '
            Me.LinkLabel1.AutoSize = True
            Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
            Me.LinkLabel1.Location = New System.Drawing.Point(270, 131)
            Me.LinkLabel1.Name = "LinkLabel1"
            Me.LinkLabel1.Size = New System.Drawing.Size(77, 12)
            Me.LinkLabel1.TabIndex = 4
            Me.LinkLabel1.TabStop = True
            Me.LinkLabel1.Text = "我要修改"
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = System.Drawing.Color.Transparent
            Me.Label3.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label3.ForeColor = System.Drawing.Color.Brown
            Me.Label3.Location = New System.Drawing.Point(173, 112)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(0, 12)
            Me.Label3.TabIndex = 5
            '
            'LoginForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = Global.Resources.ImageResources.GetIcon1900()
            Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
            Me.ClientSize = New System.Drawing.Size(372, 155)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.LinkLabel1)
            Me.Controls.Add(Me.MyTextBox1)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.MyPanel1)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "欢迎登录超市信息管理系统"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "欢迎登录超市信息管理系统"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents MyPanel1 As PanelControls.PanelControl
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox1 As HintTextBoxControls.HintTextBox
        Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
        Friend WithEvents Label3 As System.Windows.Forms.Label
    End Class
End Namespace
