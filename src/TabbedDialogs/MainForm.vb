' Builds the form's tabbed interface: one handler gives every tab an eight-point outline, and the
' load handler adds four pages to TabControl1.TabHost. Each page is added at most once, because
' its boolean flag is set right after its AddPage call. The page objects and their AddPage results
' are kept in public fields.
Namespace TabbedDialogs
Partial Class MainForm

    Public _pageHandler As Object
    Public _pageHandlerResult As Object
    Public _wasLoaded As Boolean
    Public _fontSettings As Object
    Public _fontSettingsResult As Object
    Public _flagged As Boolean
    Public _imageList As Object
    Public _imageListResult As Object
    Public _isClosing As Boolean
    Public _toolbarState As Object
    Public _toolbarStateResult As Object
    Public _isLocked As Boolean

    Private Sub TabControl1_TabSelected(ByVal sender As Object, ByVal e As i.TabControlHost.TabShape) Handles TabControl1.CreateTabShape
        ' Resize to eight points to fit the outline below. The points run from the lower-left (y
        ' 19) up a slanted edge to a flat top and back down; for Width 100, the top edge spans x
        ' 13 to 87.
        Array.Resize(e.Points, 8)
        e.Points(0) = New Point(0, 19)
        e.Points(1) = New Point(7, 5)
        e.Points(2) = New Point(10, 2)
        e.Points(3) = New Point(13, 0)
        e.Points(4) = New Point(e.Width - 13, 0)
        e.Points(5) = New Point(e.Width - 10, 2)
        e.Points(6) = New Point(e.Width - 7, 5)
        e.Points(7) = New Point(e.Width, 19)
    End Sub

#Region "窗体装载"
    '****************************************************************************************************
    '窗体装载
    '****************************************************************************************************
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        ' Pages are added in this order: dv.MainForm, du.ImageList2, ExportTools.ExportForm,
        ' dw.ColorScheme. The flags stop a repeated Load from adding duplicates.
        If Not _isLocked Then
            _toolbarState = New dv.MainForm()
            _toolbarStateResult = TabControl1.TabHost.AddPage(_toolbarState)
            _isLocked = True
        End If
        Me.Refresh()
        If Not _isClosing Then
            _imageList = New du.ImageList2()
            _imageListResult = TabControl1.TabHost.AddPage(_imageList)
            _isClosing = True
        End If
        If Not _flagged Then
            _fontSettings = New ExportTools.ExportForm()
            _fontSettingsResult = TabControl1.TabHost.AddPage(_fontSettings)
            _flagged = True
        End If
        If Not _wasLoaded Then
            _pageHandler = New dw.ColorScheme()
            _pageHandlerResult = TabControl1.TabHost.AddPage(_pageHandler)
            _wasLoaded = True
        End If
        ' Full opacity is set only after every page has been added.
        Me.Opacity = 1
    End Sub
#End Region

End Class
End Namespace
