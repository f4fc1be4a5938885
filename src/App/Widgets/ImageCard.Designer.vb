Namespace App.Widgets
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class ImageCard
        Inherits System.Windows.Forms.UserControl

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'Label1
            '
            Me.Label1.AutoEllipsis = True
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Label1.Location = New System.Drawing.Point(0, 57)
            Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(91, 34)
            Me.Label1.TabIndex = 1
            Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'ImageCard
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.BackColor = System.Drawing.Color.Transparent
            Me.Controls.Add(Me.Label1)
            Me.DoubleBuffered = True
            Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Name = "ImageCard"
            Me.Size = New System.Drawing.Size(91, 91)
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents Label1 As System.Windows.Forms.Label
    End Class
End Namespace
