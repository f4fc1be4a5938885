Namespace App.StartPage
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.Divider1 = New System.Windows.Forms.Splitter()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
            Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
            Me.ContentPanel2 = New PanelControls.PanelControl()
            Me.ContentPanel4 = New PanelControls.PanelControl()
            Me.LayoutGrid = New System.Windows.Forms.TableLayoutPanel()
            Me.Divider2 = New System.Windows.Forms.Splitter()
            Me.ContentPanel3 = New PanelControls.PanelControl()
            Me.ContentPanel1 = New PanelControls.PanelControl()
            Me.ContentPanel6 = New PanelControls.PanelControl()
            Me.ContentPanel9 = New PanelControls.PanelControl()
            Me.CaptionLabel3 = New System.Windows.Forms.Label()
            Me.Divider5 = New System.Windows.Forms.Splitter()
            Me.ContentPanel8 = New PanelControls.PanelControl()
            Me.Divider4 = New System.Windows.Forms.Splitter()
            Me.ContentPanel7 = New PanelControls.PanelControl()
            Me.CaptionLabel10 = New System.Windows.Forms.Label()
            Me.CaptionLabel9 = New System.Windows.Forms.Label()
            Me.CaptionLabel8 = New System.Windows.Forms.Label()
            Me.CaptionLabel7 = New System.Windows.Forms.Label()
            Me.CaptionLabel6 = New System.Windows.Forms.Label()
            Me.CaptionLabel5 = New System.Windows.Forms.Label()
            Me.CaptionLabel4 = New System.Windows.Forms.Label()
            Me.CaptionLabel2 = New System.Windows.Forms.Label()
            Me.CaptionLabel1 = New System.Windows.Forms.Label()
            Me.Divider3 = New System.Windows.Forms.Splitter()
            Me.ContentPanel5 = New PanelControls.PanelControl()
            Me.CaptionLabel13 = New System.Windows.Forms.Label()
            Me.ContentPanel11 = New PanelControls.PanelControl()
            Me.CaptionLabel12 = New System.Windows.Forms.Label()
            Me.CaptionLabel11 = New System.Windows.Forms.Label()
            Me.FooterPanel = New System.Windows.Forms.Panel()
            Me.ImageButton8 = New App.Widgets.ImageCard()
            Me.ImageButton7 = New App.Widgets.ImageCard()
            Me.ImageButton5 = New App.Widgets.ImageCard()
            Me.ImageButton4 = New App.Widgets.ImageCard()
            Me.ImageButton3 = New App.Widgets.ImageCard()
            Me.ImageButton2 = New App.Widgets.ImageCard()
            Me.ContentPanel10 = New PanelControls.PanelControl()
            Me.ImageButton1 = New App.Widgets.ImageCard()
            Me.ImageButton6 = New App.Widgets.ImageCard()
            Me.ContentPanel12 = New PanelControls.PanelControl()
            Me.ContentPanel2.SuspendLayout()
            Me.ContentPanel4.SuspendLayout()
            Me.LayoutGrid.SuspendLayout()
            Me.ContentPanel3.SuspendLayout()
            Me.ContentPanel1.SuspendLayout()
            Me.ContentPanel6.SuspendLayout()
            Me.ContentPanel9.SuspendLayout()
            Me.ContentPanel8.SuspendLayout()
            Me.ContentPanel7.SuspendLayout()
            Me.ContentPanel5.SuspendLayout()
            Me.ContentPanel11.SuspendLayout()
            Me.SuspendLayout()
            'Divider1
            Me.Divider1.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.Divider1.Dock = System.Windows.Forms.DockStyle.Right
            Me.Divider1.Enabled = False
            Me.Divider1.Location = New System.Drawing.Point(574, 0)
            Me.Divider1.Name = GetCatalogItem(20254)
            Me.Divider1.Size = New System.Drawing.Size(1, 503)
            Me.Divider1.TabIndex = 2
            Me.Divider1.TabStop = False
            'ContentPanel2
            Me.ContentPanel2.Controls.Add(Me.ContentPanel4)
            Me.ContentPanel2.Controls.Add(Me.Divider2)
            Me.ContentPanel2.Controls.Add(Me.ContentPanel3)
            Me.ContentPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ContentPanel2.Location = New System.Drawing.Point(0, 0)
            Me.ContentPanel2.Name = GetCatalogItem(4110)
            Me.ContentPanel2.Size = New System.Drawing.Size(574, 503)
            Me.ContentPanel2.TabIndex = 3
            'ContentPanel4
            Me.ContentPanel4.BackColor = System.Drawing.Color.White
            Me.ContentPanel4.Controls.Add(Me.LayoutGrid)
            Me.ContentPanel4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ContentPanel4.Location = New System.Drawing.Point(0, 0)
            Me.ContentPanel4.Name = GetCatalogItem(4228)
            Me.ContentPanel4.Size = New System.Drawing.Size(574, 422)
            Me.ContentPanel4.TabIndex = 2
            'LayoutGrid
            Me.LayoutGrid.ColumnCount = 3
            Me.LayoutGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.LayoutGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
            Me.LayoutGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.LayoutGrid.Controls.Add(Me.ContentPanel11, 1, 1)
            Me.LayoutGrid.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutGrid.Location = New System.Drawing.Point(0, 0)
            Me.LayoutGrid.Name = GetCatalogItem(22946)
            Me.LayoutGrid.RowCount = 3
            Me.LayoutGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.LayoutGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
            Me.LayoutGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.LayoutGrid.Size = New System.Drawing.Size(574, 422)
            Me.LayoutGrid.TabIndex = 0
            'Divider2
            Me.Divider2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.Divider2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Divider2.Enabled = False
            Me.Divider2.Location = New System.Drawing.Point(0, 422)
            Me.Divider2.Name = GetCatalogItem(20276)
            Me.Divider2.Size = New System.Drawing.Size(574, 1)
            Me.Divider2.TabIndex = 1
            Me.Divider2.TabStop = False
            'ContentPanel3
            Me.ContentPanel3.Controls.Add(Me.FooterPanel)
            Me.ContentPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ContentPanel3.Location = New System.Drawing.Point(0, 423)
            Me.ContentPanel3.Name = GetCatalogItem(4156)
            Me.ContentPanel3.Size = New System.Drawing.Size(574, 80)
            Me.ContentPanel3.TabIndex = 0
            'ContentPanel1
            Me.ContentPanel1.Controls.Add(Me.ContentPanel6)
            Me.ContentPanel1.Controls.Add(Me.Divider3)
            Me.ContentPanel1.Controls.Add(Me.ContentPanel5)
            Me.ContentPanel1.Dock = System.Windows.Forms.DockStyle.Right
            Me.ContentPanel1.Location = New System.Drawing.Point(575, 0)
            Me.ContentPanel1.Name = GetCatalogItem(4030)
            Me.ContentPanel1.Size = New System.Drawing.Size(214, 503)
            Me.ContentPanel1.TabIndex = 0
            'ContentPanel6
            Me.ContentPanel6.Controls.Add(Me.ContentPanel9)
            Me.ContentPanel6.Controls.Add(Me.Divider5)
            Me.ContentPanel6.Controls.Add(Me.ContentPanel8)
            Me.ContentPanel6.Controls.Add(Me.Divider4)
            Me.ContentPanel6.Controls.Add(Me.ContentPanel7)
            Me.ContentPanel6.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ContentPanel6.Location = New System.Drawing.Point(0, 0)
            Me.ContentPanel6.Name = GetCatalogItem(22984)
            Me.ContentPanel6.Size = New System.Drawing.Size(214, 474)
            Me.ContentPanel6.TabIndex = 2
            'ContentPanel9
            Me.ContentPanel9.Controls.Add(Me.ImageButton8)
            Me.ContentPanel9.Controls.Add(Me.ImageButton7)
            Me.ContentPanel9.Controls.Add(Me.ImageButton5)
            Me.ContentPanel9.Controls.Add(Me.ImageButton4)
            Me.ContentPanel9.Controls.Add(Me.ImageButton3)
            Me.ContentPanel9.Controls.Add(Me.CaptionLabel3)
            Me.ContentPanel9.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ContentPanel9.Location = New System.Drawing.Point(0, 263)
            Me.ContentPanel9.Name = GetCatalogItem(23004)
            Me.ContentPanel9.Size = New System.Drawing.Size(214, 211)
            Me.ContentPanel9.TabIndex = 4
            'CaptionLabel3
            Me.CaptionLabel3.AutoSize = True
            Me.CaptionLabel3.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel3.ForeColor = System.Drawing.Color.FromArgb(51, 128, 13)
            Me.CaptionLabel3.Location = New System.Drawing.Point(6, 8)
            Me.CaptionLabel3.Name = GetCatalogItem(11198)
            Me.CaptionLabel3.Size = New System.Drawing.Size(37, 19)
            Me.CaptionLabel3.TabIndex = 1
            Me.CaptionLabel3.Text = GetCatalogItem(23024)
            'Divider5
            Me.Divider5.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.Divider5.Dock = System.Windows.Forms.DockStyle.Top
            Me.Divider5.Enabled = False
            Me.Divider5.Location = New System.Drawing.Point(0, 262)
            Me.Divider5.Name = GetCatalogItem(23032)
            Me.Divider5.Size = New System.Drawing.Size(214, 1)
            Me.Divider5.TabIndex = 3
            Me.Divider5.TabStop = False
            'ContentPanel8
            Me.ContentPanel8.Controls.Add(Me.ImageButton2)
            Me.ContentPanel8.Controls.Add(Me.ContentPanel10)
            Me.ContentPanel8.Controls.Add(Me.ImageButton1)
            Me.ContentPanel8.Dock = System.Windows.Forms.DockStyle.Top
            Me.ContentPanel8.Location = New System.Drawing.Point(0, 165)
            Me.ContentPanel8.Name = GetCatalogItem(23054)
            Me.ContentPanel8.Size = New System.Drawing.Size(214, 97)
            Me.ContentPanel8.TabIndex = 2
            'Divider4
            Me.Divider4.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.Divider4.Dock = System.Windows.Forms.DockStyle.Top
            Me.Divider4.Enabled = False
            Me.Divider4.Location = New System.Drawing.Point(0, 164)
            Me.Divider4.Name = GetCatalogItem(23074)
            Me.Divider4.Size = New System.Drawing.Size(214, 1)
            Me.Divider4.TabIndex = 1
            Me.Divider4.TabStop = False
            'ContentPanel7
            Me.ContentPanel7.Controls.Add(Me.ImageButton6)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel10)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel9)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel8)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel7)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel6)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel5)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel4)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel2)
            Me.ContentPanel7.Controls.Add(Me.CaptionLabel1)
            Me.ContentPanel7.Dock = System.Windows.Forms.DockStyle.Top
            Me.ContentPanel7.Location = New System.Drawing.Point(0, 0)
            Me.ContentPanel7.Name = GetCatalogItem(23096)
            Me.ContentPanel7.Size = New System.Drawing.Size(214, 164)
            Me.ContentPanel7.TabIndex = 0
            'CaptionLabel10
            Me.CaptionLabel10.AutoSize = True
            Me.CaptionLabel10.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel10.ForeColor = System.Drawing.Color.Black
            Me.CaptionLabel10.Location = New System.Drawing.Point(87, 131)
            Me.CaptionLabel10.Name = GetCatalogItem(22096)
            Me.CaptionLabel10.Size = New System.Drawing.Size(74, 17)
            Me.CaptionLabel10.TabIndex = 8
            Me.CaptionLabel10.Text = GetCatalogItem(23116)
            'CaptionLabel9
            Me.CaptionLabel9.AutoSize = True
            Me.CaptionLabel9.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel9.ForeColor = System.Drawing.Color.Black
            Me.CaptionLabel9.Location = New System.Drawing.Point(87, 102)
            Me.CaptionLabel9.Name = GetCatalogItem(11906)
            Me.CaptionLabel9.Size = New System.Drawing.Size(74, 17)
            Me.CaptionLabel9.TabIndex = 7
            Me.CaptionLabel9.Text = GetCatalogItem(23116)
            'CaptionLabel8
            Me.CaptionLabel8.AutoSize = True
            Me.CaptionLabel8.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel8.ForeColor = System.Drawing.Color.Black
            Me.CaptionLabel8.Location = New System.Drawing.Point(87, 73)
            Me.CaptionLabel8.Name = GetCatalogItem(11944)
            Me.CaptionLabel8.Size = New System.Drawing.Size(64, 17)
            Me.CaptionLabel8.TabIndex = 6
            Me.CaptionLabel8.Text = GetCatalogItem(23140)
            'CaptionLabel7
            Me.CaptionLabel7.AutoSize = True
            Me.CaptionLabel7.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel7.ForeColor = System.Drawing.Color.Black
            Me.CaptionLabel7.Location = New System.Drawing.Point(87, 44)
            Me.CaptionLabel7.Name = GetCatalogItem(11994)
            Me.CaptionLabel7.Size = New System.Drawing.Size(44, 17)
            Me.CaptionLabel7.TabIndex = 5
            Me.CaptionLabel7.Text = GetCatalogItem(23160)
            'CaptionLabel6
            Me.CaptionLabel6.AutoSize = True
            Me.CaptionLabel6.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel6.ForeColor = System.Drawing.Color.FromArgb(0, 153, 255)
            Me.CaptionLabel6.Location = New System.Drawing.Point(13, 131)
            Me.CaptionLabel6.Name = GetCatalogItem(4058)
            Me.CaptionLabel6.Size = New System.Drawing.Size(68, 17)
            Me.CaptionLabel6.TabIndex = 4
            Me.CaptionLabel6.Text = GetCatalogItem(23170)
            'CaptionLabel5
            Me.CaptionLabel5.AutoSize = True
            Me.CaptionLabel5.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel5.ForeColor = System.Drawing.Color.FromArgb(0, 153, 255)
            Me.CaptionLabel5.Location = New System.Drawing.Point(13, 73)
            Me.CaptionLabel5.Name = GetCatalogItem(11094)
            Me.CaptionLabel5.Size = New System.Drawing.Size(68, 17)
            Me.CaptionLabel5.TabIndex = 3
            Me.CaptionLabel5.Text = GetCatalogItem(23184)
            'CaptionLabel4
            Me.CaptionLabel4.AutoSize = True
            Me.CaptionLabel4.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel4.ForeColor = System.Drawing.Color.FromArgb(0, 153, 255)
            Me.CaptionLabel4.Location = New System.Drawing.Point(13, 102)
            Me.CaptionLabel4.Name = GetCatalogItem(11144)
            Me.CaptionLabel4.Size = New System.Drawing.Size(68, 17)
            Me.CaptionLabel4.TabIndex = 2
            Me.CaptionLabel4.Text = GetCatalogItem(23198)
            'CaptionLabel2
            Me.CaptionLabel2.AutoSize = True
            Me.CaptionLabel2.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel2.ForeColor = System.Drawing.Color.FromArgb(0, 153, 255)
            Me.CaptionLabel2.Location = New System.Drawing.Point(13, 44)
            Me.CaptionLabel2.Name = GetCatalogItem(4200)
            Me.CaptionLabel2.Size = New System.Drawing.Size(68, 17)
            Me.CaptionLabel2.TabIndex = 1
            Me.CaptionLabel2.Text = GetCatalogItem(23212)
            'CaptionLabel1
            Me.CaptionLabel1.AutoSize = True
            Me.CaptionLabel1.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel1.ForeColor = System.Drawing.Color.FromArgb(51, 128, 13)
            Me.CaptionLabel1.Location = New System.Drawing.Point(6, 8)
            Me.CaptionLabel1.Name = GetCatalogItem(4276)
            Me.CaptionLabel1.Size = New System.Drawing.Size(65, 19)
            Me.CaptionLabel1.TabIndex = 0
            Me.CaptionLabel1.Text = GetCatalogItem(23226)
            'Divider3
            Me.Divider3.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.Divider3.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Divider3.Enabled = False
            Me.Divider3.Location = New System.Drawing.Point(0, 474)
            Me.Divider3.Name = GetCatalogItem(23238)
            Me.Divider3.Size = New System.Drawing.Size(214, 1)
            Me.Divider3.TabIndex = 1
            Me.Divider3.TabStop = False
            'ContentPanel5
            Me.ContentPanel5.Controls.Add(Me.CaptionLabel13)
            Me.ContentPanel5.Controls.Add(Me.ContentPanel12)
            Me.ContentPanel5.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ContentPanel5.Location = New System.Drawing.Point(0, 475)
            Me.ContentPanel5.Name = GetCatalogItem(10522)
            Me.ContentPanel5.Size = New System.Drawing.Size(214, 28)
            Me.ContentPanel5.TabIndex = 0
            'CaptionLabel13
            Me.CaptionLabel13.AutoSize = True
            Me.CaptionLabel13.Location = New System.Drawing.Point(43, 8)
            Me.CaptionLabel13.Name = GetCatalogItem(21736)
            Me.CaptionLabel13.Size = New System.Drawing.Size(107, 12)
            Me.CaptionLabel13.TabIndex = 1
            Me.CaptionLabel13.Text = GetCatalogItem(23260)
            'ContentPanel11
            Me.ContentPanel11.BackgroundImage = GetContentPanel11Image()
            Me.ContentPanel11.Controls.Add(Me.CaptionLabel12)
            Me.ContentPanel11.Controls.Add(Me.CaptionLabel11)
            Me.ContentPanel11.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ContentPanel11.Location = New System.Drawing.Point(150, 74)
            Me.ContentPanel11.Name = GetCatalogItem(23284)
            Me.ContentPanel11.Size = New System.Drawing.Size(274, 274)
            Me.ContentPanel11.TabIndex = 0
            'CaptionLabel12
            Me.CaptionLabel12.BackColor = System.Drawing.Color.Transparent
            Me.CaptionLabel12.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel12.ForeColor = System.Drawing.Color.White
            Me.CaptionLabel12.Location = New System.Drawing.Point(83, 148)
            Me.CaptionLabel12.Name = GetCatalogItem(21992)
            Me.CaptionLabel12.Size = New System.Drawing.Size(117, 28)
            Me.CaptionLabel12.TabIndex = 1
            Me.CaptionLabel12.Text = GetCatalogItem(3798)
            Me.CaptionLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            'CaptionLabel11
            Me.CaptionLabel11.AutoSize = True
            Me.CaptionLabel11.BackColor = System.Drawing.Color.Transparent
            Me.CaptionLabel11.Font = New System.Drawing.Font(DirectCast(GetCatalogItem(20506), String), 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CaptionLabel11.ForeColor = System.Drawing.Color.White
            Me.CaptionLabel11.Location = New System.Drawing.Point(83, 103)
            Me.CaptionLabel11.Name = GetCatalogItem(11802)
            Me.CaptionLabel11.Size = New System.Drawing.Size(117, 28)
            Me.CaptionLabel11.TabIndex = 0
            Me.CaptionLabel11.Text = GetCatalogItem(23306)
            'FooterPanel
            Me.FooterPanel.BackColor = System.Drawing.Color.Transparent
            Me.FooterPanel.BackgroundImage = GetFooterPanelImage()
            Me.FooterPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            Me.FooterPanel.Location = New System.Drawing.Point(12, 10)
            Me.FooterPanel.Name = GetCatalogItem(12200)
            Me.FooterPanel.Size = New System.Drawing.Size(60, 60)
            Me.FooterPanel.TabIndex = 139
            'ImageButton8
            Me.ImageButton8.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton8.BackgroundImage = GetImageButton8Image()
            Me.ImageButton8.PressedImage = GetImageButton8PressedImage()
            Me.ImageButton8.Caption = GetCatalogItem(10736)
            Me.ImageButton8.HoverImage = GetImageButton8HoverImage()
            Me.ImageButton8.Opacity = 255
            Me.ImageButton8.TextColor = System.Drawing.Color.Black
            Me.ImageButton8.NormalImage = GetImageButton8Image()
            Me.ImageButton8.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton8.Location = New System.Drawing.Point(143, 55)
            Me.ImageButton8.Name = GetCatalogItem(10576)
            Me.ImageButton8.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton8.TabIndex = 6
            Me.ImageButton8.LabelHeight = 20
            'ImageButton7
            Me.ImageButton7.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton7.BackgroundImage = GetImageButton7Image()
            Me.ImageButton7.PressedImage = GetImageButton7PressedImage()
            Me.ImageButton7.Caption = GetCatalogItem(10690)
            Me.ImageButton7.HoverImage = GetImageButton7HoverImage()
            Me.ImageButton7.Opacity = 255
            Me.ImageButton7.TextColor = System.Drawing.Color.Black
            Me.ImageButton7.NormalImage = GetImageButton7Image()
            Me.ImageButton7.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton7.Location = New System.Drawing.Point(77, 55)
            Me.ImageButton7.Name = GetCatalogItem(10542)
            Me.ImageButton7.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton7.TabIndex = 5
            Me.ImageButton7.LabelHeight = 20
            'ImageButton5
            Me.ImageButton5.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton5.BackgroundImage = GetImageButton5Image()
            Me.ImageButton5.PressedImage = GetImageButton5PressedImage()
            Me.ImageButton5.Caption = GetCatalogItem(22830)
            Me.ImageButton5.HoverImage = GetImageButton5HoverImage()
            Me.ImageButton5.Opacity = 255
            Me.ImageButton5.TextColor = System.Drawing.Color.Black
            Me.ImageButton5.NormalImage = GetImageButton5Image()
            Me.ImageButton5.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton5.Location = New System.Drawing.Point(77, 132)
            Me.ImageButton5.Name = GetCatalogItem(23320)
            Me.ImageButton5.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton5.TabIndex = 4
            Me.ImageButton5.LabelHeight = 20
            'ImageButton4
            Me.ImageButton4.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton4.BackgroundImage = GetImageButton4Image()
            Me.ImageButton4.PressedImage = GetImageButton4PressedImage()
            Me.ImageButton4.Caption = GetCatalogItem(10644)
            Me.ImageButton4.HoverImage = GetImageButton4HoverImage()
            Me.ImageButton4.Opacity = 255
            Me.ImageButton4.TextColor = System.Drawing.Color.Black
            Me.ImageButton4.NormalImage = GetImageButton4Image()
            Me.ImageButton4.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton4.Location = New System.Drawing.Point(11, 55)
            Me.ImageButton4.Name = GetCatalogItem(23354)
            Me.ImageButton4.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton4.TabIndex = 3
            Me.ImageButton4.LabelHeight = 20
            'ImageButton3
            Me.ImageButton3.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton3.BackgroundImage = GetImageButton3Image()
            Me.ImageButton3.PressedImage = GetImageButton3PressedImage()
            Me.ImageButton3.Caption = GetCatalogItem(20672)
            Me.ImageButton3.HoverImage = GetImageButton3HoverImage()
            Me.ImageButton3.Opacity = 255
            Me.ImageButton3.TextColor = System.Drawing.Color.Black
            Me.ImageButton3.NormalImage = GetImageButton3Image()
            Me.ImageButton3.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton3.Location = New System.Drawing.Point(11, 132)
            Me.ImageButton3.Name = GetCatalogItem(10744)
            Me.ImageButton3.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton3.TabIndex = 2
            Me.ImageButton3.LabelHeight = 20
            'ImageButton2
            Me.ImageButton2.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton2.BackgroundImage = GetImageButton2Image()
            Me.ImageButton2.PressedImage = GetImageButton2PressedImage()
            Me.ImageButton2.Caption = GetCatalogItem(23388)
            Me.ImageButton2.HoverImage = GetImageButton2HoverImage()
            Me.ImageButton2.Opacity = 255
            Me.ImageButton2.TextColor = System.Drawing.Color.FromArgb(51, 128, 13)
            Me.ImageButton2.NormalImage = GetImageButton2Image()
            Me.ImageButton2.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton2.Location = New System.Drawing.Point(125, 19)
            Me.ImageButton2.Name = GetCatalogItem(10656)
            Me.ImageButton2.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton2.TabIndex = 2
            Me.ImageButton2.LabelHeight = 20
            'ContentPanel10
            Me.ContentPanel10.BackgroundImage = GetContentPanel10Image()
            Me.ContentPanel10.Location = New System.Drawing.Point(98, 20)
            Me.ContentPanel10.Name = GetCatalogItem(23400)
            Me.ContentPanel10.Size = New System.Drawing.Size(10, 59)
            Me.ContentPanel10.TabIndex = 1
            'ImageButton1
            Me.ImageButton1.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton1.BackgroundImage = GetImageButton1Image()
            Me.ImageButton1.PressedImage = GetImageButton1PressedImage()
            Me.ImageButton1.Caption = GetCatalogItem(23422)
            Me.ImageButton1.HoverImage = GetImageButton1HoverImage()
            Me.ImageButton1.Opacity = 255
            Me.ImageButton1.TextColor = System.Drawing.Color.FromArgb(51, 128, 13)
            Me.ImageButton1.NormalImage = GetImageButton1Image()
            Me.ImageButton1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton1.Location = New System.Drawing.Point(21, 19)
            Me.ImageButton1.Name = GetCatalogItem(10702)
            Me.ImageButton1.Size = New System.Drawing.Size(60, 60)
            Me.ImageButton1.TabIndex = 0
            Me.ImageButton1.LabelHeight = 20
            'ImageButton6
            Me.ImageButton6.BackColor = System.Drawing.Color.Transparent
            Me.ImageButton6.BackgroundImage = GetImageButton6Image()
            Me.ImageButton6.PressedImage = GetImageButton6PressedImage()
            Me.ImageButton6.Caption = ""
            Me.ImageButton6.HoverImage = GetImageButton6HoverImage()
            Me.ImageButton6.Opacity = 255
            Me.ImageButton6.TextColor = System.Drawing.Color.White
            Me.ImageButton6.NormalImage = GetImageButton6Image()
            Me.ImageButton6.Cursor = System.Windows.Forms.Cursors.Hand
            Me.ImageButton6.Enabled = False
            Me.ImageButton6.Location = New System.Drawing.Point(186, 8)
            Me.ImageButton6.Name = GetCatalogItem(23434)
            Me.ImageButton6.Size = New System.Drawing.Size(20, 20)
            Me.ImageButton6.TabIndex = 9
            Me.ImageButton6.LabelHeight = 46
            Me.ToolTip1.SetToolTip(Me.ImageButton6, GetCatalogItem(23468))
            'ContentPanel12
            Me.ContentPanel12.BackColor = System.Drawing.Color.Transparent
            Me.ContentPanel12.BackgroundImage = GetContentPanel12Image()
            Me.ContentPanel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
            Me.ContentPanel12.Dock = System.Windows.Forms.DockStyle.Left
            Me.ContentPanel12.Location = New System.Drawing.Point(0, 0)
            Me.ContentPanel12.Name = GetCatalogItem(23476)
            Me.ContentPanel12.Size = New System.Drawing.Size(43, 28)
            Me.ContentPanel12.TabIndex = 0
            'MainForm
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.ClientSize = New System.Drawing.Size(789, 503)
            Me.Controls.Add(Me.ContentPanel2)
            Me.Controls.Add(Me.Divider1)
            Me.Controls.Add(Me.ContentPanel1)
            Me.KeyPreview = True
            Me.Name = GetCatalogItem(6680)
            Me.Text = GetCatalogItem(6680)
            Me.ContentPanel2.ResumeLayout(False)
            Me.ContentPanel4.ResumeLayout(False)
            Me.LayoutGrid.ResumeLayout(False)
            Me.ContentPanel3.ResumeLayout(False)
            Me.ContentPanel1.ResumeLayout(False)
            Me.ContentPanel6.ResumeLayout(False)
            Me.ContentPanel9.ResumeLayout(False)
            Me.ContentPanel9.PerformLayout()
            Me.ContentPanel8.ResumeLayout(False)
            Me.ContentPanel7.ResumeLayout(False)
            Me.ContentPanel7.PerformLayout()
            Me.ContentPanel5.ResumeLayout(False)
            Me.ContentPanel5.PerformLayout()
            Me.ContentPanel11.ResumeLayout(False)
            Me.ContentPanel11.PerformLayout()
            Me.ResumeLayout(False)
        End Sub

    End Class
End Namespace
