Namespace Dashboard
    ''' <summary>
    ''' The main window's home tab, which it hosts in its tab host on Load. No part of the program
    ''' says what the page showed, so it is an empty page.
    ''' </summary>
    Friend Class MainForm
        Inherits Form
    End Class
End Namespace
