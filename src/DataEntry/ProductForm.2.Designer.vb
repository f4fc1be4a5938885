Namespace DataEntry
Partial Class ProductForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyProgress1 As bq.ProgressControl
    Friend WithEvents _tipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CrystalButton1 As Buttons.CrystalButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _loadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyPanel3 As bp.PanelControl
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel2 As bp.PanelControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel1 As bp.PanelControl
    Friend WithEvents 打开商品网址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加收藏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 分享商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyTextBox2 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As HintTextBoxControls.HintTextBox
End Class
End Namespace
