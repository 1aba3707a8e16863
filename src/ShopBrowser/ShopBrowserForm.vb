Namespace ShopBrowser
Partial Class ShopBrowserForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace
