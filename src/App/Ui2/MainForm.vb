' A form that hosts two pages in a tab control, adding a page built from App.Forms2.MainForm and
' then a PrinterSettingsForm page on load, each behind its own Boolean guard so a repeated Load
' adds no duplicate. It also gives every tab a custom outline and closes when PngButton1 is
' clicked.
Namespace App.Ui2
Class MainForm
    Public _model As Object
    Public _view As Object
    Public _isLoaded As Boolean
    Public _presenter As Object
    Public _handler As Object
    Public _isDirty As Boolean

    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        ' _isDirty is set only after AddPage returns, so an exception in AddPage leaves it False
        ' and the page is tried again next Load.
        If Not _isDirty Then
            '初始化tab
            _presenter = New App.Forms2.MainForm()
            _handler = Me.TabControl1.TabHost.AddPage(_presenter)
            _isDirty = True
        End If
        ' The printer settings page uses the same guard pattern, so it always follows the first
        ' page.
        If Not _isLoaded Then
            '初始化tab
            _model = New PrinterSetup.PrinterSettingsForm()
            _view = Me.TabControl1.TabHost.AddPage(_model)
            _isLoaded = True
        End If
    End Sub

    Private Sub TabControl1_TabShapeCreated(sender As Object, shape As i.TabControlHost.TabShape) Handles TabControl1.CreateTabShape
        ' The outline is always 8 points: 0–3 climb from (0,19) to (13,0), and 4–7 mirror them
        ' measured back from Width, so the shape stays symmetric for any tab width.
        Array.Resize(shape.Points, 8)
        shape.Points(0) = New Point(0, 19)
        shape.Points(1) = New Point(7, 5)
        shape.Points(2) = New Point(10, 2)
        shape.Points(3) = New Point(13, 0)
        ' With Width 100, points 4 to 7 become (87,0), (90,2), (93,5) and (100,19).
        shape.Points(4) = New Point(shape.Width - 13, 0)
        shape.Points(5) = New Point(shape.Width - 10, 2)
        shape.Points(6) = New Point(shape.Width - 7, 5)
        shape.Points(7) = New Point(shape.Width, 19)
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Being Shared, this can run before any MainForm instance exists.
    ''' </summary>
    Friend Shared Sub InitializeResources()
        AppHost2.StartupHelper.aghp()
    End Sub
End Class
End Namespace
