Namespace TagPrinting3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._resources = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._resources)
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.PngButton7 = New App.Ui4.ImageButton()
        Me.PngButton6 = New App.Ui4.ImageButton()
        Me.PngButton5 = New App.Ui4.ImageButton()
        Me.PngButton4 = New App.Ui4.ImageButton()
        Me.PngButton3 = New App.Ui4.ImageButton()
        Me.PngButton2 = New App.Ui4.ImageButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PngButton1 = New App.Ui4.ImageButton()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._resources)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintTagMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyPanel3 = New FormControls.HoverTrackingPanel()
        Me.MyProgress1 = New ProgressUI.ProgressPanel()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.CrystalButton3 = New Handlers.StyledButton()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.CrystalButton2 = New Handlers.StyledButton()
        Me.MyTextBox3 = New InputControls.CustomTextBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.MyComboBox6 = New SelectionControls.SearchComboBox()
        Me.MyComboBox5 = New SelectionControls.SearchComboBox()
        Me.MyComboBox4 = New SelectionControls.SearchComboBox()
        Me.MyComboBox3 = New SelectionControls.SearchComboBox()
        Me.MyComboBox2 = New SelectionControls.SearchComboBox()
        Me.MyComboBox9 = New SelectionControls.SearchComboBox()
        Me.TreeViewComboBox1 = New TreeEditor.TreeEditorPanel()
        Me.MyTextBox16 = New InputControls.CustomTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MyTextBox15 = New InputControls.CustomTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MyTextBox14 = New InputControls.CustomTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MyTextBox13 = New InputControls.CustomTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox4 = New InputControls.CustomTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New InputControls.CustomTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MyPanel1 = New FormControls.HoverTrackingPanel()
        Me.MyComboBox1 = New SelectionControls.SearchComboBox()
        Me.MyLineTextBox4 = New TextControls.UnderlinedTextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyLineTextBox3 = New TextControls.UnderlinedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyLineTextBox2 = New TextControls.UnderlinedTextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripSeparator6, Me.ToolStripButton7, Me.ToolStripSeparator7, Me.ToolStripButton8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = Localization.ResourceStrings.GetString(6262)
        Me.ToolStrip1.Size = New System.Drawing.Size(968, 40)
        Me.ToolStrip1.TabIndex = 30
        Me.ToolStrip1.Text = Localization.ResourceStrings.GetString(6262)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = GetPrimaryResource()
        Me.ToolStripButton1.Name = Localization.ResourceStrings.GetString(6286)
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton1.Text = Localization.ResourceStrings.GetString(49798)
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = Localization.ResourceStrings.GetString(49814)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = Localization.ResourceStrings.GetString(6330)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = GetSecondaryResource()
        Me.ToolStripButton2.Name = Localization.ResourceStrings.GetString(6372)
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton2.Text = Localization.ResourceStrings.GetString(49822)
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = Localization.ResourceStrings.GetString(49838)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = Localization.ResourceStrings.GetString(6408)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = GetTertiaryResource()
        Me.ToolStripButton3.Name = Localization.ResourceStrings.GetString(6450)
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton3.Text = Localization.ResourceStrings.GetString(24608)
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = Localization.ResourceStrings.GetString(24624)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = Localization.ResourceStrings.GetString(24632)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = GetQuaternaryResource()
        Me.ToolStripButton4.Name = Localization.ResourceStrings.GetString(24806)
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton4.Text = Localization.ResourceStrings.GetString(24740)
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = Localization.ResourceStrings.GetString(24756)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = Localization.ResourceStrings.GetString(24698)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = GetHostCatalogOne()
        Me.ToolStripButton5.Name = Localization.ResourceStrings.GetString(24908)
        Me.ToolStripButton5.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton5.Text = Localization.ResourceStrings.GetString(49846)
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = Localization.ResourceStrings.GetString(49862)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = Localization.ResourceStrings.GetString(24764)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = GetHostCatalogTwo()
        Me.ToolStripButton6.Name = Localization.ResourceStrings.GetString(49870)
        Me.ToolStripButton6.Size = New System.Drawing.Size(76, 37)
        Me.ToolStripButton6.Text = Localization.ResourceStrings.GetString(49906)
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = Localization.ResourceStrings.GetString(49926)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = Localization.ResourceStrings.GetString(24866)
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = GetSecondaryResource()
        Me.ToolStripButton7.Name = Localization.ResourceStrings.GetString(49938)
        Me.ToolStripButton7.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton7.Text = Localization.ResourceStrings.GetString(24842)
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton7.ToolTipText = Localization.ResourceStrings.GetString(24858)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = Localization.ResourceStrings.GetString(50006)
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = GetHostCatalogThree()
        Me.ToolStripButton8.Name = Localization.ResourceStrings.GetString(50048)
        Me.ToolStripButton8.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton8.Text = Localization.ResourceStrings.GetString(24944)
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton8.ToolTipText = Localization.ResourceStrings.GetString(24960)
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 116)
        Me.Splitter1.Name = Localization.ResourceStrings.GetString(24158)
        Me.Splitter1.Size = New System.Drawing.Size(968, 1)
        Me.Splitter1.TabIndex = 32
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 391)
        Me.Splitter2.Name = Localization.ResourceStrings.GetString(28322)
        Me.Splitter2.Size = New System.Drawing.Size(968, 1)
        Me.Splitter2.TabIndex = 34
        Me.Splitter2.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(159, 113)
        Me.CheckBox2.Name = Localization.ResourceStrings.GetString(26908)
        Me.CheckBox2.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox2.TabIndex = 105
        Me.CheckBox2.Text = Localization.ResourceStrings.GetString(26930)
        Me.ToolTip1.SetToolTip(Me.CheckBox2, Localization.ResourceStrings.GetString(26942))
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'PngButton7
        '
        Me.PngButton7.BackColor = System.Drawing.Color.Transparent
        Me.PngButton7.BackgroundImage = GetHostCatalogFour()
        Me.PngButton7.DownImage = GetHostCatalogFive()
        Me.PngButton7.Caption = ""
        Me.PngButton7.EnterImage = GetHostCatalogSix()
        Me.PngButton7.Opacity = 255
        Me.PngButton7.TintColor = System.Drawing.Color.White
        Me.PngButton7.LeaveImage = GetHostCatalogFour()
        Me.PngButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton7.Location = New System.Drawing.Point(433, 169)
        Me.PngButton7.Name = Localization.ResourceStrings.GetString(26994)
        Me.PngButton7.Size = New System.Drawing.Size(19, 20)
        Me.PngButton7.TabIndex = 104
        Me.ToolTip1.SetToolTip(Me.PngButton7, Localization.ResourceStrings.GetString(27018))
        '
        'PngButton6
        '
        Me.PngButton6.BackColor = System.Drawing.Color.Transparent
        Me.PngButton6.BackgroundImage = GetHostCatalogFour()
        Me.PngButton6.DownImage = GetHostCatalogFive()
        Me.PngButton6.Caption = ""
        Me.PngButton6.EnterImage = GetHostCatalogSix()
        Me.PngButton6.Opacity = 255
        Me.PngButton6.TintColor = System.Drawing.Color.White
        Me.PngButton6.LeaveImage = GetHostCatalogFour()
        Me.PngButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton6.Location = New System.Drawing.Point(433, 138)
        Me.PngButton6.Name = Localization.ResourceStrings.GetString(27030)
        Me.PngButton6.Size = New System.Drawing.Size(19, 20)
        Me.PngButton6.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me.PngButton6, Localization.ResourceStrings.GetString(27018))
        '
        'PngButton5
        '
        Me.PngButton5.BackColor = System.Drawing.Color.Transparent
        Me.PngButton5.BackgroundImage = GetHostCatalogFour()
        Me.PngButton5.DownImage = GetHostCatalogFive()
        Me.PngButton5.Caption = ""
        Me.PngButton5.EnterImage = GetHostCatalogSix()
        Me.PngButton5.Opacity = 255
        Me.PngButton5.TintColor = System.Drawing.Color.White
        Me.PngButton5.LeaveImage = GetHostCatalogFour()
        Me.PngButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton5.Location = New System.Drawing.Point(433, 110)
        Me.PngButton5.Name = Localization.ResourceStrings.GetString(27054)
        Me.PngButton5.Size = New System.Drawing.Size(19, 20)
        Me.PngButton5.TabIndex = 102
        Me.ToolTip1.SetToolTip(Me.PngButton5, Localization.ResourceStrings.GetString(27018))
        '
        'PngButton4
        '
        Me.PngButton4.BackColor = System.Drawing.Color.Transparent
        Me.PngButton4.BackgroundImage = GetHostCatalogFour()
        Me.PngButton4.DownImage = GetHostCatalogFive()
        Me.PngButton4.Caption = ""
        Me.PngButton4.EnterImage = GetHostCatalogSix()
        Me.PngButton4.Opacity = 255
        Me.PngButton4.TintColor = System.Drawing.Color.White
        Me.PngButton4.LeaveImage = GetHostCatalogFour()
        Me.PngButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton4.Location = New System.Drawing.Point(433, 78)
        Me.PngButton4.Name = Localization.ResourceStrings.GetString(27078)
        Me.PngButton4.Size = New System.Drawing.Size(19, 20)
        Me.PngButton4.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.PngButton4, Localization.ResourceStrings.GetString(27018))
        '
        'PngButton3
        '
        Me.PngButton3.BackColor = System.Drawing.Color.Transparent
        Me.PngButton3.BackgroundImage = GetHostCatalogFour()
        Me.PngButton3.DownImage = GetHostCatalogFive()
        Me.PngButton3.Caption = ""
        Me.PngButton3.EnterImage = GetHostCatalogSix()
        Me.PngButton3.Opacity = 255
        Me.PngButton3.TintColor = System.Drawing.Color.White
        Me.PngButton3.LeaveImage = GetHostCatalogFour()
        Me.PngButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton3.Location = New System.Drawing.Point(433, 46)
        Me.PngButton3.Name = Localization.ResourceStrings.GetString(27102)
        Me.PngButton3.Size = New System.Drawing.Size(19, 20)
        Me.PngButton3.TabIndex = 100
        Me.ToolTip1.SetToolTip(Me.PngButton3, Localization.ResourceStrings.GetString(27018))
        '
        'PngButton2
        '
        Me.PngButton2.BackColor = System.Drawing.Color.Transparent
        Me.PngButton2.BackgroundImage = GetHostCatalogFour()
        Me.PngButton2.DownImage = GetHostCatalogFive()
        Me.PngButton2.Caption = ""
        Me.PngButton2.EnterImage = GetHostCatalogSix()
        Me.PngButton2.Opacity = 255
        Me.PngButton2.TintColor = System.Drawing.Color.White
        Me.PngButton2.LeaveImage = GetHostCatalogFour()
        Me.PngButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton2.Location = New System.Drawing.Point(433, 11)
        Me.PngButton2.Name = Localization.ResourceStrings.GetString(27126)
        Me.PngButton2.Size = New System.Drawing.Size(19, 20)
        Me.PngButton2.TabIndex = 99
        Me.ToolTip1.SetToolTip(Me.PngButton2, Localization.ResourceStrings.GetString(27018))
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(178, 15)
        Me.CheckBox1.Name = Localization.ResourceStrings.GetString(27150)
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 97
        Me.CheckBox1.Text = Localization.ResourceStrings.GetString(27172)
        Me.ToolTip1.SetToolTip(Me.CheckBox1, Localization.ResourceStrings.GetString(27184))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = GetHostCatalogFour()
        Me.PngButton1.DownImage = GetHostCatalogFive()
        Me.PngButton1.Caption = ""
        Me.PngButton1.EnterImage = GetHostCatalogSix()
        Me.PngButton1.Opacity = 255
        Me.PngButton1.TintColor = System.Drawing.Color.White
        Me.PngButton1.LeaveImage = GetHostCatalogFour()
        Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton1.Location = New System.Drawing.Point(258, 40)
        Me.PngButton1.Name = Localization.ResourceStrings.GetString(12266)
        Me.PngButton1.Size = New System.Drawing.Size(19, 20)
        Me.PngButton1.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.PngButton1, Localization.ResourceStrings.GetString(27018))
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem, Me.PrintTagMenuItem})
        Me.ContextMenuStrip1.Name = Localization.ResourceStrings.GetString(27344)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 48)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Image = GetTertiaryResource()
        Me.DeleteMenuItem.Name = Localization.ResourceStrings.GetString(50366)
        Me.DeleteMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DeleteMenuItem.Text = Localization.ResourceStrings.GetString(24624)
        '
        'PrintTagMenuItem
        '
        Me.PrintTagMenuItem.Image = GetHostCatalogSeven()
        Me.PrintTagMenuItem.Name = Localization.ResourceStrings.GetString(27382)
        Me.PrintTagMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.PrintTagMenuItem.Text = Localization.ResourceStrings.GetString(26896)
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.MyProgress1)
        Me.MyPanel3.Controls.Add(Me.DataGridView2)
        Me.MyPanel3.Controls.Add(Me.DataGridView1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 117)
        Me.MyPanel3.Name = Localization.ResourceStrings.GetString(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(968, 274)
        Me.MyPanel3.TabIndex = 35
        '
        'MyProgress1
        '
        Me.MyProgress1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyProgress1.BackgroundImage = CType(resources.GetObject(Localization.ResourceStrings.GetString(25018)), System.Drawing.Image)
        Me.MyProgress1.SetPercentage(0.0!)
        Me.MyProgress1.SetShowPercentage(False)
        Me.MyProgress1.Location = New System.Drawing.Point(241, 82)
        Me.MyProgress1.Name = Localization.ResourceStrings.GetString(25076)
        Me.MyProgress1.SetTickCount(0L)
        Me.MyProgress1.SetMessageTitle(Localization.ResourceStrings.GetString(25102))
        Me.MyProgress1.SetStatusText(Nothing)
        Me.MyProgress1.Size = New System.Drawing.Size(301, 84)
        Me.MyProgress1.TabIndex = 20
        Me.MyProgress1.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(678, 16)
        Me.DataGridView2.Name = Localization.ResourceStrings.GetString(24988)
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.Size = New System.Drawing.Size(140, 58)
        Me.DataGridView2.TabIndex = 19
        Me.DataGridView2.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = Localization.ResourceStrings.GetString(25122)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.RowHeadersWidth = 50
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(968, 274)
        Me.DataGridView1.TabIndex = 17
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.CrystalButton3)
        Me.MyPanel2.Controls.Add(Me.CrystalButton1)
        Me.MyPanel2.Controls.Add(Me.CrystalButton2)
        Me.MyPanel2.Controls.Add(Me.MyTextBox3)
        Me.MyPanel2.Controls.Add(Me.CheckBox2)
        Me.MyPanel2.Controls.Add(Me.PngButton7)
        Me.MyPanel2.Controls.Add(Me.PngButton6)
        Me.MyPanel2.Controls.Add(Me.PngButton5)
        Me.MyPanel2.Controls.Add(Me.PngButton4)
        Me.MyPanel2.Controls.Add(Me.PngButton3)
        Me.MyPanel2.Controls.Add(Me.PngButton2)
        Me.MyPanel2.Controls.Add(Me.CheckBox1)
        Me.MyPanel2.Controls.Add(Me.RadioButton3)
        Me.MyPanel2.Controls.Add(Me.RadioButton2)
        Me.MyPanel2.Controls.Add(Me.RadioButton1)
        Me.MyPanel2.Controls.Add(Me.MyComboBox6)
        Me.MyPanel2.Controls.Add(Me.MyComboBox5)
        Me.MyPanel2.Controls.Add(Me.MyComboBox4)
        Me.MyPanel2.Controls.Add(Me.MyComboBox3)
        Me.MyPanel2.Controls.Add(Me.MyComboBox2)
        Me.MyPanel2.Controls.Add(Me.MyComboBox9)
        Me.MyPanel2.Controls.Add(Me.TreeViewComboBox1)
        Me.MyPanel2.Controls.Add(Me.MyTextBox16)
        Me.MyPanel2.Controls.Add(Me.Label16)
        Me.MyPanel2.Controls.Add(Me.MyTextBox15)
        Me.MyPanel2.Controls.Add(Me.Label15)
        Me.MyPanel2.Controls.Add(Me.MyTextBox14)
        Me.MyPanel2.Controls.Add(Me.Label14)
        Me.MyPanel2.Controls.Add(Me.MyTextBox13)
        Me.MyPanel2.Controls.Add(Me.Label13)
        Me.MyPanel2.Controls.Add(Me.Label11)
        Me.MyPanel2.Controls.Add(Me.Label10)
        Me.MyPanel2.Controls.Add(Me.Label9)
        Me.MyPanel2.Controls.Add(Me.Label8)
        Me.MyPanel2.Controls.Add(Me.Label7)
        Me.MyPanel2.Controls.Add(Me.Label6)
        Me.MyPanel2.Controls.Add(Me.MyTextBox4)
        Me.MyPanel2.Controls.Add(Me.Label19)
        Me.MyPanel2.Controls.Add(Me.MyTextBox2)
        Me.MyPanel2.Controls.Add(Me.Label20)
        Me.MyPanel2.Controls.Add(Me.MyTextBox1)
        Me.MyPanel2.Controls.Add(Me.Label21)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 392)
        Me.MyPanel2.Name = Localization.ResourceStrings.GetString(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(968, 213)
        Me.MyPanel2.TabIndex = 33
        '
        'CrystalButton3
        '
        Me.CrystalButton3.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton3.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton3.ButtonText = Localization.ResourceStrings.GetString(71756)
        Me.CrystalButton3.CoverAlpha = 192
        Me.CrystalButton3.DownAlpha = 255
        Me.CrystalButton3.EnterAlpha = 255
        Me.CrystalButton3.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton3.Location = New System.Drawing.Point(664, 157)
        Me.CrystalButton3.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton3.Name = Localization.ResourceStrings.GetString(64104)
        Me.CrystalButton3.Size = New System.Drawing.Size(142, 37)
        Me.CrystalButton3.TabIndex = 109
        '
        'CrystalButton1
        '
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = Localization.ResourceStrings.GetString(71098)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(664, 75)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = Localization.ResourceStrings.GetString(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(142, 70)
        Me.CrystalButton1.TabIndex = 108
        '
        'CrystalButton2
        '
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton2.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton2.ButtonText = Localization.ResourceStrings.GetString(50224)
        Me.CrystalButton2.CoverAlpha = 192
        Me.CrystalButton2.DownAlpha = 255
        Me.CrystalButton2.EnterAlpha = 255
        Me.CrystalButton2.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(775, 11)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton2.Name = Localization.ResourceStrings.GetString(37734)
        Me.CrystalButton2.Size = New System.Drawing.Size(32, 47)
        Me.CrystalButton2.TabIndex = 107
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox3.ForeColor = System.Drawing.Color.Silver
        Me.MyTextBox3.Location = New System.Drawing.Point(487, 11)
        Me.MyTextBox3.Name = Localization.ResourceStrings.GetString(20164)
        Me.MyTextBox3.HintText = Localization.ResourceStrings.GetString(49358)
        Me.MyTextBox3.ShowHint = True
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(289, 47)
        Me.MyTextBox3.TabIndex = 106
        Me.MyTextBox3.Text = Localization.ResourceStrings.GetString(49358)
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(69, 172)
        Me.RadioButton3.Name = Localization.ResourceStrings.GetString(27470)
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 96
        Me.RadioButton3.Text = Localization.ResourceStrings.GetString(27498)
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(69, 141)
        Me.RadioButton2.Name = Localization.ResourceStrings.GetString(27510)
        Me.RadioButton2.Size = New System.Drawing.Size(137, 16)
        Me.RadioButton2.TabIndex = 95
        Me.RadioButton2.Text = Localization.ResourceStrings.GetString(27538)
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(69, 113)
        Me.RadioButton1.Name = Localization.ResourceStrings.GetString(27564)
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 94
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = Localization.ResourceStrings.GetString(27592)
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'MyComboBox6
        '
        Me.MyComboBox6.FormattingEnabled = True
        Me.MyComboBox6.ItemHeight = 12
        Me.MyComboBox6.Location = New System.Drawing.Point(317, 170)
        Me.MyComboBox6.MaxDropDownItems = 1
        Me.MyComboBox6.Name = Localization.ResourceStrings.GetString(27630)
        Me.MyComboBox6.PlaceholderText = ""
        Me.MyComboBox6.ShowContextMenu = True
        Me.MyComboBox6.Size = New System.Drawing.Size(110, 20)
        Me.MyComboBox6.TabIndex = 91
        '
        'MyComboBox5
        '
        Me.MyComboBox5.FormattingEnabled = True
        Me.MyComboBox5.ItemHeight = 12
        Me.MyComboBox5.Location = New System.Drawing.Point(317, 139)
        Me.MyComboBox5.MaxDropDownItems = 1
        Me.MyComboBox5.Name = Localization.ResourceStrings.GetString(27656)
        Me.MyComboBox5.PlaceholderText = ""
        Me.MyComboBox5.ShowContextMenu = True
        Me.MyComboBox5.Size = New System.Drawing.Size(110, 20)
        Me.MyComboBox5.TabIndex = 90
        '
        'MyComboBox4
        '
        Me.MyComboBox4.FormattingEnabled = True
        Me.MyComboBox4.ItemHeight = 12
        Me.MyComboBox4.Location = New System.Drawing.Point(317, 111)
        Me.MyComboBox4.MaxDropDownItems = 1
        Me.MyComboBox4.Name = Localization.ResourceStrings.GetString(27682)
        Me.MyComboBox4.PlaceholderText = ""
        Me.MyComboBox4.ShowContextMenu = True
        Me.MyComboBox4.Size = New System.Drawing.Size(110, 20)
        Me.MyComboBox4.TabIndex = 89
        '
        'MyComboBox3
        '
        Me.MyComboBox3.FormattingEnabled = True
        Me.MyComboBox3.ItemHeight = 12
        Me.MyComboBox3.Location = New System.Drawing.Point(317, 13)
        Me.MyComboBox3.MaxDropDownItems = 1
        Me.MyComboBox3.Name = Localization.ResourceStrings.GetString(27708)
        Me.MyComboBox3.PlaceholderText = ""
        Me.MyComboBox3.ShowContextMenu = True
        Me.MyComboBox3.Size = New System.Drawing.Size(110, 20)
        Me.MyComboBox3.TabIndex = 88
        '
        'MyComboBox2
        '
        Me.MyComboBox2.FormattingEnabled = True
        Me.MyComboBox2.ItemHeight = 12
        Me.MyComboBox2.Location = New System.Drawing.Point(317, 80)
        Me.MyComboBox2.MaxDropDownItems = 1
        Me.MyComboBox2.Name = Localization.ResourceStrings.GetString(27734)
        Me.MyComboBox2.PlaceholderText = ""
        Me.MyComboBox2.ShowContextMenu = True
        Me.MyComboBox2.Size = New System.Drawing.Size(110, 20)
        Me.MyComboBox2.TabIndex = 87
        '
        'MyComboBox9
        '
        Me.MyComboBox9.DropDownHeight = 1
        Me.MyComboBox9.FormattingEnabled = True
        Me.MyComboBox9.IntegralHeight = False
        Me.MyComboBox9.ItemHeight = 12
        Me.MyComboBox9.Location = New System.Drawing.Point(317, 47)
        Me.MyComboBox9.MaxDropDownItems = 1
        Me.MyComboBox9.Name = Localization.ResourceStrings.GetString(71108)
        Me.MyComboBox9.PlaceholderText = ""
        Me.MyComboBox9.ShowContextMenu = True
        Me.MyComboBox9.Size = New System.Drawing.Size(110, 20)
        Me.MyComboBox9.TabIndex = 85
        '
        'TreeViewComboBox1
        '
        Me.TreeViewComboBox1.IsLocked = False
        Me.TreeViewComboBox1.ImageList = Nothing
        Me.TreeViewComboBox1.Location = New System.Drawing.Point(317, 47)
        Me.TreeViewComboBox1.Name = Localization.ResourceStrings.GetString(27786)
        Me.TreeViewComboBox1.SelectedNode = Nothing
        Me.TreeViewComboBox1.Size = New System.Drawing.Size(110, 22)
        Me.TreeViewComboBox1.TabIndex = 86
        '
        'MyTextBox16
        '
        Me.MyTextBox16.Location = New System.Drawing.Point(535, 173)
        Me.MyTextBox16.MaxLength = 50
        Me.MyTextBox16.Name = Localization.ResourceStrings.GetString(27906)
        Me.MyTextBox16.HintText = ""
        Me.MyTextBox16.ShowContextMenu = True
        Me.MyTextBox16.Size = New System.Drawing.Size(104, 21)
        Me.MyTextBox16.TabIndex = 81
        Me.MyTextBox16.Text = Localization.ResourceStrings.GetString(7612)
        Me.MyTextBox16.DataType = InputControls.CustomTextBox.TextDataType.Int
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(490, 177)
        Me.Label16.Name = Localization.ResourceStrings.GetString(27932)
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 80
        Me.Label16.Text = Localization.ResourceStrings.GetString(27950)
        '
        'MyTextBox15
        '
        Me.MyTextBox15.Location = New System.Drawing.Point(535, 142)
        Me.MyTextBox15.MaxLength = 50
        Me.MyTextBox15.Name = Localization.ResourceStrings.GetString(27962)
        Me.MyTextBox15.HintText = ""
        Me.MyTextBox15.ShowContextMenu = True
        Me.MyTextBox15.Size = New System.Drawing.Size(104, 21)
        Me.MyTextBox15.TabIndex = 79
        Me.MyTextBox15.Text = Localization.ResourceStrings.GetString(4224)
        Me.MyTextBox15.DataType = InputControls.CustomTextBox.TextDataType.Float
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(490, 146)
        Me.Label15.Name = Localization.ResourceStrings.GetString(27988)
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = Localization.ResourceStrings.GetString(71134)
        '
        'MyTextBox14
        '
        Me.MyTextBox14.Location = New System.Drawing.Point(535, 109)
        Me.MyTextBox14.MaxLength = 50
        Me.MyTextBox14.Name = Localization.ResourceStrings.GetString(28018)
        Me.MyTextBox14.HintText = ""
        Me.MyTextBox14.ShowContextMenu = True
        Me.MyTextBox14.Size = New System.Drawing.Size(104, 21)
        Me.MyTextBox14.TabIndex = 77
        Me.MyTextBox14.Text = Localization.ResourceStrings.GetString(4224)
        Me.MyTextBox14.DataType = InputControls.CustomTextBox.TextDataType.Int
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(490, 113)
        Me.Label14.Name = Localization.ResourceStrings.GetString(28044)
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = Localization.ResourceStrings.GetString(28062)
        '
        'MyTextBox13
        '
        Me.MyTextBox13.Location = New System.Drawing.Point(535, 75)
        Me.MyTextBox13.MaxLength = 50
        Me.MyTextBox13.Name = Localization.ResourceStrings.GetString(28074)
        Me.MyTextBox13.HintText = ""
        Me.MyTextBox13.ShowContextMenu = True
        Me.MyTextBox13.Size = New System.Drawing.Size(104, 21)
        Me.MyTextBox13.TabIndex = 75
        Me.MyTextBox13.Text = Localization.ResourceStrings.GetString(7612)
        Me.MyTextBox13.DataType = InputControls.CustomTextBox.TextDataType.Int
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(490, 79)
        Me.Label13.Name = Localization.ResourceStrings.GetString(28100)
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 74
        Me.Label13.Text = Localization.ResourceStrings.GetString(28118)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(276, 174)
        Me.Label11.Name = Localization.ResourceStrings.GetString(28182)
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = Localization.ResourceStrings.GetString(28200)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(276, 143)
        Me.Label10.Name = Localization.ResourceStrings.GetString(24250)
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = Localization.ResourceStrings.GetString(28208)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(276, 115)
        Me.Label9.Name = Localization.ResourceStrings.GetString(24300)
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = Localization.ResourceStrings.GetString(28216)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(276, 84)
        Me.Label8.Name = Localization.ResourceStrings.GetString(20416)
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = Localization.ResourceStrings.GetString(28224)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(276, 17)
        Me.Label7.Name = Localization.ResourceStrings.GetString(20364)
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = Localization.ResourceStrings.GetString(28232)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(276, 51)
        Me.Label6.Name = Localization.ResourceStrings.GetString(13084)
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = Localization.ResourceStrings.GetString(28240)
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Location = New System.Drawing.Point(69, 80)
        Me.MyTextBox4.MaxLength = 50
        Me.MyTextBox4.Name = Localization.ResourceStrings.GetString(20254)
        Me.MyTextBox4.ReadOnly = True
        Me.MyTextBox4.HintText = ""
        Me.MyTextBox4.ShowContextMenu = True
        Me.MyTextBox4.Size = New System.Drawing.Size(162, 21)
        Me.MyTextBox4.TabIndex = 64
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 84)
        Me.Label19.Name = Localization.ResourceStrings.GetString(71146)
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = Localization.ResourceStrings.GetString(28262)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(69, 47)
        Me.MyTextBox2.MaxLength = 50
        Me.MyTextBox2.Name = Localization.ResourceStrings.GetString(13110)
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(162, 21)
        Me.MyTextBox2.TabIndex = 62
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 51)
        Me.Label20.Name = Localization.ResourceStrings.GetString(71164)
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = Localization.ResourceStrings.GetString(28274)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(69, 13)
        Me.MyTextBox1.MaxLength = 50
        Me.MyTextBox1.Name = Localization.ResourceStrings.GetString(12916)
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(102, 21)
        Me.MyTextBox1.TabIndex = 60
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 17)
        Me.Label21.Name = Localization.ResourceStrings.GetString(71182)
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = Localization.ResourceStrings.GetString(28286)
        '
        'MyPanel1
        '
        Me.MyPanel1.Controls.Add(Me.PngButton1)
        Me.MyPanel1.Controls.Add(Me.MyComboBox1)
        Me.MyPanel1.Controls.Add(Me.MyLineTextBox4)
        Me.MyPanel1.Controls.Add(Me.DateTimePicker1)
        Me.MyPanel1.Controls.Add(Me.Label5)
        Me.MyPanel1.Controls.Add(Me.Label4)
        Me.MyPanel1.Controls.Add(Me.MyLineTextBox3)
        Me.MyPanel1.Controls.Add(Me.Label3)
        Me.MyPanel1.Controls.Add(Me.Label1)
        Me.MyPanel1.Controls.Add(Me.MyLineTextBox2)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 40)
        Me.MyPanel1.Name = Localization.ResourceStrings.GetString(24194)
        Me.MyPanel1.Size = New System.Drawing.Size(968, 76)
        Me.MyPanel1.TabIndex = 31
        '
        'MyComboBox1
        '
        Me.MyComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MyComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(73, 41)
        Me.MyComboBox1.Name = Localization.ResourceStrings.GetString(27760)
        Me.MyComboBox1.PlaceholderText = ""
        Me.MyComboBox1.ShowContextMenu = True
        Me.MyComboBox1.ShowQueryList = True
        Me.MyComboBox1.Size = New System.Drawing.Size(179, 20)
        Me.MyComboBox1.TabIndex = 21
        '
        'MyLineTextBox4
        '
        Me.MyLineTextBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox4.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox4.Location = New System.Drawing.Point(593, 12)
        Me.MyLineTextBox4.MaxLength = 20
        Me.MyLineTextBox4.Name = Localization.ResourceStrings.GetString(50232)
        Me.MyLineTextBox4.ReadOnly = True
        Me.MyLineTextBox4.HintText = ""
        Me.MyLineTextBox4.ShowContextMenu = True
        Me.MyLineTextBox4.Size = New System.Drawing.Size(141, 19)
        Me.MyLineTextBox4.TabIndex = 18
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(593, 12)
        Me.DateTimePicker1.Name = Localization.ResourceStrings.GetString(24398)
        Me.DateTimePicker1.Size = New System.Drawing.Size(141, 18)
        Me.DateTimePicker1.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(522, 17)
        Me.Label5.Name = Localization.ResourceStrings.GetString(3596)
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = Localization.ResourceStrings.GetString(71766)
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(745, 15)
        Me.Label4.Name = Localization.ResourceStrings.GetString(3538)
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = Localization.ResourceStrings.GetString(50278)
        '
        'MyLineTextBox3
        '
        Me.MyLineTextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox3.Location = New System.Drawing.Point(816, 10)
        Me.MyLineTextBox3.MaxLength = 20
        Me.MyLineTextBox3.Name = Localization.ResourceStrings.GetString(50292)
        Me.MyLineTextBox3.ReadOnly = True
        Me.MyLineTextBox3.HintText = ""
        Me.MyLineTextBox3.ShowContextMenu = True
        Me.MyLineTextBox3.Size = New System.Drawing.Size(141, 19)
        Me.MyLineTextBox3.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(302, 44)
        Me.Label3.Name = Localization.ResourceStrings.GetString(3414)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = Localization.ResourceStrings.GetString(50324)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 45)
        Me.Label1.Name = Localization.ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = Localization.ResourceStrings.GetString(71200)
        '
        'MyLineTextBox2
        '
        Me.MyLineTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox2.Location = New System.Drawing.Point(349, 40)
        Me.MyLineTextBox2.MaxLength = 200
        Me.MyLineTextBox2.Name = Localization.ResourceStrings.GetString(50334)
        Me.MyLineTextBox2.HintText = ""
        Me.MyLineTextBox2.ShowContextMenu = True
        Me.MyLineTextBox2.Size = New System.Drawing.Size(608, 19)
        Me.MyLineTextBox2.TabIndex = 11
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(968, 605)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = Localization.ResourceStrings.GetString(5116)
        Me.Text = Localization.ResourceStrings.GetString(5116)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MyPanel3.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
