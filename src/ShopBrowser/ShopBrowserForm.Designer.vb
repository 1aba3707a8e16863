Namespace ShopBrowser
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShopBrowserForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' The shop page's controls and their layout. Its texts and the pages it shows are not in the
    ' program, so the labels, the link and the browser start empty.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LoadingCircle1 = New eu.LoadingCircle()
        Me.MtSplitter1 = New Splitters.ThreeDSplitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MtSplitter2 = New Splitters.ThreeDSplitter()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CommandLink2 = New fq.CommandLinkButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BsShop9 = New App.Controls.ImageCard()
        Me.BsShop10 = New App.Controls.ImageCard()
        Me.BsShop11 = New App.Controls.ImageCard()
        Me.BsShop12 = New App.Controls.ImageCard()
        Me.BsShop13 = New App.Controls.ImageCard()
        Me.BsShop14 = New App.Controls.ImageCard()
        Me.BsShop15 = New App.Controls.ImageCard()
        Me.BsShop16 = New App.Controls.ImageCard()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(CType(_components, System.ComponentModel.IContainer))
        Me.MyPanel1 = New FormControls.HoverTrackingPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LoadingCircle2 = New eu.LoadingCircle()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.LinkLabel1, Me.LoadingCircle1})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(784, 48)
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(600, 18)
        Me.LinkLabel1.AutoSize = True
        Me.LoadingCircle1.Location = New System.Drawing.Point(740, 8)
        Me.LoadingCircle1.Size = New System.Drawing.Size(32, 32)
        Me.LoadingCircle1.Visible = False
        Me.MtSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MtSplitter1.Size = New System.Drawing.Size(784, 4)
        Me.Panel2.Controls.Add(Me.MyPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Size = New System.Drawing.Size(232, 460)
        Me.MyPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.BsShop9, Me.BsShop10, Me.BsShop11, Me.BsShop12, Me.BsShop13, Me.BsShop14, Me.BsShop15, Me.BsShop16})
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BsShop9.Location = New System.Drawing.Point(8, 8)
        Me.BsShop10.Location = New System.Drawing.Point(120, 8)
        Me.BsShop11.Location = New System.Drawing.Point(8, 120)
        Me.BsShop12.Location = New System.Drawing.Point(120, 120)
        Me.BsShop13.Location = New System.Drawing.Point(8, 232)
        Me.BsShop14.Location = New System.Drawing.Point(120, 232)
        Me.BsShop15.Location = New System.Drawing.Point(8, 344)
        Me.BsShop16.Location = New System.Drawing.Point(120, 344)
        For Each card As App.Controls.ImageCard In New App.Controls.ImageCard() {Me.BsShop9, Me.BsShop10, Me.BsShop11, Me.BsShop12, Me.BsShop13, Me.BsShop14, Me.BsShop15, Me.BsShop16}
            card.Size = New System.Drawing.Size(104, 104)
            card.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Next
        Me.MtSplitter2.Dock = System.Windows.Forms.DockStyle.Left
        Me.MtSplitter2.Size = New System.Drawing.Size(4, 460)
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.LoadingCircle2, Me.WebBrowser1})
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LoadingCircle2.Location = New System.Drawing.Point(250, 200)
        Me.LoadingCircle2.Size = New System.Drawing.Size(48, 48)
        Me.LoadingCircle2.Visible = False
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.CommandLink2})
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Size = New System.Drawing.Size(784, 44)
        Me.Label3.Location = New System.Drawing.Point(12, 14)
        Me.Label4.Location = New System.Drawing.Point(112, 14)
        Me.Label5.Location = New System.Drawing.Point(212, 14)
        Me.Label6.Location = New System.Drawing.Point(312, 14)
        Me.Label7.Location = New System.Drawing.Point(412, 14)
        Me.Label8.Location = New System.Drawing.Point(512, 14)
        For Each label As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8}
            label.AutoSize = True
        Next
        Me.CommandLink2.Location = New System.Drawing.Point(680, 6)
        Me.CommandLink2.Size = New System.Drawing.Size(92, 32)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 556)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MtSplitter2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.Panel1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub

    '由 Windows 窗体设计器所必需的
    Private _components As Object

    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LoadingCircle1 As eu.LoadingCircle
    Friend WithEvents MtSplitter1 As Splitters.ThreeDSplitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MtSplitter2 As Splitters.ThreeDSplitter
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CommandLink2 As fq.CommandLinkButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BsShop9 As App.Controls.ImageCard
    Friend WithEvents BsShop16 As App.Controls.ImageCard
    Friend WithEvents BsShop15 As App.Controls.ImageCard
    Friend WithEvents BsShop14 As App.Controls.ImageCard
    Friend WithEvents BsShop13 As App.Controls.ImageCard
    Friend WithEvents BsShop12 As App.Controls.ImageCard
    Friend WithEvents BsShop11 As App.Controls.ImageCard
    Friend WithEvents BsShop10 As App.Controls.ImageCard
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LoadingCircle2 As eu.LoadingCircle
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

    Private _shopService As Object = New UserAccounts.AccountInfo()
    Private _shopIds As Object = New String(7) {}

End Class
End Namespace
