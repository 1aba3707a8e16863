Namespace App.Controls
    ''' <summary>
    ''' A shop tile of ShopBrowser.ShopBrowserForm: a picture that the form fills.
    ''' </summary>
    Friend Class ImageCard
        Inherits PictureBox
    End Class
End Namespace
