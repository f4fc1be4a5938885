' Shows each list entry as a square image followed by its value text, both read by index from
' ItemSource, an image-entry collection tied to the control's Items. New makes the list
' non-editable with variable-height owner drawing and hooks the draw and measure handlers, so
' ComboBox_DrawItem paints the rows.
Option Explicit On
Option Strict On
Namespace Forms.Controls
''' <summary>
''' ComboBox重写扩展-图标列表
''' </summary>
Friend Class OwnerDrawComboBox
    Inherits ComboBox

    Public Sub New()
        Me.DropDownStyle = ComboBoxStyle.DropDownList
        Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
        AddHandler DrawItem, AddressOf ComboBox_DrawItem
        AddHandler MeasureItem, AddressOf ComboBox_MeasureItem
        ItemSource.Items = Me.Items
    End Sub

    ''' <summary>
    ''' 引用
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ItemSource As Widgets.ImageEntryCollection(Of Thumbnails.ImageEntry)

    Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
        ' ItemSource is built here and tied to Items when the base builds its child-control
        ' collection; Mono builds Items only after that, so New ties them again.
        ItemSource = New Widgets.ImageEntryCollection(Of Thumbnails.ImageEntry)
        ItemSource.Items = Me.Items
        AddHandler ItemSource.ItemsChanged, AddressOf ItemSource_ItemsChanged
        Return MyBase.CreateControlsInstance()
    End Function

    Private Sub ItemSource_ItemsChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub ComboBox_MeasureItem(sender As Object, e As MeasureItemEventArgs)
        Dim g As Graphics = Me.CreateGraphics()
        g.Dispose()
    End Sub

    Private Sub ComboBox_DrawItem(sender As Object, e As DrawItemEventArgs)
        '画背景
        e.DrawBackground()
        ' Index is -1 when there is no item to draw, so only the background and the focus
        ' rectangle appear.
        If e.Index <> -1 Then
            Dim entry As Thumbnails.ImageEntry = CType(ItemSource(e.Index), Thumbnails.ImageEntry)
            ' The image is scaled to a square with sides of ItemHeight at the item's left edge.
            ' With ItemHeight 16 and Bounds.X 0 it fills x 0–16, and the text below starts at x
            ' 16.
            e.Graphics.DrawImage(CType(entry.Image, Image), e.Bounds.X, e.Bounds.Y, Me.ItemHeight, Me.ItemHeight)
            e.Graphics.DrawString(CType(ItemSource(e.Index), Thumbnails.ImageEntry).Value.ToString(), Me.Font, Brushes.Black, New Drawing.RectangleF(e.Bounds.X + Me.ItemHeight, e.Bounds.Y, Me.DropDownWidth, Me.ItemHeight))
        End If
        '画焦点矩形，静止就是这个矩形是没有轮廓，焦点状态下才显出来
        e.DrawFocusRectangle()
    End Sub

End Class
End Namespace
