Namespace App.DataMonitor
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents _worker As System.ComponentModel.BackgroundWorker

    Friend WithEvents MyProgress1 As bq.ProgressControl

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    Friend WithEvents MyPanel3 As bp.PanelControl

    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter

    Friend WithEvents _hintTips As System.Windows.Forms.ToolTip

    Friend WithEvents PngButton1 As DraggableImage.DraggableImageControl

    Friend WithEvents Label9 As System.Windows.Forms.Label

    Friend WithEvents MyPanel2 As bp.PanelControl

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

    Friend WithEvents MyPanel1 As bp.PanelControl

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    Friend WithEvents 打开商品网址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents 添加收藏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents _refreshTimer As System.Windows.Forms.Timer
End Class
End Namespace
