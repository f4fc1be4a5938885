Imports ResourceTable

Namespace App
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class MainForm
        Inherits SkinForm.CCWin.SkinMain

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing = True Then
                    If components IsNot Nothing Then
                        components.Dispose()
                    End If
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Me.Panel3 = New System.Windows.Forms.Panel()
            Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Panel4 = New System.Windows.Forms.Panel()
            Me.Panel2 = New System.Windows.Forms.Panel()
            Me.Button1 = New Buttons.CrystalButton()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.PngButton1 = New DraggableImage.DraggableImageControl()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Panel3.SuspendLayout()
            Me.Panel2.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'Panel3
            '
            Me.Panel3.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.Panel3.Controls.Add(Me.LinkLabel2)
            Me.Panel3.Controls.Add(Me.Label11)
            Me.Panel3.Controls.Add(Me.Label9)
            Me.Panel3.Controls.Add(Me.Label8)
            Me.Panel3.Controls.Add(Me.Label7)
            Me.Panel3.Controls.Add(Me.Label4)
            Me.Panel3.Controls.Add(Me.Panel4)
            Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel3.Location = New System.Drawing.Point(0, 50)
            Me.Panel3.Name = CStr(ResourceStrings.jsj(11746))
            Me.Panel3.Size = New System.Drawing.Size(480, 221)
            Me.Panel3.TabIndex = 4
            '
            'LinkLabel2
            '
            Me.LinkLabel2.AutoSize = True
            Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
            Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.LinkLabel2.Location = New System.Drawing.Point(388, 144)
            Me.LinkLabel2.Name = CStr(ResourceStrings.jsj(11762))
            Me.LinkLabel2.Size = New System.Drawing.Size(77, 12)
            Me.LinkLabel2.TabIndex = 2
            Me.LinkLabel2.TabStop = True
            Me.LinkLabel2.Text = CStr(ResourceStrings.jsj(11786))
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.BackColor = System.Drawing.Color.Transparent
            Me.Label11.Location = New System.Drawing.Point(165, 116)
            Me.Label11.Name = CStr(ResourceStrings.jsj(11802))
            Me.Label11.Size = New System.Drawing.Size(275, 12)
            Me.Label11.TabIndex = 142
            Me.Label11.Text = CStr(ResourceStrings.jsj(11820))
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.BackColor = System.Drawing.Color.Transparent
            Me.Label9.Location = New System.Drawing.Point(166, 86)
            Me.Label9.Name = CStr(ResourceStrings.jsj(11906))
            Me.Label9.Size = New System.Drawing.Size(107, 12)
            Me.Label9.TabIndex = 141
            Me.Label9.Text = CStr(ResourceStrings.jsj(11922))
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.BackColor = System.Drawing.Color.Transparent
            Me.Label8.Location = New System.Drawing.Point(166, 55)
            Me.Label8.Name = CStr(ResourceStrings.jsj(11944))
            Me.Label8.Size = New System.Drawing.Size(113, 12)
            Me.Label8.TabIndex = 140
            Me.Label8.Text = CStr(ResourceStrings.jsj(11960))
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.BackColor = System.Drawing.Color.Transparent
            Me.Label7.Location = New System.Drawing.Point(166, 28)
            Me.Label7.Name = CStr(ResourceStrings.jsj(11994))
            Me.Label7.Size = New System.Drawing.Size(131, 12)
            Me.Label7.TabIndex = 139
            Me.Label7.Text = CStr(ResourceStrings.jsj(12010))
            '
            'Label4
            '
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.Location = New System.Drawing.Point(12, 176)
            Me.Label4.Name = CStr(ResourceStrings.jsj(11144))
            Me.Label4.Size = New System.Drawing.Size(454, 40)
            Me.Label4.TabIndex = 145
            Me.Label4.Text = CStr(ResourceStrings.jsj(12036))
            '
            'Panel4
            '
            Me.Panel4.BackColor = System.Drawing.Color.Transparent
            Me.Panel4.BackgroundImage = Global.Resources.ImageResources.淘货挖掘机
            Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.Panel4.Location = New System.Drawing.Point(12, 12)
            Me.Panel4.Name = CStr(ResourceStrings.jsj(12200))
            Me.Panel4.Size = New System.Drawing.Size(143, 140)
            Me.Panel4.TabIndex = 138
            '
            'Panel2
            '
            Me.Panel2.BackColor = System.Drawing.Color.FromArgb(242, 242, 242)
            Me.Panel2.Controls.Add(Me.Button1)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel2.Location = New System.Drawing.Point(0, 271)
            Me.Panel2.Name = CStr(ResourceStrings.jsj(12216))
            Me.Panel2.Size = New System.Drawing.Size(480, 43)
            Me.Panel2.TabIndex = 2
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.Color.Transparent
            Me.Button1.ButtonColor = System.Drawing.Color.FromArgb(34, 147, 26)
            Me.Button1.ButtonText = CStr(ResourceStrings.jsj(12232))
            Me.Button1.ButtonOpacity = 192
            Me.Button1.HoverOpacity = 255
            Me.Button1.PressedOpacity = 255
            Me.Button1.TextColor = System.Drawing.Color.White
            Me.Button1.Font = New System.Drawing.Font(CStr(ResourceStrings.jsj(12240)), 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Button1.Location = New System.Drawing.Point(394, 4)
            Me.Button1.Margin = New System.Windows.Forms.Padding(4)
            Me.Button1.Name = CStr(ResourceStrings.jsj(4130))
            Me.Button1.Size = New System.Drawing.Size(81, 33)
            Me.Button1.TabIndex = 4
            '
            'Panel1
            '
            Me.Panel1.BackColor = System.Drawing.Color.FromArgb(0, 120, 215)
            Me.Panel1.BackgroundImage = Global.Resources.ImageResources.Background2
            Me.Panel1.Controls.Add(Me.PngButton1)
            Me.Panel1.Controls.Add(Me.Label6)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 0)
            Me.Panel1.Name = CStr(ResourceStrings.jsj(11274))
            Me.Panel1.Size = New System.Drawing.Size(480, 50)
            Me.Panel1.TabIndex = 0
            '
            'PngButton1
            '
            Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton1.BackColor = System.Drawing.Color.Transparent
            Me.PngButton1.BackgroundImage = Global.Resources.ImageResources.GetIcon1526()
            Me.PngButton1.PressedImage = Global.Resources.ImageResources.GetIcon1550()
            Me.PngButton1.Caption = ""
            Me.PngButton1.HoverImage = Global.Resources.ImageResources.GetIcon1538()
            Me.PngButton1.Opacity = 255
            Me.PngButton1.TintColor = System.Drawing.Color.White
            Me.PngButton1.NormalImage = Global.Resources.ImageResources.GetIcon1526()
            Me.PngButton1.Location = New System.Drawing.Point(435, 0)
            Me.PngButton1.Name = CStr(ResourceStrings.jsj(4086))
            Me.PngButton1.Size = New System.Drawing.Size(45, 30)
            Me.PngButton1.TabIndex = 8
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.BackColor = System.Drawing.Color.Transparent
            Me.Label6.Font = New System.Drawing.Font(CStr(ResourceStrings.jsj(4050)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label6.ForeColor = System.Drawing.Color.White
            Me.Label6.Location = New System.Drawing.Point(7, 8)
            Me.Label6.Name = CStr(ResourceStrings.jsj(4058))
            Me.Label6.Size = New System.Drawing.Size(42, 16)
            Me.Label6.TabIndex = 7
            Me.Label6.Text = CStr(ResourceStrings.jsj(6556))
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.ClientSize = New System.Drawing.Size(480, 314)
            Me.Controls.Add(Me.Panel3)
            Me.Controls.Add(Me.Panel2)
            Me.Controls.Add(Me.Panel1)
            Me.Icon = CType(resources.GetObject(CStr(ResourceStrings.jsj(4312))), System.Drawing.Icon)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = CStr(ResourceStrings.jsj(6556))
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = CStr(ResourceStrings.jsj(6556))
            Me.Panel3.ResumeLayout(False)
            Me.Panel3.PerformLayout()
            Me.Panel2.ResumeLayout(False)
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents Panel3 As System.Windows.Forms.Panel
        Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Panel4 As System.Windows.Forms.Panel
        Friend WithEvents PngButton1 As DraggableImage.DraggableImageControl
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Button1 As Buttons.CrystalButton
    End Class
End Namespace
