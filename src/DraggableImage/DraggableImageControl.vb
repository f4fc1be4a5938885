Namespace DraggableImage
Class DraggableImageControl
    Private purePic As Image ' 当鼠标不在的背景图片
    Public Property NormalImage() As Image
        Get
            Return purePic
        End Get
        Set(ByVal value As Image)
            ' The image setters only repaint; BackgroundImage takes the new image at the next
            ' mouse enter, leave, down or up.
            purePic = value
            Refresh()
        End Set
    End Property
    Private onPic As Image ' 当鼠标在时的背布图片
    Public Property HoverImage() As Image
        Get
            Return onPic
        End Get
        Set(ByVal value As Image)
            onPic = value
            Refresh()
        End Set
    End Property
    Private downPic As Image ' 当鼠标按下时的背景图片
    Public Property PressedImage() As Image
        Get
            Return downPic
        End Get
        Set(ByVal value As Image)
            downPic = value
            Refresh()
        End Set
    End Property
    Private captionText As String = ""
    Public Property Caption() As String
        Get
            Return captionText
        End Get
        Set(ByVal value As String)
            captionText = value
            Refresh()
        End Set
    End Property
    Private fcolor As Color = Color.White
    Public Property TintColor() As Color
        Get
            Return fcolor
        End Get
        Set(ByVal value As Color)
            fcolor = value
            Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Starts at 255.
    ''' </summary>
    Private opacityValue As Integer = &HFF
    Public Property Opacity() As Integer
        Get
            Return opacityValue
        End Get
        Set(ByVal value As Integer)
            opacityValue = value
            Refresh()
        End Set
    End Property

    Public Sub New()

        ' 此调用是设计器所需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ' 当鼠标离开时，恢复背景图
    Private Sub DraggableImageControl_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        BackgroundImage = Me.NormalImage
    End Sub

    Private Sub DraggableImageControl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        ' If the release happens outside the control, the pressed image stays until MouseLeave
        ' restores NormalImage.
        If IsCursorInside() Then
            BackgroundImage = Me.HoverImage
        End If
    End Sub

    ' 当鼠标按下时，改变背景
    Private Sub DraggableImageControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        BackgroundImage = Me.PressedImage
        ' Cursor.Position is in screen coordinates and e.X/e.Y are relative to the control, so the
        ' difference is the control's top-left corner on screen; for example, a cursor at
        ' (500,300) with e at (20,10) gives (480,290).
        oldLocation.X = Cursor.Position.X - e.X
        oldLocation.Y = Cursor.Position.Y - e.Y
    End Sub

    ' 当鼠标进入时，改变背景
    Private Sub DraggableImageControl_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        BackgroundImage = Me.HoverImage
    End Sub
    ''' <summary>
    ''' Set only in MouseDown and read by IsCursorInside, so it is (0,0) until the first press.
    ''' </summary>
    Private oldLocation As Point ' 记录鼠标点下时的位置

    ''' <summary>
    ''' Checks the current screen cursor against the control's corner recorded at MouseDown, so the
    ''' answer is only right while the control stays where it was when pressed.
    ''' </summary>
    Private Function IsCursorInside() As Boolean
        Dim c As Point = Cursor.Position
        ' Both bounds are inclusive. With the corner at X 480 and a Width of 100, a cursor at X
        ' 585 gives 105, which is past 100, so the cursor counts as outside.
        Dim insideX As Boolean = (c.X - oldLocation.X >= 0) And (c.X - oldLocation.X <= Me.Width)
        Dim insideY As Boolean = (c.Y - oldLocation.Y >= 0) And (c.Y - oldLocation.Y <= Me.Height)
        Dim isInside As Boolean = False
        If insideX Then
            If insideY Then
                isInside = True
            Else
                isInside = False
            End If
        Else
            isInside = False
        End If

        Return isInside
    End Function

End Class
End Namespace
