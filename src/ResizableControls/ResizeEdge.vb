Namespace ResizableControls
    ''' <summary>
    ''' The edge or corner of a ResizableLabel that the mouse is dragging.
    ''' </summary>
    Friend Enum ResizeEdge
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
