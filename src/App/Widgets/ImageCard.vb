' An image card control with a caption label. It swaps its background between normal, hover and
' pressed images as the mouse enters, leaves, presses and releases, on the card and on its label
' alike, and raises Selected when either is clicked. Property setters only store values and call
' Refresh. The Paint handler then copies the caption text, colour and label height onto Label1, so
' those settings take effect at the next paint. The release handler chooses the hover image by
' comparing the cursor with the screen corner saved at press time, so it depends on a press having
' come first.
Namespace App.Widgets
    Friend Class ImageCard
        Private Sub ImageCard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        End Sub


#Region "声明用到的变量"

#Region "范围内用到的变量"

        '自定义属性变量
        Private mNormalImg, mHoverImg, mPressedImg As Object
        Private mText As String = ""
        Private mTextColor As Color = Color.White

        '标题透明度和高度
        Private mOpacity As Integer = 255
        Private mLabelHeight As Integer = 46

        ''' <summary>
        ''' Screen coordinates of the card's top-left corner, filled on each mouse press and read
        ''' only by MouseOn.
        ''' </summary>
        Private prePosition As Point


#End Region

#End Region

#Region "自定义属性"

        Public Property LabelHeight As Integer
            Get
                Return mLabelHeight
            End Get
            Set(ByVal value As Integer)
                mLabelHeight = value
                Me.Refresh()
            End Set
        End Property


        ''' <summary>
        ''' 标题的默认图片
        ''' </summary>
        Public Property NormalImage As Image
            Get
                Return mNormalImg
            End Get
            Set(ByVal Value As Image)
                mNormalImg = Value
                Me.Refresh()
                ' Only the normal image is shown at once; the hover and pressed setters just store
                ' their images, which appear at the next matching mouse event.
                Me.BackgroundImage = mNormalImg
            End Set
        End Property

        ''' <summary>
        ''' 标题的鼠标经过的图片
        ''' </summary>
        Public Property HoverImage As Image
            Get
                Return mHoverImg
            End Get
            Set(ByVal Value As Image)
                mHoverImg = Value
                Me.Refresh()
            End Set
        End Property

        ''' <summary>
        ''' 标题的鼠标按下的图片
        ''' </summary>
        Public Property PressedImage As Image
            Get
                Return mPressedImg
            End Get
            Set(ByVal Value As Image)
                mPressedImg = Value
                Me.Refresh()
            End Set
        End Property
        ''' <summary>
        ''' 标题内容
        ''' </summary>
        Public Property Caption As String
            Get
                Return mText
            End Get
            Set(ByVal Value As String)
                mText = Value
                Me.Refresh()
            End Set
        End Property
        ''' <summary>
        ''' 标题文字颜色
        ''' </summary>
        Public Property TextColor As Color
            Get
                Return mTextColor
            End Get
            Set(ByVal Value As Color)
                mTextColor = Value
                Me.Refresh()
            End Set
        End Property

        Public Property Opacity As Integer
            Get
                Return mOpacity
            End Get
            Set(ByVal Value As Integer)
                mOpacity = Value
                Me.Refresh()
            End Set
        End Property



#End Region

#Region "定义内部事件"

        ''' <summary>
        ''' Raised for each click, with sender being Label1 or the card itself depending on where
        ''' the click landed.
        ''' </summary>
        Friend Event Selected As EventHandler

        Private Sub myLable_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown
            Me.BackgroundImage = Me.PressedImage
            ' Saves the screen position of the card's top-left corner, also when the press is on the
            ' caption label (e is relative to the label then).
            prePosition.X = Me.PointToScreen(Point.Empty).X
            prePosition.Y = Me.PointToScreen(Point.Empty).Y
        End Sub
        Private Sub myLable_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter, Label1.MouseEnter
            Me.BackgroundImage = Me.HoverImage
        End Sub
        Private Sub myLable_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave, Label1.MouseLeave
            Me.BackgroundImage = Me.NormalImage
        End Sub
        ''' <summary>
        ''' When the release happens outside the card, the background is not changed here and keeps
        ''' the image last set.
        ''' </summary>
        Private Sub myLable_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Label1.MouseUp
            Dim MouseIsIN As Boolean = MouseOn()
            If MouseIsIN = True Then
                Me.BackgroundImage = Me.HoverImage
            End If
        End Sub


        Private Function MouseOn() As Boolean
            Dim MouseIsIN As Boolean = False
            Dim p = System.Windows.Forms.Cursor.Position
            ' Both edges count as inside. With the corner at (100, 200), Width 80 and Height 40, a
            ' cursor at (180, 240) gives differences of 80 and 40 and returns True, while a cursor
            ' at (181, 240) returns False.
            Dim flagW As Boolean = (p.X - prePosition.X) >= 0 And (p.X - prePosition.X) <= Me.Width
            Dim flagH As Boolean = (p.Y - prePosition.Y) >= 0 And (p.Y - prePosition.Y) <= Me.Height
            If flagW = True And flagH = True Then
                MouseIsIN = True
            End If
            Return MouseIsIN
        End Function

        ''' <summary>
        ''' Runs on every repaint and reapplies the stored values to Label1; each property setter
        ''' depends on its Refresh call to reach this point.
        ''' </summary>
        Private Sub UserControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
            Label1.ForeColor = mTextColor
            Label1.Height = mLabelHeight
            Label1.Text = mText
        End Sub

        Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.Click
            RaiseEvent Selected(sender, e)
        End Sub

        Private Sub myLable_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
            RaiseEvent Selected(sender, e)
        End Sub

#End Region

    End Class
End Namespace
