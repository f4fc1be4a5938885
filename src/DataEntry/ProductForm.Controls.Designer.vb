Namespace DataEntry
Partial Class ProductForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents LoadProgress As ProgressControls.ProgressControl
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ProductGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ProductContextMenu As System.Windows.Forms.ContextMenuStrip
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
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents FilterPanel As PanelControls.PanelControl
    Friend WithEvents DetailsSplitter As System.Windows.Forms.Splitter
    Friend WithEvents SearchPanel As PanelControls.PanelControl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ListSplitter As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel1 As PanelControls.PanelControl
    Friend WithEvents OpenProductUrlMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFavoriteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShareProductMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyTextBox2 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As HintTextBoxControls.HintTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As HintTextBoxControls.HintTextBox
End Class
End Namespace
