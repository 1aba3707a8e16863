Namespace dw
''' <summary>
''' The fourth page of the database upkeep dialog (TabbedDialogs.MainForm). Nothing of this form is
''' left but its name: an empty page.
''' </summary>
Friend Class ColorScheme
    Inherits System.Windows.Forms.Form
End Class
End Namespace
