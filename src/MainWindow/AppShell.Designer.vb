Namespace MainWindow
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class AppShell
        Inherits SkinForm.CCWin.SkinMain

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
        '可以使用 Windows 窗体设计器修改它。  
        '不要使用代码编辑器修改它。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim componentResources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppShell))
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
            Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.简体中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.英文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.MyPanel2 = New PanelControls.PanelControl()
            Me.TabControl1 = New MdiTabControl.TabControl()
            Me.MyPanel1 = New PanelControls.PanelControl()
            Me.MyPanel3 = New PanelControls.PanelControl()
            Me.MyPanel5 = New PanelControls.PanelControl()
            Me.PngButtonLable7 = New App.Widgets.ImageCard()
            Me.PngButtonLable8 = New App.Widgets.ImageCard()
            Me.PngButtonLable9 = New App.Widgets.ImageCard()
            Me.MyPanel4 = New PanelControls.PanelControl()
            Me.PngButtonLable2 = New App.Widgets.ImageCard()
            Me.PngButtonLable1 = New App.Widgets.ImageCard()
            Me.PngButtonLable3 = New App.Widgets.ImageCard()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.PngButton3 = New DraggableImage.DraggableImageControl()
            Me.PngButton2 = New DraggableImage.DraggableImageControl()
            Me.PngButton1 = New DraggableImage.DraggableImageControl()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.MyPanel2.SuspendLayout()
            Me.MyPanel1.SuspendLayout()
            Me.MyPanel3.SuspendLayout()
            Me.MyPanel5.SuspendLayout()
            Me.MyPanel4.SuspendLayout()
            Me.SuspendLayout()
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.简体中文ToolStripMenuItem, Me.英文ToolStripMenuItem})
            Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 48)
            '
            '简体中文ToolStripMenuItem
            '
            Me.简体中文ToolStripMenuItem.Name = "简体中文ToolStripMenuItem"
            Me.简体中文ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
            Me.简体中文ToolStripMenuItem.Text = "简体中文"
            '
            '英文ToolStripMenuItem
            '
            Me.英文ToolStripMenuItem.Name = "英文ToolStripMenuItem"
            Me.英文ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
            Me.英文ToolStripMenuItem.Text = "English"
            '
            'MyPanel2
            '
            Me.MyPanel2.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
            Me.MyPanel2.Controls.Add(Me.TabControl1)
            Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MyPanel2.Location = New System.Drawing.Point(0, 100)
            Me.MyPanel2.Name = "MyPanel2"
            Me.MyPanel2.Size = New System.Drawing.Size(1000, 550)
            Me.MyPanel2.TabIndex = 3
            '
            'TabControl1
            '
            Me.TabControl1.BackColor = System.Drawing.Color.Transparent
            Me.TabControl1.BackHighColor = System.Drawing.Color.Transparent
            Me.TabControl1.BackLowColor = System.Drawing.Color.Transparent
            Me.TabControl1.BorderColor = System.Drawing.Color.Transparent
            Me.TabControl1.BorderColorDisabled = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
            Me.TabControl1.CloseButtonVisible = True
            Me.TabControl1.ControlButtonBackHighColor = System.Drawing.SystemColors.GradientInactiveCaption
            Me.TabControl1.ControlButtonBackLowColor = System.Drawing.SystemColors.GradientInactiveCaption
            Me.TabControl1.ControlButtonBorderColor = System.Drawing.SystemColors.HotTrack
            Me.TabControl1.ControlButtonForeColor = System.Drawing.SystemColors.ControlText
            Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TabControl1.ForeColor = System.Drawing.Color.Black
            Me.TabControl1.ForeColorDisabled = System.Drawing.SystemColors.ControlText
            Me.TabControl1.Location = New System.Drawing.Point(0, 0)
            Me.TabControl1.MenuRenderer = Nothing
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
            Me.TabControl1.Size = New System.Drawing.Size(1000, 550)
            Me.TabControl1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
            Me.TabControl1.TabBackHighColor = System.Drawing.Color.White
            Me.TabControl1.TabBackHighColorDisabled = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.TabControl1.TabBackLowColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.TabControl1.TabBackLowColorDisabled = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(112, Byte), Integer))
            Me.TabControl1.TabBorderEnhanced = True
            Me.TabControl1.TabBorderEnhanceWeight = CType(2, MdiTabControl.TabControl.Weight)
            Me.TabControl1.TabCloseButtonBackHighColor = System.Drawing.Color.IndianRed
            Me.TabControl1.TabCloseButtonBackHighColorDisabled = System.Drawing.Color.LightGray
            Me.TabControl1.TabCloseButtonBackHighColorHot = System.Drawing.Color.LightCoral
            Me.TabControl1.TabCloseButtonBackLowColor = System.Drawing.Color.Firebrick
            Me.TabControl1.TabCloseButtonBackLowColorDisabled = System.Drawing.Color.DarkGray
            Me.TabControl1.TabCloseButtonBackLowColorHot = System.Drawing.Color.IndianRed
            Me.TabControl1.TabCloseButtonBorderColor = System.Drawing.Color.DarkRed
            Me.TabControl1.TabCloseButtonBorderColorDisabled = System.Drawing.Color.Gray
            Me.TabControl1.TabCloseButtonBorderColorHot = System.Drawing.Color.Firebrick
            Me.TabControl1.TabCloseButtonForeColor = System.Drawing.Color.White
            Me.TabControl1.TabCloseButtonForeColorDisabled = System.Drawing.Color.White
            Me.TabControl1.TabCloseButtonForeColorHot = System.Drawing.Color.White
            Me.TabControl1.TabCloseButtonImage = Nothing
            Me.TabControl1.TabCloseButtonImageDisabled = Nothing
            Me.TabControl1.TabCloseButtonImageHot = Nothing
            Me.TabControl1.TabCloseButtonSize = New System.Drawing.Size(14, 14)
            Me.TabControl1.TabHeight = 25
            Me.TabControl1.TabIconSize = New System.Drawing.Size(0, 0)
            Me.TabControl1.TabIndex = 0
            Me.TabControl1.TabOffset = -8
            Me.TabControl1.TabPadLeft = 20
            Me.TabControl1.TabTop = 1
            Me.TabControl1.TopSeparator = False
            '
            'MyPanel1
            '
            Me.MyPanel1.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
            Me.MyPanel1.Controls.Add(Me.MyPanel3)
            Me.MyPanel1.Controls.Add(Me.Label1)
            Me.MyPanel1.Controls.Add(Me.PngButton3)
            Me.MyPanel1.Controls.Add(Me.PngButton2)
            Me.MyPanel1.Controls.Add(Me.PngButton1)
            Me.MyPanel1.ContextMenuStrip = Me.ContextMenuStrip1
            Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
            Me.MyPanel1.Name = "MyPanel1"
            Me.MyPanel1.Size = New System.Drawing.Size(1000, 100)
            Me.MyPanel1.TabIndex = 0
            '
            'MyPanel3
            '
            Me.MyPanel3.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel3.Controls.Add(Me.MyPanel5)
            Me.MyPanel3.Controls.Add(Me.MyPanel4)
            Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.MyPanel3.Location = New System.Drawing.Point(0, 30)
            Me.MyPanel3.Name = "MyPanel3"
            Me.MyPanel3.Size = New System.Drawing.Size(1000, 70)
            Me.MyPanel3.TabIndex = 20
            '
            'MyPanel5
            '
            Me.MyPanel5.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel5.Controls.Add(Me.PngButtonLable7)
            Me.MyPanel5.Controls.Add(Me.PngButtonLable8)
            Me.MyPanel5.Controls.Add(Me.PngButtonLable9)
            Me.MyPanel5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MyPanel5.Location = New System.Drawing.Point(263, 0)
            Me.MyPanel5.Name = "MyPanel5"
            Me.MyPanel5.Size = New System.Drawing.Size(737, 70)
            Me.MyPanel5.TabIndex = 1
            '
            'PngButtonLable7
            '
            Me.PngButtonLable7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButtonLable7.BackColor = System.Drawing.Color.Transparent
            Me.PngButtonLable7.BackgroundImage = Global.Resources.ImageResources.GetIcon2784()
            Me.PngButtonLable7.PressedImage = Global.Resources.ImageResources.GetIcon2828()
            Me.PngButtonLable7.Caption = "提交建议"
            Me.PngButtonLable7.HoverImage = Global.Resources.ImageResources.GetIcon2806()
            Me.PngButtonLable7.Opacity = 255
            Me.PngButtonLable7.TextColor = System.Drawing.Color.White
            Me.PngButtonLable7.NormalImage = Global.Resources.ImageResources.GetIcon2784()
            Me.PngButtonLable7.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButtonLable7.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.PngButtonLable7.Location = New System.Drawing.Point(527, 5)
            Me.PngButtonLable7.Name = "PngButtonLable7"
            Me.PngButtonLable7.Size = New System.Drawing.Size(60, 60)
            Me.PngButtonLable7.TabIndex = 11
            Me.PngButtonLable7.LabelHeight = 20
            '
            'PngButtonLable8
            '
            Me.PngButtonLable8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButtonLable8.BackColor = System.Drawing.Color.Transparent
            Me.PngButtonLable8.BackgroundImage = Global.Resources.ImageResources.GetIcon3054()
            Me.PngButtonLable8.PressedImage = Global.Resources.ImageResources.GetIcon3094()
            Me.PngButtonLable8.Caption = "关于我们"
            Me.PngButtonLable8.HoverImage = Global.Resources.ImageResources.GetIcon3074()
            Me.PngButtonLable8.Opacity = 255
            Me.PngButtonLable8.TextColor = System.Drawing.Color.White
            Me.PngButtonLable8.NormalImage = Global.Resources.ImageResources.GetIcon3054()
            Me.PngButtonLable8.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButtonLable8.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.PngButtonLable8.Location = New System.Drawing.Point(666, 5)
            Me.PngButtonLable8.Name = "PngButtonLable8"
            Me.PngButtonLable8.Size = New System.Drawing.Size(60, 60)
            Me.PngButtonLable8.TabIndex = 13
            Me.PngButtonLable8.LabelHeight = 20
            '
            'PngButtonLable9
            '
            Me.PngButtonLable9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButtonLable9.BackColor = System.Drawing.Color.Transparent
            Me.PngButtonLable9.BackgroundImage = Global.Resources.ImageResources.GetIcon2724()
            Me.PngButtonLable9.PressedImage = Global.Resources.ImageResources.GetIcon2764()
            Me.PngButtonLable9.Caption = "最小化"
            Me.PngButtonLable9.HoverImage = Global.Resources.ImageResources.GetIcon2744()
            Me.PngButtonLable9.Opacity = 255
            Me.PngButtonLable9.TextColor = System.Drawing.Color.White
            Me.PngButtonLable9.NormalImage = Global.Resources.ImageResources.GetIcon2724()
            Me.PngButtonLable9.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButtonLable9.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.PngButtonLable9.Location = New System.Drawing.Point(598, 5)
            Me.PngButtonLable9.Name = "PngButtonLable9"
            Me.PngButtonLable9.Size = New System.Drawing.Size(60, 60)
            Me.PngButtonLable9.TabIndex = 15
            Me.PngButtonLable9.LabelHeight = 20
            '
            'MyPanel4
            '
            Me.MyPanel4.BackColor = System.Drawing.Color.Transparent
            Me.MyPanel4.Controls.Add(Me.PngButtonLable2)
            Me.MyPanel4.Controls.Add(Me.PngButtonLable1)
            Me.MyPanel4.Controls.Add(Me.PngButtonLable3)
            Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Left
            Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
            Me.MyPanel4.Name = "MyPanel4"
            Me.MyPanel4.Size = New System.Drawing.Size(263, 70)
            Me.MyPanel4.TabIndex = 0
            '
            'PngButtonLable2
            '
            Me.PngButtonLable2.BackColor = System.Drawing.Color.Transparent
            Me.PngButtonLable2.BackgroundImage = Global.Resources.ImageResources.GetIcon1394()
            Me.PngButtonLable2.PressedImage = Global.Resources.ImageResources.GetIcon1442()
            Me.PngButtonLable2.Caption = "档案录入"
            Me.PngButtonLable2.HoverImage = Global.Resources.ImageResources.GetIcon1418()
            Me.PngButtonLable2.Opacity = 255
            Me.PngButtonLable2.TextColor = System.Drawing.Color.White
            Me.PngButtonLable2.NormalImage = Global.Resources.ImageResources.GetIcon1394()
            Me.PngButtonLable2.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButtonLable2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.PngButtonLable2.Location = New System.Drawing.Point(97, 5)
            Me.PngButtonLable2.Name = "PngButtonLable2"
            Me.PngButtonLable2.Size = New System.Drawing.Size(60, 60)
            Me.PngButtonLable2.TabIndex = 1
            Me.PngButtonLable2.LabelHeight = 20
            '
            'PngButtonLable1
            '
            Me.PngButtonLable1.BackColor = System.Drawing.Color.Transparent
            Me.PngButtonLable1.BackgroundImage = Global.Resources.ImageResources.GetIcon1394()
            Me.PngButtonLable1.PressedImage = Global.Resources.ImageResources.GetIcon1442()
            Me.PngButtonLable1.Caption = "退出系统"
            Me.PngButtonLable1.HoverImage = Global.Resources.ImageResources.GetIcon1418()
            Me.PngButtonLable1.Opacity = 255
            Me.PngButtonLable1.TextColor = System.Drawing.Color.White
            Me.PngButtonLable1.NormalImage = Global.Resources.ImageResources.GetIcon1394()
            Me.PngButtonLable1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButtonLable1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.PngButtonLable1.ForeColor = System.Drawing.Color.White
            Me.PngButtonLable1.Location = New System.Drawing.Point(15, 5)
            Me.PngButtonLable1.Name = "PngButtonLable1"
            Me.PngButtonLable1.Size = New System.Drawing.Size(60, 60)
            Me.PngButtonLable1.TabIndex = 0
            Me.PngButtonLable1.LabelHeight = 20
            '
            'PngButtonLable3
            '
            Me.PngButtonLable3.BackColor = System.Drawing.Color.Transparent
            Me.PngButtonLable3.BackgroundImage = Global.Resources.ImageResources.GetIcon1316()
            Me.PngButtonLable3.PressedImage = Global.Resources.ImageResources.GetIcon1368()
            Me.PngButtonLable3.Caption = "其他设置"
            Me.PngButtonLable3.HoverImage = Global.Resources.ImageResources.GetIcon1342()
            Me.PngButtonLable3.Opacity = 255
            Me.PngButtonLable3.TextColor = System.Drawing.Color.White
            Me.PngButtonLable3.NormalImage = Global.Resources.ImageResources.GetIcon1316()
            Me.PngButtonLable3.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButtonLable3.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.PngButtonLable3.Location = New System.Drawing.Point(179, 5)
            Me.PngButtonLable3.Name = "PngButtonLable3"
            Me.PngButtonLable3.Size = New System.Drawing.Size(60, 60)
            Me.PngButtonLable3.TabIndex = 2
            Me.PngButtonLable3.LabelHeight = 20
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.ForeColor = System.Drawing.Color.White
            Me.Label1.Location = New System.Drawing.Point(5, 7)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(65, 12)
            Me.Label1.TabIndex = 19
            Me.Label1.Text = "淘货挖掘机"
            '
            'PngButton3
            '
            Me.PngButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton3.BackColor = System.Drawing.Color.Transparent
            Me.PngButton3.BackgroundImage = Global.Resources.ImageResources.GetIcon1526()
            Me.PngButton3.PressedImage = Global.Resources.ImageResources.GetIcon1550()
            Me.PngButton3.Caption = ""
            Me.PngButton3.HoverImage = Global.Resources.ImageResources.GetIcon1538()
            Me.PngButton3.Opacity = 255
            Me.PngButton3.TintColor = System.Drawing.Color.White
            Me.PngButton3.NormalImage = Global.Resources.ImageResources.GetIcon1526()
            Me.PngButton3.Location = New System.Drawing.Point(954, 0)
            Me.PngButton3.Name = "PngButton3"
            Me.PngButton3.Size = New System.Drawing.Size(45, 30)
            Me.PngButton3.TabIndex = 18
            '
            'PngButton2
            '
            Me.PngButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton2.BackColor = System.Drawing.Color.Transparent
            Me.PngButton2.BackgroundImage = Global.Resources.ImageResources.GetIcon2076()
            Me.PngButton2.PressedImage = Global.Resources.ImageResources.GetIcon2104()
            Me.PngButton2.Caption = ""
            Me.PngButton2.HoverImage = Global.Resources.ImageResources.GetIcon2090()
            Me.PngButton2.Opacity = 255
            Me.PngButton2.TintColor = System.Drawing.Color.White
            Me.PngButton2.NormalImage = Global.Resources.ImageResources.GetIcon2076()
            Me.PngButton2.Location = New System.Drawing.Point(906, 0)
            Me.PngButton2.Name = "PngButton2"
            Me.PngButton2.Size = New System.Drawing.Size(45, 30)
            Me.PngButton2.TabIndex = 17
            '
            'PngButton1
            '
            Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton1.BackColor = System.Drawing.Color.Transparent
            Me.PngButton1.BackgroundImage = Global.Resources.ImageResources.GetIcon2118()
            Me.PngButton1.PressedImage = Global.Resources.ImageResources.GetIcon2146()
            Me.PngButton1.Caption = ""
            Me.PngButton1.HoverImage = Global.Resources.ImageResources.GetIcon2132()
            Me.PngButton1.Opacity = 255
            Me.PngButton1.TintColor = System.Drawing.Color.White
            Me.PngButton1.NormalImage = Global.Resources.ImageResources.GetIcon2118()
            Me.PngButton1.Location = New System.Drawing.Point(858, 0)
            Me.PngButton1.Name = "PngButton1"
            Me.PngButton1.Size = New System.Drawing.Size(45, 30)
            Me.PngButton1.TabIndex = 16
            '
            '主界面_
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
            Me.BackgroundImage = Global.Resources.ImageResources.Background2
            Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
            Me.ClientSize = New System.Drawing.Size(1000, 650)
            Me.Controls.Add(Me.MyPanel2)
            Me.Controls.Add(Me.MyPanel1)
            Me.Icon = CType(componentResources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.KeyPreview = True
            Me.Name = "主界面_"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "淘货挖掘机"
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.MyPanel2.ResumeLayout(False)
            Me.MyPanel1.ResumeLayout(False)
            Me.MyPanel1.PerformLayout()
            Me.MyPanel3.ResumeLayout(False)
            Me.MyPanel5.ResumeLayout(False)
            Me.MyPanel4.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents MyPanel1 As PanelControls.PanelControl
        Friend WithEvents MyPanel2 As PanelControls.PanelControl
        Friend WithEvents TabControl1 As MdiTabControl.TabControl
        Friend WithEvents PngButtonLable3 As App.Widgets.ImageCard
        Friend WithEvents PngButtonLable2 As App.Widgets.ImageCard
        Friend WithEvents PngButtonLable1 As App.Widgets.ImageCard
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents PngButtonLable7 As App.Widgets.ImageCard
        Friend WithEvents PngButtonLable9 As App.Widgets.ImageCard
        Friend WithEvents PngButtonLable8 As App.Widgets.ImageCard
        Friend WithEvents Timer3 As System.Windows.Forms.Timer
        Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents 简体中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents 英文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PngButton1 As DraggableImage.DraggableImageControl
        Friend WithEvents PngButton3 As DraggableImage.DraggableImageControl
        Friend WithEvents PngButton2 As DraggableImage.DraggableImageControl
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents MyPanel3 As PanelControls.PanelControl
        Friend WithEvents MyPanel5 As PanelControls.PanelControl
        Friend WithEvents MyPanel4 As PanelControls.PanelControl

    End Class
End Namespace
