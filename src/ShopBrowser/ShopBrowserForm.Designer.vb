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
