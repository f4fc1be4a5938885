' Provides a label that the user can drag to a new position with the left button, resize from its
' bottom-right corner, or remove through its context menu. Moving the mouse with no button held
' sets the grip from the pointer position, and the grip sets the cursor. MouseDown records the
' grab point and clears the mode flags. MouseMove then moves or resizes the label according to the
' grip, and MouseUp clears the flags and the grip. Each press also passes the label to the
' late-bound target's Start method.
Namespace Widgets.Drag
    Partial Friend Class DragResizeLabel
        Inherits Label

        Private isMoving As Boolean
        Private isResizing As Boolean
        ''' <summary>
        ''' Grab point in control coordinates. CShort throws OverflowException for values outside
        ''' the Int16 range.
        ''' </summary>
        Private lastX As Int16
        Private lastY As Int16
        Private reservedOffset As Int16
        Private menuItem As ToolStripMenuItem
        Private menuStrip As New ContextMenuStrip
        ''' <summary>
        ''' Start(Me) is called on it late-bound on every mouse press, and any exception is
        ''' swallowed, including the one raised when it is Nothing.
        ''' </summary>
        Public LateBoundTarget As Object
        Private _grip As GripZone = GripZone.None

        ''' <summary>
        ''' AutoSize is turned off so that resizing can set Size directly instead of having the text
        ''' override it.
        ''' </summary>
        Public Sub New()
            BackColor = Color.Tomato
            Cursor = Cursors.SizeAll
            Size = New Size(130, 25)
            Me.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

            Me.menuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.menuItem.Name = "ToolStripMenuItem1"
            Me.menuItem.Text = "文本编辑"
            Me.menuStrip.Items.Clear()
            ' The only menu item clears the text and disposes the label, which removes it from its
            ' parent's controls.
            AddHandler menuItem.Click, AddressOf OnDeleteClick
            Me.menuStrip.Items.Add(Me.menuItem)

            Me.ContextMenuStrip = Me.menuStrip
            Me.AutoSize = False
        End Sub

        Private Sub OnDeleteClick(ByVal sender As Object, ByVal e As EventArgs)
            Me.Text = ""
            Me.Dispose()
        End Sub

        ''' <summary>
        ''' Opposite corners share a diagonal cursor and opposite edges share a straight one. None
        ''' falls back to the move cursor.
        ''' </summary>
        Public Property Grip As GripZone
            Get
                Return _grip
            End Get
            Set(ByVal value As GripZone)
                _grip = value
                Select Case value
                    Case GripZone.Left
                        Me.Cursor = Cursors.SizeWE
                    Case GripZone.TopLeft
                        Me.Cursor = Cursors.SizeNWSE
                    Case GripZone.Top
                        Me.Cursor = Cursors.SizeNS
                    Case GripZone.TopRight
                        Me.Cursor = Cursors.SizeNESW
                    Case GripZone.Right
                        Me.Cursor = Cursors.SizeWE
                    Case GripZone.BottomRight
                        Me.Cursor = Cursors.SizeNWSE
                    Case GripZone.Bottom
                        Me.Cursor = Cursors.SizeNS
                    Case GripZone.BottomLeft
                        Me.Cursor = Cursors.SizeNESW
                    Case Else
                        Me.Cursor = Cursors.SizeAll
                End Select
            End Set
        End Property

        Private Sub ReSizeGripDemo_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
            ' Only the bottom-right corner starts a resize; the other corners and edges keep the current grip.
            ' A drag in progress keeps its grip, so a resize stays a resize when the pointer leaves the corner.
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ElseIf e.Location.X < 6 And e.Location.Y < 6 Then
            ElseIf e.Location.X < 6 And e.Location.Y > Me.Height - 6 Then
            ElseIf e.Location.X > Me.Width - 6 And e.Location.Y > Me.Height - 6 Then
                Me.Grip = GripZone.BottomRight
            ElseIf e.Location.X > Me.Width - 6 And e.Location.Y < 6 Then
            ElseIf e.Location.X < 6 Then
            ElseIf e.Location.X > Me.Width - 6 Then
            ElseIf e.Location.Y < 6 Then
            ElseIf e.Location.Y > Me.Height - 6 Then
            Else
                Me.Grip = GripZone.None
            End If
        End Sub

        Private Sub ReSizeGripDemo_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                lastX = CShort(e.X)
                lastY = CShort(e.Y)
                ' Both flags must be cleared here because hovering with no grip already sets
                ' isMoving, and that would otherwise block a corner resize.
                isMoving = False
                isResizing = False
            End If
            Try
                Me.Focus()
                Me.LateBoundTarget.Start(Me)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' For a move, lastX and lastY are never advanced, because the control moves under the
        ''' pointer and e.X stays near the grab point. For example, grabbed at X 20 with the pointer
        ''' now at 25, the label shifts 5 right, and the pointer is again at X 20 relative to it.
        ''' </summary>
        Private Sub ResizeControl(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
            If Me.Grip = GripZone.None Then
                isMoving = True
                Dim newPoint As New Point
                If e.Button = System.Windows.Forms.MouseButtons.Left And isMoving And Not isResizing Then
                    newPoint.X = DirectCast(sender, Control).Location.X + (e.X - lastX)
                    newPoint.Y = DirectCast(sender, Control).Location.Y + (e.Y - lastY)
                    DirectCast(sender, Control).Location = newPoint
                End If
            Else
                isResizing = True
                If e.Button = System.Windows.Forms.MouseButtons.Left And Not isMoving And isResizing Then
                    Dim newSize As Size
                    ' A dimension stays unchanged when the new value would be 10 or less. The
                    ' control's origin stays put during a resize, so lastX and lastY are advanced
                    ' after each step. For example, width 130, lastX 125 and e.X 135 give width
                    ' 140 and lastX 135.
                    If DirectCast(sender, Control).Size.Width + (e.X - lastX) > 10 Then
                        newSize.Width = DirectCast(sender, Control).Size.Width + (e.X - lastX)
                    Else
                        newSize.Width = DirectCast(sender, Control).Size.Width
                    End If
                    If DirectCast(sender, Control).Size.Height + (e.Y - lastY) > 10 Then
                        newSize.Height = DirectCast(sender, Control).Size.Height + (e.Y - lastY)
                    Else
                        newSize.Height = DirectCast(sender, Control).Size.Height
                    End If
                    DirectCast(sender, Control).Size = newSize
                    lastX = CShort(e.X)
                    lastY = CShort(e.Y)
                End If
            End If
        End Sub

        Private Sub ReSizeGripDemo_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                isMoving = False
                isResizing = False
                ' With the grip reset, a later resize needs a buttonless move over the corner to
                ' set BottomRight again.
                Me.Grip = GripZone.None
            End If
        End Sub
    End Class
End Namespace
