Namespace ci
''' <summary>
''' Module 6 of ClientUi.MainForm. Nothing of this form is left but its name: an empty page.
''' </summary>
Friend Class HeaderModel
    Inherits System.Windows.Forms.Form
End Class
End Namespace
