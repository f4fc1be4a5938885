Namespace App.StartPage
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContentPanel1 As PanelControls.PanelControl
    Friend WithEvents Divider1 As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel2 As PanelControls.PanelControl
    Friend WithEvents ContentPanel4 As PanelControls.PanelControl
    Friend WithEvents Divider2 As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel3 As PanelControls.PanelControl
    Friend WithEvents ContentPanel6 As PanelControls.PanelControl
    Friend WithEvents Divider3 As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel5 As PanelControls.PanelControl
    Friend WithEvents ContentPanel9 As PanelControls.PanelControl
    Friend WithEvents Divider5 As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel8 As PanelControls.PanelControl
    Friend WithEvents Divider4 As System.Windows.Forms.Splitter
    Friend WithEvents ContentPanel7 As PanelControls.PanelControl
    Friend WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents ImageButton2 As App.Widgets.ImageCard
    Friend WithEvents ContentPanel10 As PanelControls.PanelControl
    Friend WithEvents ImageButton1 As App.Widgets.ImageCard
    Friend WithEvents CaptionLabel10 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel9 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel8 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel7 As System.Windows.Forms.Label
    Friend WithEvents ImageButton5 As App.Widgets.ImageCard
    Friend WithEvents ImageButton4 As App.Widgets.ImageCard
    Friend WithEvents ImageButton3 As App.Widgets.ImageCard
    Friend WithEvents LayoutGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContentPanel11 As PanelControls.PanelControl
    Friend WithEvents CaptionLabel12 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel11 As System.Windows.Forms.Label
    Friend WithEvents ContentPanel12 As PanelControls.PanelControl
    Friend WithEvents CaptionLabel13 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker

End Class
End Namespace
