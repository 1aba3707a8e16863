Namespace App.Ui2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits App.Ui.TitleBarForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.TabControl1 = New i.TabControlHost()
        Me.PngButton1 = New App.Ui4.ImageButton()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.Transparent
        Me.MyPanel2.Controls.Add(Me.TabControl1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 30)
        Me.MyPanel2.Name = Localization.ResourceStrings.agff(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(601, 348)
        Me.MyPanel2.TabIndex = 39
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.Transparent
        Me.TabControl1.HeaderColor = System.Drawing.Color.Transparent
        Me.TabControl1.InactiveTabColor = System.Drawing.Color.Transparent
        Me.TabControl1.BorderColor = System.Drawing.Color.Transparent
        Me.TabControl1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ShowCloseButton = False
        Me.TabControl1.Multiline = False
        Me.TabControl1.AllowDrag = False
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Renderer = Nothing
        Me.TabControl1.Name = Localization.ResourceStrings.agff(6948)
        Me.TabControl1.Size = New System.Drawing.Size(601, 348)
        Me.TabControl1.Smoothing = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.TabControl1.TextColor = System.Drawing.Color.White
        Me.TabControl1.DisabledColor = System.Drawing.Color.White
        Me.TabControl1.ShadowColor = System.Drawing.Color.White
        Me.TabControl1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.TabControl1.Alignment = i.TabControlHost.TabAlignment.Top
        Me.TabControl1.TabBackgroundImage = Nothing
        Me.TabControl1.NormalImage = Nothing
        Me.TabControl1.HoverImage = Nothing
        Me.TabControl1.ShowFocus = False
        Me.TabControl1.ItemHeight = 22
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 0)
        Me.TabControl1.TabIndex = 10
        Me.TabControl1.TabWidth = 200
        Me.TabControl1.TabPadding = 220
        Me.TabControl1.TabMargin = -2
        Me.TabControl1.Spacing = 15
        Me.TabControl1.ColumnCount = 1
        Me.TabControl1.AllowReorder = False
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.DownImage = Nothing
        Me.PngButton1.Caption = ""
        Me.PngButton1.EnterImage = Nothing
        Me.PngButton1.Opacity = 255
        Me.PngButton1.TintColor = System.Drawing.Color.White
        Me.PngButton1.LeaveImage = Nothing
        Me.PngButton1.Location = New System.Drawing.Point(556, 0)
        Me.PngButton1.Name = Localization.ResourceStrings.agff(12266)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 7
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = AppResources.ImageResources.GetImage019()
        Me.ClientSize = New System.Drawing.Size(601, 378)
        Me.Controls.Add(Me.MyPanel2)
        Me.Icon = CType(resources.GetObject(Localization.ResourceStrings.agff(7000)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = Localization.ResourceStrings.agff(37710)
        Me.Movable = False
        Me.Text = Localization.ResourceStrings.agff(37710)
        Me.Controls.SetChildIndex(Me.MyPanel2, 0)
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents TabControl1 As i.TabControlHost
    Friend WithEvents PngButton1 As App.Ui4.ImageButton
End Class
End Namespace
