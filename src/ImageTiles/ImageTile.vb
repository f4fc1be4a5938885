' Shows a clickable tile whose own background and the background of its child panel switch between
' normal, hover and pressed image pairs as the mouse enters, presses, releases and leaves the
' control, the panel or the label. Property setters store a value and call Refresh, and the Paint
' handler then copies the caption, text color and label height onto the label. A click on any of
' the three parts raises Selected. MouseDown records the tile's screen origin, which MouseUp needs
' to tell whether the button was released over the tile.
Namespace ImageTiles
Partial Friend Class ImageTile
    Inherits System.Windows.Forms.UserControl

    Private normalImg As Image
    Private hoverImg As Image
    Private pressedImg As Image
    Private panelNormalImg As Image
    Private panelHoverImg As Image
    Private panelPressedImg As Image
    ''' <summary>
    ''' Caption text, copied to Label1 on each paint rather than when it is set.
    ''' </summary>
    Private onText As String = ""
    Private textColorValue As Color = Color.White
    Private alphaValue As Integer = 255
    ''' <summary>
    ''' Label height in pixels, applied to Label1 in the Paint handler; defaults to 46.
    ''' </summary>
    Private onheight As Integer = 46

    Sub New()
        InitializeComponent()
    End Sub

    Public Property LabelHeight() As Integer
        Get
            Return onheight
        End Get
        Set(ByVal value As Integer)
            onheight = value
            ' Refresh forces a repaint, and the repaint is where win_Paint pushes the new height
            ' onto Label1.
            Me.Refresh()
        End Set
    End Property

    Public Property NormalImage() As Image
        Get
            Return normalImg
        End Get
        Set(ByVal value As Image)
            ' Image setters change only the stored field; the displayed background changes at the
            ' next Load or mouse event, because Refresh does not reassign BackgroundImage.
            normalImg = value
            Me.Refresh()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return hoverImg
        End Get
        Set(ByVal value As Image)
            hoverImg = value
            Me.Refresh()
        End Set
    End Property

    Public Property PressedImage() As Image
        Get
            Return pressedImg
        End Get
        Set(ByVal value As Image)
            pressedImg = value
            Me.Refresh()
        End Set
    End Property

    Public Property PanelNormalImage() As Image
        Get
            Return panelNormalImg
        End Get
        Set(ByVal value As Image)
            panelNormalImg = value
            Me.Refresh()
        End Set
    End Property

    Public Property PanelHoverImage() As Image
        Get
            Return panelHoverImg
        End Get
        Set(ByVal value As Image)
            panelHoverImg = value
            Me.Refresh()
        End Set
    End Property

    Public Property PanelPressedImage() As Image
        Get
            Return panelPressedImg
        End Get
        Set(ByVal value As Image)
            panelPressedImg = value
            Me.Refresh()
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return onText
        End Get
        Set(ByVal value As String)
            onText = value
            Me.Refresh()
        End Set
    End Property

    Public Property TextColor() As Color
        Get
            Return textColorValue
        End Get
        Set(ByVal value As Color)
            textColorValue = value
            Me.Refresh()
        End Set
    End Property

    Public Property Alpha() As Integer
        Get
            Return alphaValue
        End Get
        Set(ByVal value As Integer)
            alphaValue = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' The sender is whichever part was clicked, so handlers cannot rely on it being the ImageTile
    ''' itself.
    ''' </summary>
    Friend Event Selected As EventHandler

    ''' <summary>
    ''' Screen coordinates of the tile's top-left corner at the last press; stays at Point.Empty
    ''' until the first MouseDown.
    ''' </summary>
    Private pressOrigin As Point

    ''' <summary>
    ''' The resting state pairs NormalImage with PanelNormalImage on the panel, the same pair MouseLeave
    ''' restores.
    ''' </summary>
    Private Sub ImageTile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = NormalImage
        Panel1.BackgroundImage = PanelNormalImage
    End Sub

    Private Sub win_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, Panel1.MouseDown, Label1.MouseDown
        Me.BackgroundImage = PressedImage
        Panel1.BackgroundImage = PanelPressedImage
        ' Stores the screen position of the tile's origin, whichever of its parts got the press (e
        ' is relative to that part).
        pressOrigin.X = Me.PointToScreen(Point.Empty).X
        pressOrigin.Y = Me.PointToScreen(Point.Empty).Y
    End Sub

    Private Sub win_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, Panel1.MouseEnter, Label1.MouseEnter
        Me.BackgroundImage = HoverImage
        Panel1.BackgroundImage = PanelHoverImage
    End Sub

    Private Sub win_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, Panel1.MouseLeave, Label1.MouseLeave
        Me.BackgroundImage = NormalImage
        Panel1.BackgroundImage = PanelNormalImage
    End Sub

    Private Sub win_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, Panel1.MouseUp, Label1.MouseUp
        ' When the release is outside the tile, this handler leaves the pressed pair showing until
        ' another mouse event replaces it.
        If IsCursorInside() Then
            Me.BackgroundImage = HoverImage
            Panel1.BackgroundImage = PanelHoverImage
        End If
    End Sub

    ''' <summary>
    ''' Tests the current cursor against the rectangle recorded at MouseDown, inclusive on both
    ''' edges: with an origin of (100,200) and a size of 80x60, a cursor at (180,260) counts as
    ''' inside and one at (181,260) does not. If the tile moved after the press, the old origin is
    ''' still used.
    ''' </summary>
    Private Function IsCursorInside() As Boolean
        Dim ip As Point = System.Windows.Forms.Cursor.Position

        If ip.X - pressOrigin.X >= 0 And ip.X - pressOrigin.X <= Width Then
            If ip.Y - pressOrigin.Y >= 0 And ip.Y - pressOrigin.Y <= Height Then
                ' Assigning to the function name sets the result, which the final Return passes
                ' back.
                IsCursorInside = True
            Else
                IsCursorInside = False
            End If
        Else
            IsCursorInside = False
        End If
        Return IsCursorInside
    End Function

#Region "重绘事件"

    ''' <summary>
    ''' The label's text, color and height are set here on every paint, so any change made directly
    ''' to Label1 is overwritten at the next repaint.
    ''' </summary>
    Private Sub win_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Label1.Height = onheight
        Label1.ForeColor = textColorValue
        Label1.Text = onText
    End Sub
#End Region

    Private Sub L1Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        RaiseEvent Selected(sender, e)
    End Sub

    ''' <summary>
    ''' A click on the control itself passes MouseEventArgs, while panel and label clicks pass plain
    ''' EventArgs.
    ''' </summary>
    Private Sub win_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        RaiseEvent Selected(sender, e)
    End Sub

    Private Sub Panel1Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        RaiseEvent Selected(sender, e)
    End Sub
End Class
End Namespace
