Namespace ProgressControls
    ''' <summary>
    ''' The loading box that a page shows while its worker runs: a title, a message and a value
    ''' drawn over the box's background image.
    ''' </summary>
    Friend Class ProgressControl
        Inherits System.Windows.Forms.Control

        ''' <summary>
        ''' The value is drawn only when no message is set and the value is above zero.
        ''' </summary>
        Private _value As Long
        Private _title As String = ""
        Private _message As String = ""

        Public Sub New()
            ' With UserPaint and AllPaintingInWmPaint, all drawing happens in OnPaint. Double
            ' buffering keeps the repaint after every setter's Invalidate from flickering.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
            BackgroundImageLayout = ImageLayout.Stretch
        End Sub

        Public Property ProgressValue As Long
            Get
                Return _value
            End Get
            Set(ByVal value As Long)
                _value = value
                Invalidate()
            End Set
        End Property

        Public Property ProgressTitle As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as "", so OnPaint always has a string to compare and draw.
                _title = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property ProgressMessage As String
            Get
                Return _message
            End Get
            Set(ByVal value As String)
                _message = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Sub SetValue(ByVal value As Object)
            ' CLng throws on text that is not numeric. It rounds halves to even, so 2.5 becomes 2.
            ProgressValue = CLng(value)
        End Sub

        Public Sub SetTitle(ByVal value As String)
            ProgressTitle = value
        End Sub

        Public Sub SetMessage(ByVal value As String)
            ProgressMessage = value
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim area As Rectangle = ClientRectangle
            Using border As New Pen(Color.FromArgb(34, 147, 26))
                ' The rectangle is sized Width-1 by Height-1 so that its right and bottom edges
                ' stay inside the client area.
                e.Graphics.DrawRectangle(border, 0, 0, area.Width - 1, area.Height - 1)
            End Using
            Dim line As Integer = Font.Height + 4
            TextRenderer.DrawText(e.Graphics, _title, Font, New Rectangle(0, area.Height \ 2 - line, area.Width, line), ForeColor, TextFormatFlags.HorizontalCenter)
            ' A non-empty message takes priority. Without one, a value of 42 shows "42", while
            ' zero or a negative value shows nothing.
            Dim text As String = If(_message = "", If(_value > 0, CStr(_value), ""), _message)
            TextRenderer.DrawText(e.Graphics, text, Font, New Rectangle(0, area.Height \ 2, area.Width, line), ForeColor, TextFormatFlags.HorizontalCenter)
        End Sub
    End Class
End Namespace
