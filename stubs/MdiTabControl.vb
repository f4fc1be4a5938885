' Stand-in for MdiTabControl, a tab host of forms from a library that no registry serves.
' It hosts for real: TabPages.Add(form) shows the form in a new selected tab, SetToTabPackShow
' brings a tab forward, and each tab's close button closes its form and removes the tab.
' The colour and size properties are kept as the designer sets them; the tabs draw plainly.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace MdiTabControl
    Public Class TabControl
        Inherits System.Windows.Forms.UserControl

        ''' <summary>The designer sets only the value 2.</summary>
        Public Enum Weight
            Normal = 2
        End Enum

        Public Class GetTabRegionEventArgs
            Inherits EventArgs
            Public Points As Point()
            Public ReadOnly TabHeight As Integer
            Public Sub New(ByVal points As Point(), ByVal tabHeight As Integer)
                Me.Points = points
                Me.TabHeight = tabHeight
            End Sub
        End Class

        Public Delegate Sub GetTabRegionEventHandler(ByVal sender As Object, ByVal e As GetTabRegionEventArgs)
        Public Event GetTabRegion As GetTabRegionEventHandler

        Public Class TabPageCollection
            Inherits System.Collections.ObjectModel.Collection(Of TabPage)
            Private ReadOnly _owner As TabControl
            Friend Sub New(ByVal owner As TabControl)
                _owner = owner
            End Sub

            ''' <summary>Shows the form in a new tab, selects it and returns its page.</summary>
            Public Overloads Function Add(ByVal form As Form) As TabPage
                Dim page As New TabPage(_owner, form)
                MyBase.Add(page)
                _owner.Attach(page)
                SetToTabPackShow(page)
                Return page
            End Function

            ''' <summary>Brings the page's tab forward.</summary>
            Public Sub SetToTabPackShow(ByVal page As TabPage)
                _owner.SelectedTab = page
            End Sub
        End Class

        Private ReadOnly _strip As New FlowLayoutPanel()
        Private ReadOnly _body As New Panel()
        Private ReadOnly _pages As TabPageCollection
        Private _selected As TabPage

        Public Sub New()
            _pages = New TabPageCollection(Me)
            _strip.Dock = DockStyle.Top
            _strip.WrapContents = False
            _strip.BackColor = Color.Transparent
            _body.Dock = DockStyle.Fill
            Controls.Add(_body)
            Controls.Add(_strip)
            TabHeight = 25
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property TabPages As TabPageCollection
            Get
                Return _pages
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SelectedTab As TabPage
            Get
                Return _selected
            End Get
            Set(ByVal value As TabPage)
                _selected = value
                For Each page As TabPage In _pages
                    page.Visible = page Is value
                    page.Header.Invalidate()
                Next
                If value IsNot Nothing Then value.BringToFront()
                _strip.Invalidate(True)
            End Set
        End Property

        Private _tabHeight As Integer
        Public Property TabHeight As Integer
            Get
                Return _tabHeight
            End Get
            Set(ByVal value As Integer)
                _tabHeight = value
                _strip.Height = value + 2
            End Set
        End Property

        Public Property BackHighColor As Color
        Public Property BackLowColor As Color
        Public Property BorderColor As Color
        Public Property BorderColorDisabled As Color
        Public Property CloseButtonVisible As Boolean
        Public Property ControlButtonBackHighColor As Color
        Public Property ControlButtonBackLowColor As Color
        Public Property ControlButtonBorderColor As Color
        Public Property ControlButtonForeColor As Color
        Public Property ForeColorDisabled As Color
        Public Property MenuRenderer As ToolStripProfessionalRenderer
        Public Property RenderMode As ToolStripRenderMode
        Public Property SmoothingMode As SmoothingMode
        Public Property TabBackHighColor As Color = Color.White
        Public Property TabBackHighColorDisabled As Color = Color.WhiteSmoke
        Public Property TabBackLowColor As Color = Color.White
        Public Property TabBackLowColorDisabled As Color = Color.LightGray
        Public Property TabBorderEnhanced As Boolean
        Public Property TabBorderEnhanceWeight As Weight
        Public Property TabCloseButtonBackHighColor As Color
        Public Property TabCloseButtonBackHighColorDisabled As Color
        Public Property TabCloseButtonBackHighColorHot As Color
        Public Property TabCloseButtonBackLowColor As Color
        Public Property TabCloseButtonBackLowColorDisabled As Color
        Public Property TabCloseButtonBackLowColorHot As Color
        Public Property TabCloseButtonBorderColor As Color
        Public Property TabCloseButtonBorderColorDisabled As Color
        Public Property TabCloseButtonBorderColorHot As Color
        Public Property TabCloseButtonForeColor As Color
        Public Property TabCloseButtonForeColorDisabled As Color
        Public Property TabCloseButtonForeColorHot As Color
        Public Property TabCloseButtonImage As Image
        Public Property TabCloseButtonImageDisabled As Image
        Public Property TabCloseButtonImageHot As Image
        Public Property TabCloseButtonSize As Size = New Size(14, 14)
        Public Property TabIconSize As Size
        Public Property TabOffset As Integer
        Public Property TabPadLeft As Integer
        Public Property TabTop As Integer
        Public Property TopSeparator As Boolean

        Private Sub Attach(ByVal page As TabPage)
            _body.Controls.Add(page)
            _strip.Controls.Add(page.Header)
        End Sub

        Friend Sub Detach(ByVal page As TabPage)
            Dim index As Integer = _pages.IndexOf(page)
            _pages.Remove(page)
            _strip.Controls.Remove(page.Header)
            _body.Controls.Remove(page)
            If _selected Is page Then
                SelectedTab = If(_pages.Count = 0, Nothing, _pages(Math.Min(index, _pages.Count - 1)))
            End If
        End Sub

        ''' <summary>Asks the GetTabRegion handlers for the outline of a tab.</summary>
        Friend Function TabRegion(ByVal width As Integer) As Point()
            Dim points As Point() = {New Point(0, TabHeight), New Point(0, 0), New Point(width, 0), New Point(width, TabHeight)}
            Dim e As New GetTabRegionEventArgs(points, TabHeight)
            RaiseEvent GetTabRegion(Me, e)
            Return e.Points
        End Function
    End Class

    Public Class TabPage
        Inherits System.Windows.Forms.Panel

        Private ReadOnly _owner As TabControl
        Public ReadOnly Form As Form
        Friend ReadOnly Header As New TabHeader(Me)

        Friend Sub New(ByVal owner As TabControl, ByVal form As Form)
            _owner = owner
            Me.Form = form
            Dock = DockStyle.Fill
            form.TopLevel = False
            form.FormBorderStyle = FormBorderStyle.None
            form.Dock = DockStyle.Fill
            Controls.Add(form)
            Header.Size = New Size(80, owner.TabHeight)
            Header.Text = form.Text
            AddHandler form.FormClosed, Sub(s, e) _owner.Detach(Me)
            form.Show()
        End Sub

        Friend ReadOnly Property Owner As TabControl
            Get
                Return _owner
            End Get
        End Property

        ''' <summary>The tab's close button: closes the form, whose closing removes the tab.</summary>
        Public Sub CloseTab()
            Form.Close()
        End Sub
    End Class

    Friend Class TabHeader
        Inherits System.Windows.Forms.Control

        Private ReadOnly _page As TabPage

        Friend Sub New(ByVal page As TabPage)
            _page = page
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            BackColor = Color.Transparent
            Margin = New Padding(0, 1, 2, 0)
        End Sub

        Private ReadOnly Property CloseBox As Rectangle
            Get
                Dim size As Size = _page.Owner.TabCloseButtonSize
                Return New Rectangle(Width - size.Width - 4, (Height - size.Height) \ 2, size.Width, size.Height)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim owner As TabControl = _page.Owner
            Dim textWidth As Integer = TextRenderer.MeasureText(If(Text = "", " ", Text), owner.Font).Width
            Size = New Size(Math.Max(80, owner.TabPadLeft + textWidth + owner.TabCloseButtonSize.Width + 12), owner.TabHeight)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim owner As TabControl = _page.Owner
            Dim selected As Boolean = owner.SelectedTab Is _page
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Using path As New GraphicsPath()
                path.AddPolygon(owner.TabRegion(Width - 1))
                Using fill As New SolidBrush(If(selected, owner.TabBackHighColor, owner.TabBackLowColorDisabled))
                    e.Graphics.FillPath(fill, path)
                End Using
                Using pen As New Pen(If(selected, Color.Gray, Color.DarkGray))
                    e.Graphics.DrawPath(pen, path)
                End Using
            End Using
            TextRenderer.DrawText(e.Graphics, Text, owner.Font, New Point(owner.TabPadLeft \ 2, (Height - owner.Font.Height) \ 2), owner.ForeColor)
            If owner.CloseButtonVisible Then
                Dim box As Rectangle = CloseBox
                Using fill As New SolidBrush(owner.TabCloseButtonBackLowColor)
                    e.Graphics.FillRectangle(fill, box)
                End Using
                Using pen As New Pen(owner.TabCloseButtonForeColor, 2)
                    e.Graphics.DrawLine(pen, box.Left + 3, box.Top + 3, box.Right - 3, box.Bottom - 3)
                    e.Graphics.DrawLine(pen, box.Right - 3, box.Top + 3, box.Left + 3, box.Bottom - 3)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If _page.Owner.CloseButtonVisible AndAlso CloseBox.Contains(e.Location) Then
                _page.CloseTab()
            Else
                _page.Owner.TabPages.SetToTabPackShow(_page)
            End If
        End Sub
    End Class
End Namespace
