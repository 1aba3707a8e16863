Namespace TagPrinting3
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

End Class
End Namespace
