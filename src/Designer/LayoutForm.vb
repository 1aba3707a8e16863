' Declares an empty Friend class LayoutForm with no members.
Namespace Designer
    Friend Class LayoutForm

    End Class
End Namespace
