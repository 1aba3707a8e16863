Namespace fz
    ''' <summary>
    ''' The dialog that the main window's first toolbar button opens. No part of the program says
    ''' what it held, so it is an empty dialog.
    ''' </summary>
    Friend Class FormatRule
        Inherits Form
    End Class
End Namespace
