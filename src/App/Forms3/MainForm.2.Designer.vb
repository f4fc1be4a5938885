Namespace App.Forms3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyPanel1 As bp.PanelControl
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel2 As bp.PanelControl
    Friend WithEvents MyPanel4 As bp.PanelControl
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel3 As bp.PanelControl
    Friend WithEvents MyPanel6 As bp.PanelControl
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel5 As bp.PanelControl
    Friend WithEvents MyPanel9 As bp.PanelControl
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel8 As bp.PanelControl
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel7 As bp.PanelControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PngButtonLable2 As App.Widgets.ImageCard
    Friend WithEvents MyPanel10 As bp.PanelControl
    Friend WithEvents PngButtonLable1 As App.Widgets.ImageCard
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PngButtonLable5 As App.Widgets.ImageCard
    Friend WithEvents PngButtonLable4 As App.Widgets.ImageCard
    Friend WithEvents PngButtonLable3 As App.Widgets.ImageCard
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MyPanel11 As bp.PanelControl
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MyPanel12 As bp.PanelControl
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker

End Class
End Namespace
