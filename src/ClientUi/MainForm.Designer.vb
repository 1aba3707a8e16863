Namespace ClientUi
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private components As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                DirectCast(components, IDisposable).Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XPanderList1 = New XPanderControl.XPanderList()
        Me.Splitter10 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong9 = New App.Controls3.ImageButton()
        Me.Splitter9 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong8 = New App.Controls3.ImageButton()
        Me.Splitter8 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong7 = New App.Controls3.ImageButton()
        Me.Splitter7 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong6 = New App.Controls3.ImageButton()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong5 = New App.Controls3.ImageButton()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong4 = New App.Controls3.ImageButton()
        Me.Splitter11 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong10 = New App.Controls3.ImageButton()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong3 = New App.Controls3.ImageButton()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong2 = New App.Controls3.ImageButton()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.PngButtonLableLong1 = New App.Controls3.ImageButton()
        Me.MtSplitter1 = New Splitters.ThreeDSplitter()
        Me.MyPanel4 = New FormControls.HoverTrackingPanel()
        Me.TabControl1 = New i.TabControlHost()
        Me.XPanderList1.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'XPanderList1
        '
        Me.XPanderList1.AutoScroll = True
        Me.XPanderList1.BackColor = System.Drawing.Color.FromArgb(99, 117, 222)
        Me.XPanderList1.Controls.Add(Me.Splitter10)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong9)
        Me.XPanderList1.Controls.Add(Me.Splitter9)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong8)
        Me.XPanderList1.Controls.Add(Me.Splitter8)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong7)
        Me.XPanderList1.Controls.Add(Me.Splitter7)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong6)
        Me.XPanderList1.Controls.Add(Me.Splitter6)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong5)
        Me.XPanderList1.Controls.Add(Me.Splitter5)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong4)
        Me.XPanderList1.Controls.Add(Me.Splitter11)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong10)
        Me.XPanderList1.Controls.Add(Me.Splitter4)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong3)
        Me.XPanderList1.Controls.Add(Me.Splitter3)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong2)
        Me.XPanderList1.Controls.Add(Me.Splitter2)
        Me.XPanderList1.Controls.Add(Me.PngButtonLableLong1)
        Me.XPanderList1.Dock = System.Windows.Forms.DockStyle.Left
        Me.XPanderList1.Location = New System.Drawing.Point(0, 0)
        Me.XPanderList1.Name = Localization.ResourceStrings.GetString(35270)
        Me.XPanderList1.Size = New System.Drawing.Size(180, 457)
        Me.XPanderList1.TabIndex = 51
        '
        'Splitter10
        '
        Me.Splitter10.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter10.Enabled = False
        Me.Splitter10.Location = New System.Drawing.Point(0, 359)
        Me.Splitter10.Name = Localization.ResourceStrings.GetString(35298)
        Me.Splitter10.Size = New System.Drawing.Size(180, 1)
        Me.Splitter10.TabIndex = 67
        Me.Splitter10.TabStop = False
        '
        'PngButtonLableLong9
        '
        Me.PngButtonLableLong9.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong9.IsActive = False
        Me.PngButtonLableLong9.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong9.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong9.Caption = Localization.ResourceStrings.GetString(33602)
        Me.PngButtonLableLong9.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong9.Alpha = 255
        Me.PngButtonLableLong9.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong9.HoverImage = Nothing
        Me.PngButtonLableLong9.PanelImage = Nothing
        Me.PngButtonLableLong9.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong9.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong9.Location = New System.Drawing.Point(0, 324)
        Me.PngButtonLableLong9.Name = Localization.ResourceStrings.GetString(35322)
        Me.PngButtonLableLong9.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong9.TabIndex = 66
        '
        'Splitter9
        '
        Me.Splitter9.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter9.Enabled = False
        Me.Splitter9.Location = New System.Drawing.Point(0, 323)
        Me.Splitter9.Name = Localization.ResourceStrings.GetString(35364)
        Me.Splitter9.Size = New System.Drawing.Size(180, 1)
        Me.Splitter9.TabIndex = 65
        Me.Splitter9.TabStop = False
        '
        'PngButtonLableLong8
        '
        Me.PngButtonLableLong8.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong8.IsActive = False
        Me.PngButtonLableLong8.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong8.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong8.Caption = Localization.ResourceStrings.GetString(28862)
        Me.PngButtonLableLong8.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong8.Alpha = 255
        Me.PngButtonLableLong8.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong8.HoverImage = Nothing
        Me.PngButtonLableLong8.PanelImage = Nothing
        Me.PngButtonLableLong8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong8.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong8.Location = New System.Drawing.Point(0, 288)
        Me.PngButtonLableLong8.Name = Localization.ResourceStrings.GetString(35386)
        Me.PngButtonLableLong8.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong8.TabIndex = 64
        '
        'Splitter8
        '
        Me.Splitter8.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter8.Enabled = False
        Me.Splitter8.Location = New System.Drawing.Point(0, 287)
        Me.Splitter8.Name = Localization.ResourceStrings.GetString(35428)
        Me.Splitter8.Size = New System.Drawing.Size(180, 1)
        Me.Splitter8.TabIndex = 63
        Me.Splitter8.TabStop = False
        '
        'PngButtonLableLong7
        '
        Me.PngButtonLableLong7.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong7.IsActive = False
        Me.PngButtonLableLong7.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong7.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong7.Caption = Localization.ResourceStrings.GetString(28876)
        Me.PngButtonLableLong7.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong7.Alpha = 255
        Me.PngButtonLableLong7.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong7.HoverImage = Nothing
        Me.PngButtonLableLong7.PanelImage = Nothing
        Me.PngButtonLableLong7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong7.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong7.Location = New System.Drawing.Point(0, 252)
        Me.PngButtonLableLong7.Name = Localization.ResourceStrings.GetString(35450)
        Me.PngButtonLableLong7.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong7.TabIndex = 62
        '
        'Splitter7
        '
        Me.Splitter7.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter7.Enabled = False
        Me.Splitter7.Location = New System.Drawing.Point(0, 251)
        Me.Splitter7.Name = Localization.ResourceStrings.GetString(35492)
        Me.Splitter7.Size = New System.Drawing.Size(180, 1)
        Me.Splitter7.TabIndex = 61
        Me.Splitter7.TabStop = False
        '
        'PngButtonLableLong6
        '
        Me.PngButtonLableLong6.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong6.IsActive = False
        Me.PngButtonLableLong6.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong6.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong6.Caption = Localization.ResourceStrings.GetString(28916)
        Me.PngButtonLableLong6.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong6.Alpha = 255
        Me.PngButtonLableLong6.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong6.HoverImage = Nothing
        Me.PngButtonLableLong6.PanelImage = Nothing
        Me.PngButtonLableLong6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong6.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong6.Location = New System.Drawing.Point(0, 216)
        Me.PngButtonLableLong6.Name = Localization.ResourceStrings.GetString(35514)
        Me.PngButtonLableLong6.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong6.TabIndex = 60
        '
        'Splitter6
        '
        Me.Splitter6.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter6.Enabled = False
        Me.Splitter6.Location = New System.Drawing.Point(0, 215)
        Me.Splitter6.Name = Localization.ResourceStrings.GetString(35556)
        Me.Splitter6.Size = New System.Drawing.Size(180, 1)
        Me.Splitter6.TabIndex = 59
        Me.Splitter6.TabStop = False
        '
        'PngButtonLableLong5
        '
        Me.PngButtonLableLong5.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong5.IsActive = False
        Me.PngButtonLableLong5.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong5.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong5.Caption = Localization.ResourceStrings.GetString(28904)
        Me.PngButtonLableLong5.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong5.Alpha = 255
        Me.PngButtonLableLong5.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong5.HoverImage = Nothing
        Me.PngButtonLableLong5.PanelImage = Nothing
        Me.PngButtonLableLong5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong5.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong5.Location = New System.Drawing.Point(0, 180)
        Me.PngButtonLableLong5.Name = Localization.ResourceStrings.GetString(35578)
        Me.PngButtonLableLong5.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong5.TabIndex = 58
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter5.Enabled = False
        Me.Splitter5.Location = New System.Drawing.Point(0, 179)
        Me.Splitter5.Name = Localization.ResourceStrings.GetString(35620)
        Me.Splitter5.Size = New System.Drawing.Size(180, 1)
        Me.Splitter5.TabIndex = 57
        Me.Splitter5.TabStop = False
        '
        'PngButtonLableLong4
        '
        Me.PngButtonLableLong4.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong4.IsActive = False
        Me.PngButtonLableLong4.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong4.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong4.Caption = Localization.ResourceStrings.GetString(28928)
        Me.PngButtonLableLong4.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong4.Alpha = 255
        Me.PngButtonLableLong4.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong4.HoverImage = Nothing
        Me.PngButtonLableLong4.PanelImage = Nothing
        Me.PngButtonLableLong4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong4.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong4.Location = New System.Drawing.Point(0, 144)
        Me.PngButtonLableLong4.Name = Localization.ResourceStrings.GetString(35642)
        Me.PngButtonLableLong4.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong4.TabIndex = 56
        '
        'Splitter11
        '
        Me.Splitter11.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter11.Enabled = False
        Me.Splitter11.Location = New System.Drawing.Point(0, 143)
        Me.Splitter11.Name = Localization.ResourceStrings.GetString(35684)
        Me.Splitter11.Size = New System.Drawing.Size(180, 1)
        Me.Splitter11.TabIndex = 69
        Me.Splitter11.TabStop = False
        '
        'PngButtonLableLong10
        '
        Me.PngButtonLableLong10.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong10.IsActive = False
        Me.PngButtonLableLong10.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong10.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong10.Caption = Localization.ResourceStrings.GetString(35708)
        Me.PngButtonLableLong10.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong10.Alpha = 255
        Me.PngButtonLableLong10.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong10.HoverImage = Nothing
        Me.PngButtonLableLong10.PanelImage = Nothing
        Me.PngButtonLableLong10.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong10.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong10.Location = New System.Drawing.Point(0, 108)
        Me.PngButtonLableLong10.Name = Localization.ResourceStrings.GetString(35720)
        Me.PngButtonLableLong10.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong10.TabIndex = 68
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Enabled = False
        Me.Splitter4.Location = New System.Drawing.Point(0, 107)
        Me.Splitter4.Name = Localization.ResourceStrings.GetString(35764)
        Me.Splitter4.Size = New System.Drawing.Size(180, 1)
        Me.Splitter4.TabIndex = 55
        Me.Splitter4.TabStop = False
        '
        'PngButtonLableLong3
        '
        Me.PngButtonLableLong3.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong3.IsActive = False
        Me.PngButtonLableLong3.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong3.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong3.Caption = Localization.ResourceStrings.GetString(28940)
        Me.PngButtonLableLong3.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong3.Alpha = 255
        Me.PngButtonLableLong3.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong3.HoverImage = Nothing
        Me.PngButtonLableLong3.PanelImage = Nothing
        Me.PngButtonLableLong3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong3.Location = New System.Drawing.Point(0, 72)
        Me.PngButtonLableLong3.Name = Localization.ResourceStrings.GetString(35786)
        Me.PngButtonLableLong3.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong3.TabIndex = 54
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Enabled = False
        Me.Splitter3.Location = New System.Drawing.Point(0, 71)
        Me.Splitter3.Name = Localization.ResourceStrings.GetString(27428)
        Me.Splitter3.Size = New System.Drawing.Size(180, 1)
        Me.Splitter3.TabIndex = 53
        Me.Splitter3.TabStop = False
        '
        'PngButtonLableLong2
        '
        Me.PngButtonLableLong2.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong2.IsActive = False
        Me.PngButtonLableLong2.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong2.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong2.Caption = Localization.ResourceStrings.GetString(28888)
        Me.PngButtonLableLong2.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong2.Alpha = 255
        Me.PngButtonLableLong2.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong2.HoverImage = Nothing
        Me.PngButtonLableLong2.PanelImage = Nothing
        Me.PngButtonLableLong2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong2.Location = New System.Drawing.Point(0, 36)
        Me.PngButtonLableLong2.Name = Localization.ResourceStrings.GetString(35828)
        Me.PngButtonLableLong2.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong2.TabIndex = 52
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(114, 125, 136)
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 35)
        Me.Splitter2.Name = Localization.ResourceStrings.GetString(28322)
        Me.Splitter2.Size = New System.Drawing.Size(180, 1)
        Me.Splitter2.TabIndex = 51
        Me.Splitter2.TabStop = False
        '
        'PngButtonLableLong1
        '
        Me.PngButtonLableLong1.BackColor = System.Drawing.Color.Transparent
        Me.PngButtonLableLong1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PngButtonLableLong1.IsActive = False
        Me.PngButtonLableLong1.PressedImage = AppResources.ImageResources.GetImage071()
        Me.PngButtonLableLong1.DisabledImage = AppResources.ImageResources.GetImage070()
        Me.PngButtonLableLong1.Caption = Localization.ResourceStrings.GetString(35870)
        Me.PngButtonLableLong1.NormalImage = AppResources.ImageResources.GetImage069()
        Me.PngButtonLableLong1.Alpha = 255
        Me.PngButtonLableLong1.TextColor = System.Drawing.Color.White
        Me.PngButtonLableLong1.HoverImage = Nothing
        Me.PngButtonLableLong1.PanelImage = Nothing
        Me.PngButtonLableLong1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PngButtonLableLong1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PngButtonLableLong1.Location = New System.Drawing.Point(0, 0)
        Me.PngButtonLableLong1.Name = Localization.ResourceStrings.GetString(35884)
        Me.PngButtonLableLong1.Size = New System.Drawing.Size(180, 35)
        Me.PngButtonLableLong1.TabIndex = 50
        '
        'MtSplitter1
        '
        Me.MtSplitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.MtSplitter1.Enabled = False
        Me.MtSplitter1.Location = New System.Drawing.Point(180, 0)
        Me.MtSplitter1.Name = Localization.ResourceStrings.GetString(6974)
        Me.MtSplitter1.Size = New System.Drawing.Size(4, 457)
        Me.MtSplitter1.OutlineColor = System.Drawing.Color.Transparent
        Me.MtSplitter1.DarkColor = System.Drawing.Color.FromArgb(189, 189, 189)
        Me.MtSplitter1.LightColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MtSplitter1.GradientAngle = 90.0!
        Me.MtSplitter1.TabIndex = 52
        Me.MtSplitter1.TabStop = False
        '
        'MyPanel4
        '
        Me.MyPanel4.Controls.Add(Me.TabControl1)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel4.Location = New System.Drawing.Point(184, 0)
        Me.MyPanel4.Name = Localization.ResourceStrings.GetString(27324)
        Me.MyPanel4.Size = New System.Drawing.Size(595, 457)
        Me.MyPanel4.TabIndex = 53
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.White
        Me.TabControl1.HeaderColor = System.Drawing.Color.White
        Me.TabControl1.InactiveTabColor = System.Drawing.Color.White
        Me.TabControl1.BorderColor = System.Drawing.Color.White
        Me.TabControl1.HoverColor = System.Drawing.Color.White
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ShowCloseButton = False
        Me.TabControl1.ForeColor = System.Drawing.Color.Black
        Me.TabControl1.Multiline = False
        Me.TabControl1.AllowDrag = False
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Renderer = Nothing
        Me.TabControl1.Name = Localization.ResourceStrings.GetString(6948)
        Me.TabControl1.Size = New System.Drawing.Size(595, 457)
        Me.TabControl1.TextColor = System.Drawing.Color.White
        Me.TabControl1.DisabledColor = System.Drawing.Color.White
        Me.TabControl1.ShadowColor = System.Drawing.Color.White
        Me.TabControl1.FocusColor = System.Drawing.Color.White
        Me.TabControl1.Alignment = i.TabControlHost.TabAlignment.Left
        Me.TabControl1.TabBackgroundImage = Nothing
        Me.TabControl1.NormalImage = Nothing
        Me.TabControl1.HoverImage = Nothing
        Me.TabControl1.ShowFocus = False
        Me.TabControl1.ItemHeight = 1
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 0)
        Me.TabControl1.TabIndex = 11
        Me.TabControl1.TabWidth = 180
        Me.TabControl1.TabPadding = 80
        Me.TabControl1.TabMargin = -2
        Me.TabControl1.Spacing = 15
        Me.TabControl1.TabStop = False
        Me.TabControl1.ColumnCount = 1
        Me.TabControl1.AllowReorder = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(779, 457)
        Me.Controls.Add(Me.MyPanel4)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.XPanderList1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Localization.ResourceStrings.GetString(4922)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Localization.ResourceStrings.GetString(4922)
        Me.XPanderList1.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents XPanderList1 As XPanderControl.XPanderList
    Friend WithEvents Splitter10 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong9 As App.Controls3.ImageButton
    Friend WithEvents Splitter9 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong8 As App.Controls3.ImageButton
    Friend WithEvents Splitter8 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong7 As App.Controls3.ImageButton
    Friend WithEvents Splitter7 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong6 As App.Controls3.ImageButton
    Friend WithEvents Splitter6 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong5 As App.Controls3.ImageButton
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong4 As App.Controls3.ImageButton
    Friend WithEvents Splitter11 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong10 As App.Controls3.ImageButton
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong3 As App.Controls3.ImageButton
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong2 As App.Controls3.ImageButton
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents PngButtonLableLong1 As App.Controls3.ImageButton
    Friend WithEvents MtSplitter1 As Splitters.ThreeDSplitter
    Friend WithEvents MyPanel4 As FormControls.HoverTrackingPanel
    Friend WithEvents TabControl1 As i.TabControlHost

End Class
End Namespace
