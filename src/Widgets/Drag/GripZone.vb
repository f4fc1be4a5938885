Namespace Widgets.Drag
    ''' <summary>The edge or corner of a label under the mouse; None where no grip is.</summary>
    Friend Enum GripZone
        None
        Left
        TopLeft
        Top
        TopRight
        Right
        BottomRight
        Bottom
        BottomLeft
    End Enum
End Namespace
