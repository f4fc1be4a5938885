Imports System.Drawing.Drawing2D

Namespace Buttons
    ''' <summary>
    ''' A drawn button: a rounded fill with a glossy top half and its caption. The fill is drawn
    ''' at ButtonOpacity, at HoverOpacity under the mouse and at PressedOpacity while pressed.
    ''' </summary>
    Friend Class CrystalButton
        Inherits System.Windows.Forms.Control

        ''' <summary>
        ''' Default fill colour. OnPaint replaces it with Color.Gray while the control is disabled.
        ''' </summary>
        Private _color As Color = Color.FromArgb(34, 147, 26)
        Private _text As String = ""
        ''' <summary>
        ''' Alpha values are stored as given. OnPaint clamps the chosen one to 0 to 255 before it
        ''' builds the brush, so 300 paints as 255 and -5 paints as 0.
        ''' </summary>
        Private _opacity As Integer = 192
        Private _hoverOpacity As Integer = 255
        Private _pressedOpacity As Integer = 255
        Private _textColor As Color = Color.White
        Private _hover, _pressed As Boolean

        Public Sub New()
            ' UserPaint with AllPaintingInWmPaint leaves all drawing to OnPaint.
            ' OptimizedDoubleBuffer keeps that drawing from flickering.
            ' SupportsTransparentBackColor lets a transparent BackColor show outside the rounded
            ' corners, and ResizeRedraw repaints so the shape follows a new size.
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            Cursor = Cursors.Hand
        End Sub

        ''' <summary>The fill colour.</summary>
        Public Property ButtonColor As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The caption.</summary>
        Public Property ButtonText As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                ' Nothing is stored as an empty string, so the getter and OnPaint never see
                ' Nothing.
                _text = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>The fill's alpha at rest (0 to 255).</summary>
        Public Property ButtonOpacity As Integer
            Get
                Return _opacity
            End Get
            Set(ByVal value As Integer)
                _opacity = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The fill's alpha under the mouse (0 to 255).</summary>
        Public Property HoverOpacity As Integer
            Get
                Return _hoverOpacity
            End Get
            Set(ByVal value As Integer)
                _hoverOpacity = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The fill's alpha while pressed (0 to 255).</summary>
        Public Property PressedOpacity As Integer
            Get
                Return _pressedOpacity
            End Get
            Set(ByVal value As Integer)
                _pressedOpacity = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The caption's colour.</summary>
        Public Property TextColor As Color
            Get
                Return _textColor
            End Get
            Set(ByVal value As Color)
                _textColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            _hover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hover = False
            ' Leaving also clears the pressed look, so a press dragged off the button is not drawn
            ' pressed when the mouse comes back.
            _pressed = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            ' Only the left button gives the pressed look. Other buttons still reach the base
            ' handler.
            If e.Button = MouseButtons.Left Then
                _pressed = True
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            ' Any button release clears the pressed look, whichever button went down.
            _pressed = False
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Pressed wins over hover, and hover wins over rest. A pressed button under the mouse
            ' uses PressedOpacity.
            Dim alpha As Integer = If(_pressed, _pressedOpacity, If(_hover, _hoverOpacity, _opacity))
            Dim fillColor As Color = If(Enabled, _color, Color.Gray)
            ' One pixel is taken off each size so the border pen stays inside the client area. A
            ' 100 by 30 control gives a 99 by 29 path.
            Dim area As New Rectangle(0, 0, Width - 1, Height - 1)
            ' A control one pixel wide or high, or smaller, paints nothing.
            If area.Width <= 0 OrElse area.Height <= 0 Then Return
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            ' The corner radius is at most 8 and never more than half the path height. A height of
            ' 29 gives 8 and a height of 10 gives 5, so short buttons get fully round ends.
            Using path As GraphicsPath = RoundedRectangle(area, Math.Min(8, area.Height \ 2))
                Using fill As New SolidBrush(Color.FromArgb(Math.Max(0, Math.Min(255, alpha)), fillColor))
                    e.Graphics.FillPath(fill, path)
                End Using
                Dim gloss As New Rectangle(area.X, area.Y, area.Width, Math.Max(1, area.Height \ 2))
                ' The shine fades from white at alpha 110, or 40 while pressed, down to alpha 10.
                ' The clip keeps it in the top half, and the path keeps its corners rounded.
                Using shine As New LinearGradientBrush(gloss, Color.FromArgb(If(_pressed, 40, 110), Color.White), Color.FromArgb(10, Color.White), LinearGradientMode.Vertical)
                    e.Graphics.SetClip(gloss)
                    e.Graphics.FillPath(shine, path)
                    e.Graphics.ResetClip()
                End Using
                ' The outline is a darker shade of the fill colour, so a disabled button gets a
                ' dark grey edge.
                Using pen As New Pen(ControlPaint.Dark(fillColor))
                    e.Graphics.DrawPath(pen, path)
                End Using
            End Using
            ' A pressed caption moves one pixel right and one pixel down.
            Dim offset As Integer = If(_pressed, 1, 0)
            TextRenderer.DrawText(e.Graphics, _text, Font, New Rectangle(offset, offset, Width, Height), If(Enabled, _textColor, Color.LightGray), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        End Sub

        Private Shared Function RoundedRectangle(ByVal area As Rectangle, ByVal radius As Integer) As GraphicsPath
            Dim path As New GraphicsPath()
            ' The arcs go clockwise from top-left at 180, 270, 0 and 90 degrees, and CloseFigure
            ' adds the last straight edge. The diameter is at least 1, so AddArc never gets a
            ' zero-size box.
            Dim d As Integer = Math.Max(1, radius * 2)
            path.AddArc(area.X, area.Y, d, d, 180, 90)
            path.AddArc(area.Right - d, area.Y, d, d, 270, 90)
            path.AddArc(area.Right - d, area.Bottom - d, d, d, 0, 90)
            path.AddArc(area.X, area.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function
    End Class
End Namespace
