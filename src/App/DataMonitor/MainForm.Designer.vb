Namespace App.DataMonitor
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._worker = New System.ComponentModel.BackgroundWorker()
        Me._hintTips = New System.Windows.Forms.ToolTip(Me.components)
        Me._refreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.打开商品网址ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.添加收藏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyPanel1 = New PanelControls.PanelControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.CrystalButton1 = New Buttons.CrystalButton()
        Me.MyTextBox1 = New HintTextBoxControls.HintTextBox()
        Me.PngButton1 = New DraggableImage.DraggableImageControl()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.MyPanel3 = New PanelControls.PanelControl()
        Me.MyProgress1 = New ProgressControls.ProgressControl()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.MyPanel2 = New PanelControls.PanelControl()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开商品网址ToolStripMenuItem, Me.添加收藏ToolStripMenuItem})
        '
        'MyPanel1: the date range, the query button, the keyword box and its button
        '
        Me.MyPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.DateTimePicker1, Me.Label1, Me.DateTimePicker2, Me.CrystalButton1, Me.MyTextBox1, Me.PngButton1})
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Size = New System.Drawing.Size(984, 48)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 18)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(70, 14)
        Me.DateTimePicker1.Size = New System.Drawing.Size(104, 21)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(180, 18)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(202, 14)
        Me.DateTimePicker2.Size = New System.Drawing.Size(105, 21)
        Me.CrystalButton1.Location = New System.Drawing.Point(315, 9)
        Me.CrystalButton1.Size = New System.Drawing.Size(72, 30)
        Me.MyTextBox1.Location = New System.Drawing.Point(523, 11)
        Me.MyTextBox1.Size = New System.Drawing.Size(420, 26)
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.Location = New System.Drawing.Point(949, 13)
        Me.PngButton1.Size = New System.Drawing.Size(22, 22)
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Size = New System.Drawing.Size(984, 1)
        '
        'MyPanel3: the grid, with the progress box over it
        '
        Me.MyPanel3.Controls.Add(Me.MyProgress1)
        Me.MyPanel3.Controls.Add(Me.DataGridView1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyProgress1.Location = New System.Drawing.Point(296, 134)
        Me.MyProgress1.Size = New System.Drawing.Size(380, 120)
        Me.MyProgress1.Visible = False
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Enabled = False
        Me.Splitter2.Size = New System.Drawing.Size(984, 1)
        '
        'MyPanel2: previous, the page box, the page count, go and next
        '
        Me.MyPanel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.TextBox1, Me.Label8, Me.Label9, Me.Button2, Me.Button3})
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Size = New System.Drawing.Size(984, 38)
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(732, 8)
        Me.Button1.Size = New System.Drawing.Size(63, 22)
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(798, 8)
        Me.TextBox1.Size = New System.Drawing.Size(40, 21)
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(839, 11)
        Me.Label8.Size = New System.Drawing.Size(10, 16)
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(850, 9)
        Me.Label9.Size = New System.Drawing.Size(32, 19)
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(888, 8)
        Me.Button2.Size = New System.Drawing.Size(27, 22)
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(917, 8)
        Me.Button3.Size = New System.Drawing.Size(58, 22)
        '
        'MainForm
        '
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MyPanel1)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents _worker As System.ComponentModel.BackgroundWorker

    Friend WithEvents MyProgress1 As ProgressControls.ProgressControl

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    Friend WithEvents MyPanel3 As PanelControls.PanelControl

    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter

    Friend WithEvents _hintTips As System.Windows.Forms.ToolTip

    Friend WithEvents PngButton1 As DraggableImage.DraggableImageControl

    Friend WithEvents Label9 As System.Windows.Forms.Label

    Friend WithEvents MyPanel2 As PanelControls.PanelControl

    Friend WithEvents Label8 As System.Windows.Forms.Label

    Friend WithEvents Button3 As System.Windows.Forms.Button

    Friend WithEvents Button2 As System.Windows.Forms.Button

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Friend WithEvents Button1 As System.Windows.Forms.Button

    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker

    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents MyTextBox1 As HintTextBoxControls.HintTextBox

    Friend WithEvents CrystalButton1 As Buttons.CrystalButton

    Friend WithEvents Label2 As System.Windows.Forms.Label

    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter

    Friend WithEvents MyPanel1 As PanelControls.PanelControl

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents 打开商品网址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents 添加收藏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents _refreshTimer As System.Windows.Forms.Timer
End Class
End Namespace
