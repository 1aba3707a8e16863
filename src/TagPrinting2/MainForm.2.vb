Namespace TagPrinting2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods of this partial form class handle the tooltip's events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
