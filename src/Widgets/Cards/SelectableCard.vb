' SelectableCard is a user control that behaves like a toggle card: it swaps its background among
' normal, hover, pressed and selected images as the mouse moves over it and its child panels and
' label. Every mouse handler reads the shared _IsOn flag to choose between the selected image and
' the hover or normal one. MouseDown records the card's screen position in btnOffset, and MouseUp
' then uses MouseInControl to test the cursor against it, so a press must come before the release
' check. Clicks on any part raise Activated, and the title text and colour reach Label1 only
' during Paint.
Namespace Widgets.Cards
Partial Class SelectableCard : Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' 初始化 SelectableCard 类的新实例
    ''' </summary>
    Public Sub New()
        ' iir has an empty body, so this call does nothing before the designer-generated
        ' InitializeComponent builds the child controls.
        iir(Me)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each state image is stored under a mouse-event name: MouseLeave backs NormalImage,
    ''' MouseEnter backs HoverImage, MouseDown backs PressedImage and MouseUp backs SelectedImage.
    ''' </summary>
    Private btnBgMouseLeave As Image
    Private btnBgMouseEnter As Image
    Private btnBgMouseDown As Image
    Private _panelImage As Image
    Private btnBgMouseUp As Image

#Region "属性"
    ''' <summary>
    ''' The mouse handlers read this flag directly rather than going through IsSelected, so they do
    ''' not trigger its repaint.
    ''' </summary>
    Private _IsOn As Boolean
    ''' <summary>
    ''' 获取或者设置按钮是否按下(开关)
    ''' </summary>
    Public Property IsSelected() As Boolean
        Get
            Return _IsOn
        End Get
        Set(ByVal value As Boolean)
            ' Setting the flag immediately shows the normal image for False or the selected image
            ' for True, without waiting for the mouse to move.
            _IsOn = value
            If _IsOn = False Then
                BackgroundImage = btnBgMouseLeave
            Else
                BackgroundImage = btnBgMouseUp
            End If
            Refresh()
        End Set
    End Property

#End Region

#Region "属性"
    ''' <summary>
    ''' This value is not shown until the Paint handler copies it into Label1, so the setter calls
    ''' Refresh to force that paint.
    ''' </summary>
    Private _text As String = ""
#End Region

#Region "属性"
    Private _textColor As Color = Color.White
#End Region

#Region "属性"
    Private _textAlpha As Integer = 255
#End Region

#Region "属性"
    ''' <summary>
    ''' 获取或设置未选中时的背景图
    ''' </summary>
    Public Property NormalImage() As Image
        Get
            Return btnBgMouseLeave
        End Get
        Set(ByVal value As Image)
            btnBgMouseLeave = value
            Refresh()
            BackgroundImage = btnBgMouseLeave
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置鼠标进入时的背景图
    ''' </summary>
    Public Property HoverImage() As Image
        Get
            Return btnBgMouseEnter
        End Get
        Set(ByVal value As Image)
            btnBgMouseEnter = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置选中时的背景图
    ''' </summary>
    Public Property SelectedImage() As Image
        Get
            Return btnBgMouseUp
        End Get
        Set(ByVal value As Image)
            btnBgMouseUp = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置鼠标按下时的背景图
    ''' </summary>
    Public Property PressedImage() As Image
        Get
            Return btnBgMouseDown
        End Get
        Set(ByVal value As Image)
            btnBgMouseDown = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置图标
    ''' </summary>
    Public Property PanelImage() As Image
        Get
            Return _panelImage
        End Get
        Set(ByVal value As Image)
            _panelImage = value
            Refresh()
            ' The icon is drawn as Panel2's own background, separate from the card's state images.
            Panel2.BackgroundImage = _panelImage
        End Set
    End Property
#End Region

    ''' <summary>
    ''' 获取或设置与控件关联的对话框字符串
    ''' </summary>
    Public Property TitleText() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
            Refresh()
        End Set
    End Property

#Region "属性"
    ''' <summary>
    ''' 获取或设置文本颜色
    ''' </summary>
    Public Property TextColor() As Color
        Get
            Return _textColor
        End Get
        Set(ByVal value As Color)
            _textColor = value
            Refresh()
        End Set
    End Property
#End Region

#Region "属性"
    ''' <summary>
    ''' 获取或设置控件透明度
    ''' </summary>
    Public Property Opacity() As Integer
        Get
            Return _textAlpha
        End Get
        Set(ByVal value As Integer)
            _textAlpha = value
            Refresh()
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The sender is whichever part was clicked, the card itself or one of its children, not
    ''' necessarily the card.
    ''' </summary>
    Friend Event Activated As EventHandler

#Region "父窗体Load事件"

    Private Sub SelectableCard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Double buffering with user painting reduces flicker when BackgroundImage is swapped on
        ' every mouse event.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub
#End Region

    Private btnOffset As Point

#Region "鼠标Down事件"

    ''' <summary>
    ''' The same handler is wired to the card and each child, so pressing anywhere on the card shows
    ''' the pressed image.
    ''' </summary>
    Private Sub myButton_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown, TableLayoutPanel1.MouseDown, Panel1.MouseDown, Label1.MouseDown, Panel2.MouseDown
        BackgroundImage = PressedImage
        ' Saves the screen point of the card's top-left corner, whichever of its parts got the press
        ' (e is relative to that part).
        btnOffset.X = PointToScreen(Point.Empty).X
        btnOffset.Y = PointToScreen(Point.Empty).Y
    End Sub

#End Region

#Region "鼠标Enter事件"

    ''' <summary>
    ''' Moving the pointer from the card onto a child raises Leave on one and Enter on the other, so
    ''' both handlers cover every part and the image stays consistent.
    ''' </summary>
    Private Sub myButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseEnter, TableLayoutPanel1.MouseEnter, Panel1.MouseEnter, Label1.MouseEnter, Panel2.MouseEnter
        If _IsOn Then
            BackgroundImage = SelectedImage
        Else
            BackgroundImage = HoverImage
        End If
    End Sub

#End Region

#Region "鼠标Leave事件"

    Private Sub myButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseLeave, TableLayoutPanel1.MouseLeave, Panel1.MouseLeave, Label1.MouseLeave, Panel2.MouseLeave
        If _IsOn Then
            BackgroundImage = SelectedImage
        Else
            BackgroundImage = NormalImage
        End If
    End Sub

#End Region

#Region "鼠标Up事件"

    Private Sub myButton_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp, TableLayoutPanel1.MouseUp, Panel1.MouseUp, Label1.MouseUp, Panel2.MouseUp
        ' When the button is released outside the card's bounds, nothing is changed here and the
        ' pressed image stays until a Leave or Enter event replaces it.
        If MouseInControl() Then
            If _IsOn Then
                BackgroundImage = SelectedImage
            Else
                BackgroundImage = HoverImage
            End If
        End If
    End Sub

#End Region

#Region "私有方法"
#Region "方法"

    Private Function MouseInControl() As Boolean
        Dim mousePos As Point = System.Windows.Forms.Cursor.Position
        ' For example, a card at screen (100,50) that is 200 by 80 with the cursor at (250,120)
        ' gives offsets 150 and 70, both inside the range, so the result is True; both bounds are
        ' inclusive, so an offset equal to Width or Height also counts as inside.
        If mousePos.X - btnOffset.X >= 0 And mousePos.X - btnOffset.X <= Width Then
            If mousePos.Y - btnOffset.Y >= 0 And mousePos.Y - btnOffset.Y <= Height Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region

#End Region

#Region "重绘事件"

    ''' <summary>
    ''' Copying the text and colour here, rather than in the setters, is why every property setter
    ''' calls Refresh.
    ''' </summary>
    Private Sub myButton_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        Label1.ForeColor = _textColor
        Label1.Text = _text
    End Sub

#End Region

#Region "鼠标Click事件"

    ''' <summary>
    ''' The label uses Click while the other parts use MouseClick, but all of them forward the same
    ''' Activated event.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.Click
        RaiseEvent Activated(sender, e)
    End Sub

    Private Sub myButton_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseClick
        RaiseEvent Activated(sender, e)
    End Sub

    Private Sub Panel2_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel2.MouseClick
        RaiseEvent Activated(sender, e)
    End Sub

    Private Sub TableLayoutPanel1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TableLayoutPanel1.MouseClick
        RaiseEvent Activated(sender, e)
    End Sub

    Private Sub Panel1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseClick
        RaiseEvent Activated(sender, e)
    End Sub

#End Region

    ''' <summary>
    ''' Takes any object and returns without using it.
    ''' </summary>
    Friend Shared Sub iir(ByVal o As Object)
    End Sub

End Class
End Namespace
