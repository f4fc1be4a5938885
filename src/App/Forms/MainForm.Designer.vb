Namespace App.Forms
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
            Me.打开商品网址ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.添加收藏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.MyProgress1 = New ProgressControls.ProgressControl()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me._middlePanel = New PanelControls.PanelControl()
            Me._bottomSplitter = New System.Windows.Forms.Splitter()
            Me._bottomPanel = New PanelControls.PanelControl()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.PngButton1 = New DraggableImage.DraggableImageControl()
            Me.MyTextBox1 = New HintTextBoxControls.HintTextBox()
            Me.CrystalButton2 = New Buttons.CrystalButton()
            Me.CrystalButton1 = New Buttons.CrystalButton()
            Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
            Me._topSplitter = New System.Windows.Forms.Splitter()
            Me._topPanel = New PanelControls.PanelControl()
            Me.ContextMenuStrip1.SuspendLayout()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me._middlePanel.SuspendLayout()
            Me._bottomPanel.SuspendLayout()
            Me._topPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开商品网址ToolStripMenuItem, Me.添加收藏ToolStripMenuItem})
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 48)
            '
            '打开商品网址ToolStripMenuItem
            '
            Me.打开商品网址ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
            '
            '添加收藏ToolStripMenuItem
            '
            Me.添加收藏ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
            '
            'MyProgress1
            '
            Me.MyProgress1.Location = New System.Drawing.Point(300, 133)
            Me.MyProgress1.Size = New System.Drawing.Size(380, 120)
            Me.MyProgress1.TabIndex = 20
            Me.MyProgress1.Visible = False
            '
            'DataGridView1
            '
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.AllowUserToResizeRows = False
            Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.ColumnHeadersHeight = 30
            Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.MultiSelect = False
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.RowHeadersWidth = 55
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView1.Size = New System.Drawing.Size(984, 474)
            Me.DataGridView1.TabIndex = 19
            '
            '_middlePanel
            '
            Me._middlePanel.Controls.Add(Me.MyProgress1)
            Me._middlePanel.Controls.Add(Me.DataGridView1)
            Me._middlePanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me._middlePanel.Location = New System.Drawing.Point(0, 49)
            Me._middlePanel.Size = New System.Drawing.Size(984, 474)
            Me._middlePanel.TabIndex = 9
            '
            '_bottomSplitter
            '
            Me._bottomSplitter.Dock = System.Windows.Forms.DockStyle.Bottom
            Me._bottomSplitter.Location = New System.Drawing.Point(0, 523)
            Me._bottomSplitter.Size = New System.Drawing.Size(984, 1)
            Me._bottomSplitter.TabIndex = 8
            Me._bottomSplitter.TabStop = False
            '
            'Label9
            '
            Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Label9.Location = New System.Drawing.Point(850, 9)
            Me.Label9.Size = New System.Drawing.Size(32, 19)
            Me.Label9.TabIndex = 32
            Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Button3
            '
            Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button3.Enabled = False
            Me.Button3.Location = New System.Drawing.Point(917, 8)
            Me.Button3.Size = New System.Drawing.Size(58, 22)
            Me.Button3.TabIndex = 30
            '
            'Button2
            '
            Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button2.Enabled = False
            Me.Button2.Location = New System.Drawing.Point(888, 8)
            Me.Button2.Size = New System.Drawing.Size(27, 22)
            Me.Button2.TabIndex = 29
            '
            'TextBox1
            '
            Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.TextBox1.Location = New System.Drawing.Point(798, 10)
            Me.TextBox1.Size = New System.Drawing.Size(40, 19)
            Me.TextBox1.TabIndex = 28
            Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Button1
            '
            Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button1.Enabled = False
            Me.Button1.Location = New System.Drawing.Point(732, 8)
            Me.Button1.Size = New System.Drawing.Size(63, 22)
            Me.Button1.TabIndex = 27
            '
            '_bottomPanel
            '
            Me._bottomPanel.Controls.Add(Me.Label9)
            Me._bottomPanel.Controls.Add(Me.Button3)
            Me._bottomPanel.Controls.Add(Me.Button2)
            Me._bottomPanel.Controls.Add(Me.TextBox1)
            Me._bottomPanel.Controls.Add(Me.Button1)
            Me._bottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
            Me._bottomPanel.Location = New System.Drawing.Point(0, 524)
            Me._bottomPanel.Size = New System.Drawing.Size(984, 38)
            Me._bottomPanel.TabIndex = 7
            '
            'PngButton1
            '
            Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton1.Location = New System.Drawing.Point(949, 13)
            Me.PngButton1.Size = New System.Drawing.Size(22, 22)
            Me.PngButton1.TabIndex = 165
            '
            'MyTextBox1
            '
            Me.MyTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.MyTextBox1.Location = New System.Drawing.Point(523, 11)
            Me.MyTextBox1.ShowHint = True
            Me.MyTextBox1.Size = New System.Drawing.Size(450, 26)
            Me.MyTextBox1.TabIndex = 164
            '
            'CrystalButton2
            '
            Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
            Me.CrystalButton2.Location = New System.Drawing.Point(397, 9)
            Me.CrystalButton2.Size = New System.Drawing.Size(72, 30)
            Me.CrystalButton2.TabIndex = 163
            '
            'CrystalButton1
            '
            Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
            Me.CrystalButton1.Location = New System.Drawing.Point(315, 9)
            Me.CrystalButton1.Size = New System.Drawing.Size(72, 30)
            Me.CrystalButton1.TabIndex = 162
            '
            'DateTimePicker2
            '
            Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker2.Location = New System.Drawing.Point(202, 14)
            Me.DateTimePicker2.Size = New System.Drawing.Size(105, 21)
            Me.DateTimePicker2.TabIndex = 159
            '
            'DateTimePicker1
            '
            Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker1.Location = New System.Drawing.Point(70, 14)
            Me.DateTimePicker1.Size = New System.Drawing.Size(104, 21)
            Me.DateTimePicker1.TabIndex = 158
            '
            '_topSplitter
            '
            Me._topSplitter.Dock = System.Windows.Forms.DockStyle.Top
            Me._topSplitter.Enabled = False
            Me._topSplitter.Location = New System.Drawing.Point(0, 48)
            Me._topSplitter.Size = New System.Drawing.Size(984, 1)
            Me._topSplitter.TabIndex = 6
            Me._topSplitter.TabStop = False
            '
            '_topPanel
            '
            Me._topPanel.Controls.Add(Me.PngButton1)
            Me._topPanel.Controls.Add(Me.MyTextBox1)
            Me._topPanel.Controls.Add(Me.CrystalButton2)
            Me._topPanel.Controls.Add(Me.CrystalButton1)
            Me._topPanel.Controls.Add(Me.DateTimePicker2)
            Me._topPanel.Controls.Add(Me.DateTimePicker1)
            Me._topPanel.Dock = System.Windows.Forms.DockStyle.Top
            Me._topPanel.Location = New System.Drawing.Point(0, 0)
            Me._topPanel.Size = New System.Drawing.Size(984, 48)
            Me._topPanel.TabIndex = 5
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(984, 562)
            Me.Controls.Add(Me._middlePanel)
            Me.Controls.Add(Me._bottomSplitter)
            Me.Controls.Add(Me._bottomPanel)
            Me.Controls.Add(Me._topSplitter)
            Me.Controls.Add(Me._topPanel)
            Me.ContextMenuStrip1.ResumeLayout(False)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me._middlePanel.ResumeLayout(False)
            Me._bottomPanel.ResumeLayout(False)
            Me._bottomPanel.PerformLayout()
            Me._topPanel.ResumeLayout(False)
            Me._topPanel.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
