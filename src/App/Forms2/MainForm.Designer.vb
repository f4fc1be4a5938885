Namespace App.Forms2
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
            Me.OpenProductMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.MyProgress1 = New ProgressControls.ProgressControl()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.Panel3 = New PanelControls.PanelControl()
            Me.Splitter2 = New System.Windows.Forms.Splitter()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
            Me.PngButton = New DraggableImage.DraggableImageControl()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Panel2 = New PanelControls.PanelControl()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.TextBox1 = New System.Windows.Forms.TextBox()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.TextBoxControl = New HintTextBoxControls.HintTextBox()
            Me.CrystalButton2 = New Buttons.CrystalButton()
            Me.CrystalButton1 = New Buttons.CrystalButton()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
            Me.Splitter1 = New System.Windows.Forms.Splitter()
            Me.Panel1 = New PanelControls.PanelControl()
            Me.ContextMenuStrip1.SuspendLayout()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel3.SuspendLayout()
            Me.Panel2.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'DeleteMenuItem
            '
            Me.DeleteMenuItem.Name = GetResourceString(21248)
            Me.DeleteMenuItem.Size = New System.Drawing.Size(148, 22)
            Me.DeleteMenuItem.Text = GetResourceString(8844)
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenProductMenuItem, Me.DeleteMenuItem})
            Me.ContextMenuStrip1.Name = GetResourceString(10370)
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 48)
            '
            'OpenProductMenuItem
            '
            Me.OpenProductMenuItem.Name = GetResourceString(20130)
            Me.OpenProductMenuItem.Size = New System.Drawing.Size(148, 22)
            Me.OpenProductMenuItem.Text = GetResourceString(20180)
            '
            'ProgressBar1
            '
            Me.MyProgress1.BackgroundImage = CType(resources.GetObject(GetResourceString(20298)), System.Drawing.Image)
            Me.MyProgress1.Location = New System.Drawing.Point(300, 133)
            Me.MyProgress1.Name = GetResourceString(20356)
            Me.MyProgress1.ProgressValue = 0L
            Me.MyProgress1.ProgressTitle = GetResourceString(2304)
            Me.MyProgress1.ProgressMessage = Nothing
            Me.MyProgress1.Size = New System.Drawing.Size(380, 120)
            Me.MyProgress1.TabIndex = 20
            Me.MyProgress1.Visible = False
            '
            'DataGridView1
            '
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.AllowUserToResizeRows = False
            DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
            Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            DataGridViewCellStyle2.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
            Me.DataGridView1.ColumnHeadersHeight = 30
            Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
            DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle3.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.EnableHeadersVisualStyles = False
            Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
            Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
            Me.DataGridView1.MultiSelect = False
            Me.DataGridView1.Name = GetResourceString(20382)
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            DataGridViewCellStyle4.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
            Me.DataGridView1.RowHeadersWidth = 55
            Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView1.Size = New System.Drawing.Size(984, 474)
            Me.DataGridView1.TabIndex = 19
            '
            'Panel3
            '
            Me.Panel3.Controls.Add(Me.MyProgress1)
            Me.Panel3.Controls.Add(Me.DataGridView1)
            Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel3.Location = New System.Drawing.Point(0, 49)
            Me.Panel3.Name = GetResourceString(4156)
            Me.Panel3.Size = New System.Drawing.Size(984, 474)
            Me.Panel3.TabIndex = 9
            '
            'Splitter2
            '
            Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Splitter2.Location = New System.Drawing.Point(0, 523)
            Me.Splitter2.Name = GetResourceString(20276)
            Me.Splitter2.Size = New System.Drawing.Size(984, 1)
            Me.Splitter2.TabIndex = 8
            Me.Splitter2.TabStop = False
            '
            'PngButton
            '
            Me.PngButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PngButton.BackColor = System.Drawing.Color.White
            Me.PngButton.BackgroundImage = GetSearchButtonImage()
            Me.PngButton.PressedImage = GetSearchButtonImage()
            Me.PngButton.Caption = ""
            Me.PngButton.HoverImage = GetSearchButtonImage()
            Me.PngButton.Opacity = 255
            Me.PngButton.TintColor = System.Drawing.Color.White
            Me.PngButton.NormalImage = GetSearchButtonImage()
            Me.PngButton.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton.Location = New System.Drawing.Point(949, 13)
            Me.PngButton.Name = GetResourceString(4086)
            Me.PngButton.Size = New System.Drawing.Size(22, 22)
            Me.PngButton.TabIndex = 165
            Me.ToolTip1.SetToolTip(Me.PngButton, GetResourceString(8062))
            '
            'Label9
            '
            Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Label9.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label9.Location = New System.Drawing.Point(850, 9)
            Me.Label9.Name = GetResourceString(11906)
            Me.Label9.Size = New System.Drawing.Size(32, 19)
            Me.Label9.TabIndex = 32
            Me.Label9.Text = GetResourceString(3798)
            Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Panel2
            '
            Me.Panel2.Controls.Add(Me.Label9)
            Me.Panel2.Controls.Add(Me.Label8)
            Me.Panel2.Controls.Add(Me.Button3)
            Me.Panel2.Controls.Add(Me.Button2)
            Me.Panel2.Controls.Add(Me.TextBox1)
            Me.Panel2.Controls.Add(Me.Button1)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel2.Location = New System.Drawing.Point(0, 524)
            Me.Panel2.Name = GetResourceString(4110)
            Me.Panel2.Size = New System.Drawing.Size(984, 38)
            Me.Panel2.TabIndex = 7
            '
            'Label8
            '
            Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Label8.AutoSize = True
            Me.Label8.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.Label8.Location = New System.Drawing.Point(839, 11)
            Me.Label8.Name = GetResourceString(11944)
            Me.Label8.Size = New System.Drawing.Size(16, 16)
            Me.Label8.TabIndex = 31
            Me.Label8.Text = GetResourceString(20412)
            '
            'Button3
            '
            Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
            Me.Button3.Enabled = False
            Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button3.ForeColor = System.Drawing.Color.White
            Me.Button3.Location = New System.Drawing.Point(917, 8)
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
            Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
            Me.Button2.Enabled = False
            Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button2.ForeColor = System.Drawing.Color.White
            Me.Button2.Location = New System.Drawing.Point(888, 8)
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
            Me.TextBox1.Location = New System.Drawing.Point(798, 10)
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
            Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
            Me.Button1.Enabled = False
            Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button1.ForeColor = System.Drawing.Color.White
            Me.Button1.Location = New System.Drawing.Point(732, 8)
            Me.Button1.Name = GetResourceString(4130)
            Me.Button1.Size = New System.Drawing.Size(63, 22)
            Me.Button1.TabIndex = 27
            Me.Button1.Text = GetResourceString(20474)
            Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.Button1.UseVisualStyleBackColor = False
            '
            'DateTimePicker1
            '
            Me.DateTimePicker1.CustomFormat = GetResourceString(20562)
            Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker1.Location = New System.Drawing.Point(70, 14)
            Me.DateTimePicker1.Name = GetResourceString(20638)
            Me.DateTimePicker1.Size = New System.Drawing.Size(104, 21)
            Me.DateTimePicker1.TabIndex = 158
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Location = New System.Drawing.Point(180, 18)
            Me.Label1.Name = GetResourceString(4276)
            Me.Label1.Size = New System.Drawing.Size(17, 12)
            Me.Label1.TabIndex = 160
            Me.Label1.Text = GetResourceString(8048)
            '
            'TextBoxControl
            '
            Me.TextBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.TextBoxControl.Font = New System.Drawing.Font(CStr(GetResourceString(4050)), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.TextBoxControl.ForeColor = System.Drawing.Color.Silver
            Me.TextBoxControl.Location = New System.Drawing.Point(523, 11)
            Me.TextBoxControl.Name = GetResourceString(4176)
            Me.TextBoxControl.HintText = GetResourceString(20484)
            Me.TextBoxControl.ShowHint = True
            Me.TextBoxControl.ShowCustomMenu = True
            Me.TextBoxControl.Size = New System.Drawing.Size(450, 26)
            Me.TextBoxControl.TabIndex = 164
            Me.TextBoxControl.Text = GetResourceString(20484)
            '
            'CrystalButton2
            '
            Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
            Me.CrystalButton2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
            Me.CrystalButton2.ButtonText = GetResourceString(8844)
            Me.CrystalButton2.ButtonOpacity = 192
            Me.CrystalButton2.HoverOpacity = 255
            Me.CrystalButton2.PressedOpacity = 255
            Me.CrystalButton2.TextColor = System.Drawing.Color.White
            Me.CrystalButton2.Font = New System.Drawing.Font(CStr(GetResourceString(20506)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CrystalButton2.Location = New System.Drawing.Point(397, 9)
            Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
            Me.CrystalButton2.Name = GetResourceString(21204)
            Me.CrystalButton2.Size = New System.Drawing.Size(72, 30)
            Me.CrystalButton2.TabIndex = 163
            '
            'CrystalButton1
            '
            Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
            Me.CrystalButton1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
            Me.CrystalButton1.ButtonText = GetResourceString(8062)
            Me.CrystalButton1.ButtonOpacity = 192
            Me.CrystalButton1.HoverOpacity = 255
            Me.CrystalButton1.PressedOpacity = 255
            Me.CrystalButton1.TextColor = System.Drawing.Color.White
            Me.CrystalButton1.Font = New System.Drawing.Font(CStr(GetResourceString(20506)), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            Me.CrystalButton1.Location = New System.Drawing.Point(315, 9)
            Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
            Me.CrystalButton1.Name = GetResourceString(20518)
            Me.CrystalButton1.Size = New System.Drawing.Size(72, 30)
            Me.CrystalButton1.TabIndex = 162
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(12, 18)
            Me.Label2.Name = GetResourceString(4200)
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 161
            Me.Label2.Text = GetResourceString(21480)
            '
            'DateTimePicker2
            '
            Me.DateTimePicker2.CustomFormat = GetResourceString(20562)
            Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker2.Location = New System.Drawing.Point(202, 14)
            Me.DateTimePicker2.Name = GetResourceString(20604)
            Me.DateTimePicker2.Size = New System.Drawing.Size(105, 21)
            Me.DateTimePicker2.TabIndex = 159
            '
            'Splitter1
            '
            Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter1.Enabled = False
            Me.Splitter1.Location = New System.Drawing.Point(0, 48)
            Me.Splitter1.Name = GetResourceString(20254)
            Me.Splitter1.Size = New System.Drawing.Size(984, 1)
            Me.Splitter1.TabIndex = 6
            Me.Splitter1.TabStop = False
            '
            'Panel1
            '
            Me.Panel1.Controls.Add(Me.PngButton)
            Me.Panel1.Controls.Add(Me.TextBoxControl)
            Me.Panel1.Controls.Add(Me.CrystalButton2)
            Me.Panel1.Controls.Add(Me.CrystalButton1)
            Me.Panel1.Controls.Add(Me.Label2)
            Me.Panel1.Controls.Add(Me.DateTimePicker2)
            Me.Panel1.Controls.Add(Me.DateTimePicker1)
            Me.Panel1.Controls.Add(Me.Label1)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 0)
            Me.Panel1.Name = GetResourceString(4030)
            Me.Panel1.Size = New System.Drawing.Size(984, 48)
            Me.Panel1.TabIndex = 5
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(984, 562)
            Me.Controls.Add(Me.Panel3)
            Me.Controls.Add(Me.Splitter2)
            Me.Controls.Add(Me.Panel2)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.Panel1)
            Me.Name = GetResourceString(10644)
            Me.Text = GetResourceString(10644)
            Me.ContextMenuStrip1.ResumeLayout(False)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel3.ResumeLayout(False)
            Me.Panel2.ResumeLayout(False)
            Me.Panel2.PerformLayout()
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
