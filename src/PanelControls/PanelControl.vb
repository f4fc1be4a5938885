Namespace PanelControls
    ''' <summary>The program's panel: a Panel that the designers lay out and dock.</summary>
    Friend Class PanelControl
        Inherits System.Windows.Forms.Panel

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub
    End Class
End Namespace
