Imports HintTextBoxControls
Imports DraggableImage
Imports Buttons
Imports ResourceTable
Imports Resources

Namespace App.Login
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits SkinForm.CCWin.SkinMain

    '窗体重写 Dispose，以清理组件列表。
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

    'Windows Form 设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows Form 设计器所必需的
    '可以使用 Windows Form 设计器修改它。    
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MyTextBox3 = New HintTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New HintTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New HintTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButton1 = New DraggableImageControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New CrystalButton()
        Me.Button1 = New CrystalButton()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 190)
        Me.Panel2.Name = ResourceStrings.GetString(12216)
        Me.Panel2.Size = New System.Drawing.Size(357, 52)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.Panel3.Controls.Add(Me.MyTextBox3)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.MyTextBox2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.MyTextBox1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 58)
        Me.Panel3.Name = ResourceStrings.GetString(11746)
        Me.Panel3.Size = New System.Drawing.Size(357, 132)
        Me.Panel3.TabIndex = 4
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(141, 16)
        Me.MyTextBox3.MaxLength = 20
        Me.MyTextBox3.Name = ResourceStrings.GetString(12278)
        Me.MyTextBox3.PasswordChar = "●"c
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowCustomMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(142, 21)
        Me.MyTextBox3.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(71, 20)
        Me.Label3.Name = ResourceStrings.GetString(11198)
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = ResourceStrings.GetString(12302)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(141, 96)
        Me.MyTextBox2.MaxLength = 20
        Me.MyTextBox2.Name = ResourceStrings.GetString(12314)
        Me.MyTextBox2.PasswordChar = "●"c
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowCustomMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(142, 21)
        Me.MyTextBox2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(71, 100)
        Me.Label2.Name = ResourceStrings.GetString(4200)
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = ResourceStrings.GetString(12338)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(141, 57)
        Me.MyTextBox1.MaxLength = 20
        Me.MyTextBox1.Name = ResourceStrings.GetString(4176)
        Me.MyTextBox1.PasswordChar = "●"c
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowCustomMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(142, 21)
        Me.MyTextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(71, 61)
        Me.Label1.Name = ResourceStrings.GetString(4276)
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = ResourceStrings.GetString(12352)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(0, 120, 215)
        Me.Panel1.BackgroundImage = ImageResources.Background2
        Me.Panel1.Controls.Add(Me.PngButton1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = ResourceStrings.GetString(11274)
        Me.Panel1.Size = New System.Drawing.Size(357, 58)
        Me.Panel1.TabIndex = 0
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = ImageResources.GetIcon1526()
        Me.PngButton1.PressedImage = ImageResources.GetIcon1550()
        Me.PngButton1.Caption = ""
        Me.PngButton1.HoverImage = ImageResources.GetIcon1538()
        Me.PngButton1.Opacity = 255
        Me.PngButton1.TintColor = System.Drawing.Color.White
        Me.PngButton1.NormalImage = ImageResources.GetIcon1526()
        Me.PngButton1.Location = New System.Drawing.Point(312, 0)
        Me.PngButton1.Name = ResourceStrings.GetString(4086)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font(ResourceStrings.GetString(4050), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 8)
        Me.Label6.Name = ResourceStrings.GetString(4058)
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = ResourceStrings.GetString(12366)
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.ButtonColor = System.Drawing.Color.FromArgb(34, 147, 26)
        Me.Button2.ButtonText = ResourceStrings.GetString(4148)
        Me.Button2.ButtonOpacity = 192
        Me.Button2.HoverOpacity = 255
        Me.Button2.PressedOpacity = 255
        Me.Button2.TextColor = System.Drawing.Color.White
        Me.Button2.Font = New System.Drawing.Font(ResourceStrings.GetString(12240), 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(190, 10)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = ResourceStrings.GetString(12382)
        Me.Button2.Size = New System.Drawing.Size(91, 33)
        Me.Button2.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.ButtonColor = System.Drawing.Color.FromArgb(34, 147, 26)
        Me.Button1.ButtonText = ResourceStrings.GetString(12400)
        Me.Button1.ButtonOpacity = 192
        Me.Button1.HoverOpacity = 255
        Me.Button1.PressedOpacity = 255
        Me.Button1.TextColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font(ResourceStrings.GetString(12240), 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(73, 10)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = ResourceStrings.GetString(4130)
        Me.Button1.Size = New System.Drawing.Size(91, 33)
        Me.Button1.TabIndex = 6
        '
        'LoginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 242)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.GetString(12366)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceStrings.GetString(12366)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MyTextBox2 As HintTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As HintTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As HintTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As DraggableImageControl
    Friend WithEvents Button2 As CrystalButton
    Friend WithEvents Button1 As CrystalButton


End Class
End Namespace
