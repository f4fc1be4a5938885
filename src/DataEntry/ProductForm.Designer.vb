Namespace DataEntry
    Partial Friend Class ProductForm
        Inherits System.Windows.Forms.Form

        '注意: 以下过程是 Windows 窗体设计器所必需的
        '可以使用 Windows 窗体设计器修改它。  
        '不要使用代码编辑器修改它。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductForm))
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.ProductContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.OpenProductUrlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.AddFavoriteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ShareProductMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
            Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
            Me.DetailsSplitter = New System.Windows.Forms.Splitter()
            Me.ListSplitter = New System.Windows.Forms.Splitter()
            Me.RefreshWorker = New System.ComponentModel.BackgroundWorker()
            Me.FilterPanel = New PanelControls.PanelControl()
            Me.LoadProgress = New ProgressControls.ProgressControl()
            Me.ProductGrid = New System.Windows.Forms.DataGridView()
            Me.SearchPanel = New PanelControls.PanelControl()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.MyPanel1 = New PanelControls.PanelControl()
            Me.CheckBox4 = New System.Windows.Forms.CheckBox()
            Me.GroupBox4 = New System.Windows.Forms.GroupBox()
            Me.MyTextBox13 = New HintTextBoxControls.HintTextBox()
            Me.MyTextBox9 = New HintTextBoxControls.HintTextBox()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.CrystalButton2 = New Buttons.CrystalButton()
            Me.CheckBox3 = New System.Windows.Forms.CheckBox()
            Me.CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.MyTextBox11 = New HintTextBoxControls.HintTextBox()
            Me.MyTextBox7 = New HintTextBoxControls.HintTextBox()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.MyTextBox12 = New HintTextBoxControls.HintTextBox()
            Me.MyTextBox8 = New HintTextBoxControls.HintTextBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.MyTextBox10 = New HintTextBoxControls.HintTextBox()
            Me.MyTextBox1 = New HintTextBoxControls.HintTextBox()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.MyTextBox6 = New HintTextBoxControls.HintTextBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.MyTextBox5 = New HintTextBoxControls.HintTextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.MyTextBox4 = New HintTextBoxControls.HintTextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.MyTextBox3 = New HintTextBoxControls.HintTextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.MyTextBox2 = New HintTextBoxControls.HintTextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.CrystalButton1 = New Buttons.CrystalButton()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.SyncWorker = New System.ComponentModel.BackgroundWorker()
            Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
            Me.ProductContextMenu.SuspendLayout()
            Me.FilterPanel.SuspendLayout()
            CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SearchPanel.SuspendLayout()
            Me.MyPanel1.SuspendLayout()
            Me.GroupBox4.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ProductContextMenu
            '
            Me.ProductContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenProductUrlMenuItem, Me.AddFavoriteMenuItem, Me.ShareProductMenuItem})
            Me.ProductContextMenu.Name = GetResourceString(10370)
            Me.ProductContextMenu.Size = New System.Drawing.Size(149, 70)
            '
            'OpenProductUrlMenuItem
            '
            Me.OpenProductUrlMenuItem.Name = GetResourceString(20130)
            Me.OpenProductUrlMenuItem.Size = New System.Drawing.Size(148, 22)
            Me.OpenProductUrlMenuItem.Text = GetResourceString(20180)
            '
            'AddFavoriteMenuItem
            '
            Me.AddFavoriteMenuItem.Name = GetResourceString(20196)
            Me.AddFavoriteMenuItem.Size = New System.Drawing.Size(148, 22)
            Me.AddFavoriteMenuItem.Text = GetResourceString(20242)
            '
            'ShareProductMenuItem
            '
            Me.ShareProductMenuItem.Name = GetResourceString(21584)
            Me.ShareProductMenuItem.Size = New System.Drawing.Size(148, 22)
            Me.ShareProductMenuItem.Text = GetResourceString(21630)
            '
            'DetailsSplitter
            '
            Me.DetailsSplitter.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.DetailsSplitter.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.DetailsSplitter.Location = New System.Drawing.Point(0, 521)
            Me.DetailsSplitter.Name = GetResourceString(20276)
            Me.DetailsSplitter.Size = New System.Drawing.Size(983, 1)
            Me.DetailsSplitter.TabIndex = 8
            Me.DetailsSplitter.TabStop = False
            '
            'ListSplitter
            '
            Me.ListSplitter.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            Me.ListSplitter.Dock = System.Windows.Forms.DockStyle.Top
            Me.ListSplitter.Enabled = False
            Me.ListSplitter.Location = New System.Drawing.Point(0, 167)
            Me.ListSplitter.Name = GetResourceString(20254)
            Me.ListSplitter.Size = New System.Drawing.Size(983, 1)
            Me.ListSplitter.TabIndex = 6
            Me.ListSplitter.TabStop = False
            '
            'FilterPanel
            '
            Me.FilterPanel.Controls.Add(Me.LoadProgress)
            Me.FilterPanel.Controls.Add(Me.ProductGrid)
            Me.FilterPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.FilterPanel.Location = New System.Drawing.Point(0, 168)
            Me.FilterPanel.Name = GetResourceString(4156)
            Me.FilterPanel.Size = New System.Drawing.Size(983, 353)
            Me.FilterPanel.TabIndex = 9
            '
            'LoadProgress
            '
            Me.LoadProgress.BackgroundImage = CType(resources.GetObject(GetResourceString(20298)), System.Drawing.Image)
            Me.LoadProgress.Location = New System.Drawing.Point(314, 86)
            Me.LoadProgress.Name = GetResourceString(20356)
            Me.LoadProgress.ProgressValue = 0L
            Me.LoadProgress.ProgressTitle = GetResourceString(2304)
            Me.LoadProgress.ProgressMessage = Nothing
            Me.LoadProgress.Size = New System.Drawing.Size(380, 120)
            Me.LoadProgress.TabIndex = 20
            Me.LoadProgress.Visible = False
            '
            'ProductGrid
            '
            Me.ProductGrid.AllowUserToAddRows = False
            Me.ProductGrid.AllowUserToDeleteRows = False
            Me.ProductGrid.AllowUserToResizeRows = False
            DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.ProductGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            Me.ProductGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.ProductGrid.BackgroundColor = System.Drawing.Color.White
            Me.ProductGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.ProductGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
            Me.ProductGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            Me.ProductGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
            DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            DataGridViewCellStyle2.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.ProductGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
            Me.ProductGrid.ColumnHeadersHeight = 30
            Me.ProductGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.ProductGrid.ContextMenuStrip = Me.ProductContextMenu
            DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle3.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.ProductGrid.DefaultCellStyle = DataGridViewCellStyle3
            Me.ProductGrid.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ProductGrid.EnableHeadersVisualStyles = False
            Me.ProductGrid.GridColor = System.Drawing.Color.FromArgb(232, 232, 232)
            Me.ProductGrid.Location = New System.Drawing.Point(0, 0)
            Me.ProductGrid.MultiSelect = False
            Me.ProductGrid.Name = GetResourceString(20382)
            Me.ProductGrid.ReadOnly = True
            Me.ProductGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
            DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            DataGridViewCellStyle4.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.ProductGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
            Me.ProductGrid.RowHeadersWidth = 55
            Me.ProductGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.ProductGrid.RowTemplate.Height = 23
            Me.ProductGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.ProductGrid.Size = New System.Drawing.Size(983, 353)
            Me.ProductGrid.TabIndex = 19
            '
            'SearchPanel
            '
            Me.SearchPanel.Controls.Add(Me.Label9)
            Me.SearchPanel.Controls.Add(Me.Label8)
            Me.SearchPanel.Controls.Add(Me.Button3)
            Me.SearchPanel.Controls.Add(Me.Button2)
            Me.SearchPanel.Controls.Add(Me.TextBox1)
            Me.SearchPanel.Controls.Add(Me.Button1)
            Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.SearchPanel.Location = New System.Drawing.Point(0, 522)
            Me.SearchPanel.Name = GetResourceString(4110)
            Me.SearchPanel.Size = New System.Drawing.Size(983, 38)
            Me.SearchPanel.TabIndex = 7
            '
            'Label9
            '
            Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Label9.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label9.Location = New System.Drawing.Point(849, 9)
            Me.Label9.Name = GetResourceString(11906)
            Me.Label9.Size = New System.Drawing.Size(32, 19)
            Me.Label9.TabIndex = 32
            Me.Label9.Text = GetResourceString(3798)
            Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label8
            '
            Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Label8.AutoSize = True
            Me.Label8.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label8.Location = New System.Drawing.Point(838, 11)
            Me.Label8.Name = GetResourceString(11944)
            Me.Label8.Size = New System.Drawing.Size(16, 16)
            Me.Label8.TabIndex = 31
            Me.Label8.Text = GetResourceString(20412)
            '
            'Button3
            '
            Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button3.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button3.Enabled = False
            Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button3.ForeColor = System.Drawing.Color.White
            Me.Button3.Location = New System.Drawing.Point(916, 8)
            Me.Button3.Name = GetResourceString(20418)
            Me.Button3.Size = New System.Drawing.Size(58, 22)
            Me.Button3.TabIndex = 30
            Me.Button3.Text = GetResourceString(20436)
            Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.Button3.UseVisualStyleBackColor = False
            '
            'Button2
            '
            Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button2.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button2.Enabled = False
            Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button2.ForeColor = System.Drawing.Color.White
            Me.Button2.Location = New System.Drawing.Point(887, 8)
            Me.Button2.Name = GetResourceString(12382)
            Me.Button2.Size = New System.Drawing.Size(27, 22)
            Me.Button2.TabIndex = 29
            Me.Button2.Text = GetResourceString(20446)
            Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.Button2.UseVisualStyleBackColor = False
            '
            'TextBox1
            '
            Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.TextBox1.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.TextBox1.Location = New System.Drawing.Point(797, 10)
            Me.TextBox1.Name = GetResourceString(20454)
            Me.TextBox1.ShortcutsEnabled = False
            Me.TextBox1.Size = New System.Drawing.Size(40, 19)
            Me.TextBox1.TabIndex = 28
            Me.TextBox1.Text = GetResourceString(3798)
            Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Button1
            '
            Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button1.BackColor = System.Drawing.Color.FromArgb(0, 144, 111)
            Me.Button1.Enabled = False
            Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button1.ForeColor = System.Drawing.Color.White
            Me.Button1.Location = New System.Drawing.Point(731, 8)
            Me.Button1.Name = GetResourceString(4130)
            Me.Button1.Size = New System.Drawing.Size(63, 22)
            Me.Button1.TabIndex = 27
            Me.Button1.Text = GetResourceString(20474)
            Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.Button1.UseVisualStyleBackColor = False
            '
            'MyPanel1
            '
            Me.MyPanel1.Controls.Add(Me.CheckBox4)
            Me.MyPanel1.Controls.Add(Me.GroupBox4)
            Me.MyPanel1.Controls.Add(Me.CrystalButton2)
            Me.MyPanel1.Controls.Add(Me.CheckBox3)
            Me.MyPanel1.Controls.Add(Me.CheckBox2)
            Me.MyPanel1.Controls.Add(Me.GroupBox2)
            Me.MyPanel1.Controls.Add(Me.GroupBox3)
            Me.MyPanel1.Controls.Add(Me.CheckBox1)
            Me.MyPanel1.Controls.Add(Me.GroupBox1)
            Me.MyPanel1.Controls.Add(Me.MyTextBox6)
            Me.MyPanel1.Controls.Add(Me.Label7)
            Me.MyPanel1.Controls.Add(Me.MyTextBox5)
            Me.MyPanel1.Controls.Add(Me.Label6)
            Me.MyPanel1.Controls.Add(Me.MyTextBox4)
            Me.MyPanel1.Controls.Add(Me.Label5)
            Me.MyPanel1.Controls.Add(Me.MyTextBox3)
            Me.MyPanel1.Controls.Add(Me.Label4)
            Me.MyPanel1.Controls.Add(Me.MyTextBox2)
            Me.MyPanel1.Controls.Add(Me.Label3)
            Me.MyPanel1.Controls.Add(Me.CrystalButton1)
            Me.MyPanel1.Controls.Add(Me.Label2)
            Me.MyPanel1.Controls.Add(Me.DateTimePicker2)
            Me.MyPanel1.Controls.Add(Me.DateTimePicker1)
            Me.MyPanel1.Controls.Add(Me.Label1)
            Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
            Me.MyPanel1.Name = GetResourceString(4030)
            Me.MyPanel1.Size = New System.Drawing.Size(983, 167)
            Me.MyPanel1.TabIndex = 5
            '
            'CheckBox4
            '
            Me.CheckBox4.AutoSize = True
            Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Hand
            Me.CheckBox4.Location = New System.Drawing.Point(662, 71)
            Me.CheckBox4.Name = GetResourceString(21642)
            Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
            Me.CheckBox4.TabIndex = 184
            Me.CheckBox4.UseVisualStyleBackColor = True
            '
            'GroupBox4
            '
            Me.GroupBox4.Controls.Add(Me.MyTextBox13)
            Me.GroupBox4.Controls.Add(Me.MyTextBox9)
            Me.GroupBox4.Controls.Add(Me.Label13)
            Me.GroupBox4.Enabled = False
            Me.GroupBox4.Location = New System.Drawing.Point(684, 53)
            Me.GroupBox4.Name = GetResourceString(21664)
            Me.GroupBox4.Size = New System.Drawing.Size(287, 43)
            Me.GroupBox4.TabIndex = 183
            Me.GroupBox4.TabStop = False
            '
            'MyTextBox13
            '
            Me.MyTextBox13.Location = New System.Drawing.Point(7, 15)
            Me.MyTextBox13.Name = GetResourceString(21686)
            Me.MyTextBox13.ShortcutsEnabled = False
            Me.MyTextBox13.HintText = ""
            Me.MyTextBox13.ShowCustomMenu = True
            Me.MyTextBox13.Size = New System.Drawing.Size(103, 21)
            Me.MyTextBox13.TabIndex = 2
            Me.MyTextBox13.Text = GetResourceString(3798)
            Me.MyTextBox13.DataType = HintTextBoxControls.HintTextBox.TextDataType.DecimalNumber
            '
            'MyTextBox9
            '
            Me.MyTextBox9.Location = New System.Drawing.Point(178, 15)
            Me.MyTextBox9.Name = GetResourceString(21712)
            Me.MyTextBox9.ShortcutsEnabled = False
            Me.MyTextBox9.HintText = ""
            Me.MyTextBox9.ShowCustomMenu = True
            Me.MyTextBox9.Size = New System.Drawing.Size(103, 21)
            Me.MyTextBox9.TabIndex = 1
            Me.MyTextBox9.Text = GetResourceString(3798)
            Me.MyTextBox9.DataType = HintTextBoxControls.HintTextBox.TextDataType.DecimalNumber
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(117, 19)
            Me.Label13.Name = GetResourceString(21736)
            Me.Label13.Size = New System.Drawing.Size(53, 12)
            Me.Label13.TabIndex = 0
            Me.Label13.Text = GetResourceString(21754)
            '
            'CrystalButton2
            '
            Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
            Me.CrystalButton2.ButtonColor = System.Drawing.Color.FromArgb(34, 147, 26)
            Me.CrystalButton2.ButtonText = GetResourceString(7604)
            Me.CrystalButton2.ButtonOpacity = 192
            Me.CrystalButton2.HoverOpacity = 255
            Me.CrystalButton2.PressedOpacity = 255
            Me.CrystalButton2.TextColor = System.Drawing.Color.White
            Me.CrystalButton2.Font = New System.Drawing.Font(CStr(GetResourceString(20506)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CrystalButton2.Location = New System.Drawing.Point(887, 117)
            Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
            Me.CrystalButton2.Name = GetResourceString(21204)
            Me.CrystalButton2.Size = New System.Drawing.Size(84, 40)
            Me.CrystalButton2.TabIndex = 182
            '
            'CheckBox3
            '
            Me.CheckBox3.AutoSize = True
            Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
            Me.CheckBox3.Location = New System.Drawing.Point(662, 27)
            Me.CheckBox3.Name = GetResourceString(21770)
            Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
            Me.CheckBox3.TabIndex = 181
            Me.CheckBox3.UseVisualStyleBackColor = True
            '
            'CheckBox2
            '
            Me.CheckBox2.AutoSize = True
            Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
            Me.CheckBox2.Location = New System.Drawing.Point(335, 136)
            Me.CheckBox2.Name = GetResourceString(21792)
            Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
            Me.CheckBox2.TabIndex = 179
            Me.CheckBox2.UseVisualStyleBackColor = True
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.MyTextBox11)
            Me.GroupBox2.Controls.Add(Me.MyTextBox7)
            Me.GroupBox2.Controls.Add(Me.Label11)
            Me.GroupBox2.Enabled = False
            Me.GroupBox2.Location = New System.Drawing.Point(357, 118)
            Me.GroupBox2.Name = GetResourceString(21814)
            Me.GroupBox2.Size = New System.Drawing.Size(285, 43)
            Me.GroupBox2.TabIndex = 178
            Me.GroupBox2.TabStop = False
            '
            'MyTextBox11
            '
            Me.MyTextBox11.Location = New System.Drawing.Point(6, 15)
            Me.MyTextBox11.Name = GetResourceString(21836)
            Me.MyTextBox11.ShortcutsEnabled = False
            Me.MyTextBox11.HintText = ""
            Me.MyTextBox11.ShowCustomMenu = True
            Me.MyTextBox11.Size = New System.Drawing.Size(109, 21)
            Me.MyTextBox11.TabIndex = 2
            Me.MyTextBox11.Text = GetResourceString(3798)
            Me.MyTextBox11.DataType = HintTextBoxControls.HintTextBox.TextDataType.WholeNumber
            '
            'MyTextBox7
            '
            Me.MyTextBox7.Location = New System.Drawing.Point(170, 15)
            Me.MyTextBox7.Name = GetResourceString(21862)
            Me.MyTextBox7.ShortcutsEnabled = False
            Me.MyTextBox7.HintText = ""
            Me.MyTextBox7.ShowCustomMenu = True
            Me.MyTextBox7.Size = New System.Drawing.Size(109, 21)
            Me.MyTextBox7.TabIndex = 1
            Me.MyTextBox7.Text = GetResourceString(21886)
            Me.MyTextBox7.DataType = HintTextBoxControls.HintTextBox.TextDataType.WholeNumber
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(116, 19)
            Me.Label11.Name = GetResourceString(11802)
            Me.Label11.Size = New System.Drawing.Size(53, 12)
            Me.Label11.TabIndex = 0
            Me.Label11.Text = GetResourceString(21904)
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.MyTextBox12)
            Me.GroupBox3.Controls.Add(Me.MyTextBox8)
            Me.GroupBox3.Controls.Add(Me.Label12)
            Me.GroupBox3.Enabled = False
            Me.GroupBox3.Location = New System.Drawing.Point(684, 8)
            Me.GroupBox3.Name = GetResourceString(21920)
            Me.GroupBox3.Size = New System.Drawing.Size(287, 43)
            Me.GroupBox3.TabIndex = 180
            Me.GroupBox3.TabStop = False
            '
            'MyTextBox12
            '
            Me.MyTextBox12.Location = New System.Drawing.Point(7, 15)
            Me.MyTextBox12.Name = GetResourceString(21942)
            Me.MyTextBox12.ShortcutsEnabled = False
            Me.MyTextBox12.HintText = ""
            Me.MyTextBox12.ShowCustomMenu = True
            Me.MyTextBox12.Size = New System.Drawing.Size(103, 21)
            Me.MyTextBox12.TabIndex = 2
            Me.MyTextBox12.Text = GetResourceString(3798)
            Me.MyTextBox12.DataType = HintTextBoxControls.HintTextBox.TextDataType.WholeNumber
            '
            'MyTextBox8
            '
            Me.MyTextBox8.Location = New System.Drawing.Point(178, 15)
            Me.MyTextBox8.Name = GetResourceString(21968)
            Me.MyTextBox8.ShortcutsEnabled = False
            Me.MyTextBox8.HintText = ""
            Me.MyTextBox8.ShowCustomMenu = True
            Me.MyTextBox8.Size = New System.Drawing.Size(103, 21)
            Me.MyTextBox8.TabIndex = 1
            Me.MyTextBox8.Text = GetResourceString(21886)
            Me.MyTextBox8.DataType = HintTextBoxControls.HintTextBox.TextDataType.WholeNumber
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(117, 19)
            Me.Label12.Name = GetResourceString(21992)
            Me.Label12.Size = New System.Drawing.Size(53, 12)
            Me.Label12.TabIndex = 0
            Me.Label12.Text = GetResourceString(22010)
            '
            'CheckBox1
            '
            Me.CheckBox1.AutoSize = True
            Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.CheckBox1.Location = New System.Drawing.Point(335, 93)
            Me.CheckBox1.Name = GetResourceString(22026)
            Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
            Me.CheckBox1.TabIndex = 177
            Me.CheckBox1.UseVisualStyleBackColor = True
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.MyTextBox10)
            Me.GroupBox1.Controls.Add(Me.MyTextBox1)
            Me.GroupBox1.Controls.Add(Me.Label10)
            Me.GroupBox1.Enabled = False
            Me.GroupBox1.Location = New System.Drawing.Point(357, 75)
            Me.GroupBox1.Name = GetResourceString(22048)
            Me.GroupBox1.Size = New System.Drawing.Size(285, 43)
            Me.GroupBox1.TabIndex = 176
            Me.GroupBox1.TabStop = False
            '
            'MyTextBox10
            '
            Me.MyTextBox10.Location = New System.Drawing.Point(6, 15)
            Me.MyTextBox10.Name = GetResourceString(22070)
            Me.MyTextBox10.ShortcutsEnabled = False
            Me.MyTextBox10.HintText = ""
            Me.MyTextBox10.ShowCustomMenu = True
            Me.MyTextBox10.Size = New System.Drawing.Size(109, 21)
            Me.MyTextBox10.TabIndex = 2
            Me.MyTextBox10.Text = GetResourceString(3798)
            Me.MyTextBox10.DataType = HintTextBoxControls.HintTextBox.TextDataType.DecimalNumber
            '
            'MyTextBox1
            '
            Me.MyTextBox1.Location = New System.Drawing.Point(170, 15)
            Me.MyTextBox1.Name = GetResourceString(4176)
            Me.MyTextBox1.ShortcutsEnabled = False
            Me.MyTextBox1.HintText = ""
            Me.MyTextBox1.ShowCustomMenu = True
            Me.MyTextBox1.Size = New System.Drawing.Size(109, 21)
            Me.MyTextBox1.TabIndex = 1
            Me.MyTextBox1.Text = GetResourceString(3798)
            Me.MyTextBox1.DataType = HintTextBoxControls.HintTextBox.TextDataType.DecimalNumber
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(114, 19)
            Me.Label10.Name = GetResourceString(22096)
            Me.Label10.Size = New System.Drawing.Size(53, 12)
            Me.Label10.TabIndex = 0
            Me.Label10.Text = GetResourceString(22114)
            '
            'MyTextBox6
            '
            Me.MyTextBox6.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.MyTextBox6.ForeColor = System.Drawing.Color.Silver
            Me.MyTextBox6.Location = New System.Drawing.Point(394, 49)
            Me.MyTextBox6.Name = GetResourceString(22130)
            Me.MyTextBox6.HintText = GetResourceString(22154)
            Me.MyTextBox6.ShowHint = True
            Me.MyTextBox6.ShowCustomMenu = True
            Me.MyTextBox6.Size = New System.Drawing.Size(248, 26)
            Me.MyTextBox6.TabIndex = 175
            Me.MyTextBox6.Text = GetResourceString(22154)
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(332, 56)
            Me.Label7.Name = GetResourceString(11994)
            Me.Label7.Size = New System.Drawing.Size(53, 12)
            Me.Label7.TabIndex = 174
            Me.Label7.Text = GetResourceString(20866)
            '
            'MyTextBox5
            '
            Me.MyTextBox5.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.MyTextBox5.ForeColor = System.Drawing.Color.Silver
            Me.MyTextBox5.Location = New System.Drawing.Point(394, 14)
            Me.MyTextBox5.Name = GetResourceString(22168)
            Me.MyTextBox5.HintText = GetResourceString(22154)
            Me.MyTextBox5.ShowHint = True
            Me.MyTextBox5.ShowCustomMenu = True
            Me.MyTextBox5.Size = New System.Drawing.Size(248, 26)
            Me.MyTextBox5.TabIndex = 173
            Me.MyTextBox5.Text = GetResourceString(22154)
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(332, 21)
            Me.Label6.Name = GetResourceString(4058)
            Me.Label6.Size = New System.Drawing.Size(53, 12)
            Me.Label6.TabIndex = 172
            Me.Label6.Text = GetResourceString(20854)
            '
            'MyTextBox4
            '
            Me.MyTextBox4.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.MyTextBox4.ForeColor = System.Drawing.Color.Silver
            Me.MyTextBox4.Location = New System.Drawing.Point(74, 133)
            Me.MyTextBox4.Name = GetResourceString(22192)
            Me.MyTextBox4.HintText = GetResourceString(22154)
            Me.MyTextBox4.ShowHint = True
            Me.MyTextBox4.ShowCustomMenu = True
            Me.MyTextBox4.Size = New System.Drawing.Size(233, 26)
            Me.MyTextBox4.TabIndex = 171
            Me.MyTextBox4.Text = GetResourceString(22154)
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(12, 139)
            Me.Label5.Name = GetResourceString(11094)
            Me.Label5.Size = New System.Drawing.Size(53, 12)
            Me.Label5.TabIndex = 170
            Me.Label5.Text = GetResourceString(20800)
            '
            'MyTextBox3
            '
            Me.MyTextBox3.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.MyTextBox3.ForeColor = System.Drawing.Color.Silver
            Me.MyTextBox3.Location = New System.Drawing.Point(74, 91)
            Me.MyTextBox3.Name = GetResourceString(12278)
            Me.MyTextBox3.HintText = GetResourceString(22154)
            Me.MyTextBox3.ShowHint = True
            Me.MyTextBox3.ShowCustomMenu = True
            Me.MyTextBox3.Size = New System.Drawing.Size(233, 26)
            Me.MyTextBox3.TabIndex = 169
            Me.MyTextBox3.Text = GetResourceString(22154)
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(12, 97)
            Me.Label4.Name = GetResourceString(11144)
            Me.Label4.Size = New System.Drawing.Size(53, 12)
            Me.Label4.TabIndex = 168
            Me.Label4.Text = GetResourceString(20788)
            '
            'MyTextBox2
            '
            Me.MyTextBox2.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.MyTextBox2.ForeColor = System.Drawing.Color.Silver
            Me.MyTextBox2.Location = New System.Drawing.Point(74, 49)
            Me.MyTextBox2.Name = GetResourceString(12314)
            Me.MyTextBox2.HintText = GetResourceString(22154)
            Me.MyTextBox2.ShowHint = True
            Me.MyTextBox2.ShowCustomMenu = True
            Me.MyTextBox2.Size = New System.Drawing.Size(233, 26)
            Me.MyTextBox2.TabIndex = 167
            Me.MyTextBox2.Text = GetResourceString(22154)
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(12, 56)
            Me.Label3.Name = GetResourceString(11198)
            Me.Label3.Size = New System.Drawing.Size(53, 12)
            Me.Label3.TabIndex = 166
            Me.Label3.Text = GetResourceString(20776)
            '
            'CrystalButton1
            '
            Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
            Me.CrystalButton1.ButtonColor = System.Drawing.Color.FromArgb(34, 147, 26)
            Me.CrystalButton1.ButtonText = GetResourceString(8062)
            Me.CrystalButton1.ButtonOpacity = 192
            Me.CrystalButton1.HoverOpacity = 255
            Me.CrystalButton1.PressedOpacity = 255
            Me.CrystalButton1.TextColor = System.Drawing.Color.White
            Me.CrystalButton1.Font = New System.Drawing.Font(CStr(GetResourceString(20506)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CrystalButton1.Location = New System.Drawing.Point(662, 117)
            Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
            Me.CrystalButton1.Name = GetResourceString(20518)
            Me.CrystalButton1.Size = New System.Drawing.Size(215, 40)
            Me.CrystalButton1.TabIndex = 162
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(12, 21)
            Me.Label2.Name = GetResourceString(4200)
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 161
            Me.Label2.Text = GetResourceString(22216)
            '
            'DateTimePicker2
            '
            Me.DateTimePicker2.CustomFormat = GetResourceString(20562)
            Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker2.Location = New System.Drawing.Point(202, 17)
            Me.DateTimePicker2.Name = GetResourceString(20604)
            Me.DateTimePicker2.Size = New System.Drawing.Size(105, 21)
            Me.DateTimePicker2.TabIndex = 159
            '
            'DateTimePicker1
            '
            Me.DateTimePicker1.CustomFormat = GetResourceString(20562)
            Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker1.Location = New System.Drawing.Point(74, 17)
            Me.DateTimePicker1.Name = GetResourceString(20638)
            Me.DateTimePicker1.Size = New System.Drawing.Size(104, 21)
            Me.DateTimePicker1.TabIndex = 158
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Location = New System.Drawing.Point(182, 21)
            Me.Label1.Name = GetResourceString(4276)
            Me.Label1.Size = New System.Drawing.Size(17, 12)
            Me.Label1.TabIndex = 160
            Me.Label1.Text = GetResourceString(8048)
            '
            'RefreshTimer
            '
            Me.RefreshTimer.Interval = 2500
            '
            'ProductForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.ClientSize = New System.Drawing.Size(983, 560)
            Me.Controls.Add(Me.FilterPanel)
            Me.Controls.Add(Me.DetailsSplitter)
            Me.Controls.Add(Me.SearchPanel)
            Me.Controls.Add(Me.ListSplitter)
            Me.Controls.Add(Me.MyPanel1)
            Me.Name = GetResourceString(10736)
            Me.Text = GetResourceString(10736)
            Me.ProductContextMenu.ResumeLayout(False)
            Me.FilterPanel.ResumeLayout(False)
            CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SearchPanel.ResumeLayout(False)
            Me.SearchPanel.PerformLayout()
            Me.MyPanel1.ResumeLayout(False)
            Me.MyPanel1.PerformLayout()
            Me.GroupBox4.ResumeLayout(False)
            Me.GroupBox4.PerformLayout()
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox2.PerformLayout()
            Me.GroupBox3.ResumeLayout(False)
            Me.GroupBox3.PerformLayout()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
