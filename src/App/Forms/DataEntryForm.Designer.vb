Imports Localization

Namespace App.Forms
    Partial Friend Class DataEntryForm
        Inherits System.Windows.Forms.Form

        Private _resource As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._resource = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataEntryForm))
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.Splitter1 = New System.Windows.Forms.Splitter()
            Me.MyTextBox1 = New InputControls.CustomTextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Panel1 = New FormControls.HoverTrackingPanel()
            Me.PngButton1 = New App.Ui4.ImageButton()
            Me.SearchComboBox1 = New SelectionControls.SearchComboBox()
            Me.MyTextBox8 = New InputControls.CustomTextBox()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.MyTextBox7 = New InputControls.CustomTextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.MyTextBox6 = New InputControls.CustomTextBox()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
            Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.MyTextBox5 = New InputControls.CustomTextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.MyTextBox4 = New InputControls.CustomTextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.MyTextBox2 = New InputControls.CustomTextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.Panel2 = New FormControls.HoverTrackingPanel()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.MyProgress1 = New ProgressUI.ProgressPanel()
            Me.DataGridView2 = New System.Windows.Forms.DataGridView()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._resource)
            Me.Panel1.SuspendLayout()
            Me.ToolStrip1.SuspendLayout()
            Me.Panel2.SuspendLayout()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
            Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter1.Enabled = False
            Me.Splitter1.Location = New System.Drawing.Point(0, 174)
            Me.Splitter1.Name = ResourceStrings.GetString(24158)
            Me.Splitter1.Size = New System.Drawing.Size(826, 2)
            Me.Splitter1.TabIndex = 31
            Me.Splitter1.TabStop = False
            Me.MyTextBox1.Location = New System.Drawing.Point(67, 20)
            Me.MyTextBox1.MaxLength = 50
            Me.MyTextBox1.Name = ResourceStrings.GetString(12916)
            SetTextBoxValue(Me.MyTextBox1, "")
            SetTextBoxFlag(Me.MyTextBox1, True)
            Me.MyTextBox1.Size = New System.Drawing.Size(126, 21)
            Me.MyTextBox1.TabIndex = 1
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(16, 24)
            Me.Label1.Name = ResourceStrings.GetString(3482)
            Me.Label1.Size = New System.Drawing.Size(47, 12)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = ResourceStrings.GetString(24180)
            Me.Panel1.Controls.Add(Me.PngButton1)
            Me.Panel1.Controls.Add(Me.SearchComboBox1)
            Me.Panel1.Controls.Add(Me.MyTextBox8)
            Me.Panel1.Controls.Add(Me.Label10)
            Me.Panel1.Controls.Add(Me.MyTextBox7)
            Me.Panel1.Controls.Add(Me.Label9)
            Me.Panel1.Controls.Add(Me.MyTextBox6)
            Me.Panel1.Controls.Add(Me.Label8)
            Me.Panel1.Controls.Add(Me.DateTimePicker2)
            Me.Panel1.Controls.Add(Me.DateTimePicker1)
            Me.Panel1.Controls.Add(Me.Label7)
            Me.Panel1.Controls.Add(Me.Label6)
            Me.Panel1.Controls.Add(Me.MyTextBox5)
            Me.Panel1.Controls.Add(Me.Label5)
            Me.Panel1.Controls.Add(Me.MyTextBox4)
            Me.Panel1.Controls.Add(Me.Label4)
            Me.Panel1.Controls.Add(Me.Label3)
            Me.Panel1.Controls.Add(Me.MyTextBox2)
            Me.Panel1.Controls.Add(Me.Label2)
            Me.Panel1.Controls.Add(Me.MyTextBox1)
            Me.Panel1.Controls.Add(Me.Label1)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel1.Location = New System.Drawing.Point(0, 40)
            Me.Panel1.Name = ResourceStrings.GetString(24194)
            Me.Panel1.Size = New System.Drawing.Size(826, 134)
            Me.Panel1.TabIndex = 30
            Me.PngButton1.BackColor = System.Drawing.Color.Transparent
            Me.PngButton1.BackgroundImage = GetSharedResourceOne()
            SetButtonImage(Me.PngButton1, GetSharedResourceTwo())
            SetButtonText(Me.PngButton1, "")
            SetButtonAltImage(Me.PngButton1, GetSharedResourceThree())
            SetButtonState(Me.PngButton1, 255)
            SetButtonColor(Me.PngButton1, System.Drawing.Color.White)
            SetButtonBackImage(Me.PngButton1, GetSharedResourceOne())
            Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton1.Location = New System.Drawing.Point(199, 20)
            Me.PngButton1.Name = ResourceStrings.GetString(12266)
            Me.PngButton1.Size = New System.Drawing.Size(19, 20)
            Me.PngButton1.TabIndex = 21
            Me.ToolTip1.SetToolTip(Me.PngButton1, ResourceStrings.GetString(24214))
            Me.SearchComboBox1.FormattingEnabled = True
            Me.SearchComboBox1.Location = New System.Drawing.Point(279, 20)
            Me.SearchComboBox1.Name = ResourceStrings.GetString(20164)
            SetFieldCaption(Me.SearchComboBox1, "")
            SetFieldRequired(Me.SearchComboBox1, True)
            Me.SearchComboBox1.Size = New System.Drawing.Size(128, 20)
            Me.SearchComboBox1.TabIndex = 20
            Me.MyTextBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.MyTextBox8.Location = New System.Drawing.Point(279, 98)
            Me.MyTextBox8.MaxLength = 500
            Me.MyTextBox8.Name = ResourceStrings.GetString(24226)
            SetTextBoxValue(Me.MyTextBox8, "")
            SetTextBoxFlag(Me.MyTextBox8, True)
            Me.MyTextBox8.Size = New System.Drawing.Size(522, 21)
            Me.MyTextBox8.TabIndex = 19
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(230, 102)
            Me.Label10.Name = ResourceStrings.GetString(24250)
            Me.Label10.Size = New System.Drawing.Size(29, 12)
            Me.Label10.TabIndex = 18
            Me.Label10.Text = ResourceStrings.GetString(24268)
            Me.MyTextBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.MyTextBox7.Location = New System.Drawing.Point(662, 59)
            Me.MyTextBox7.MaxLength = 50
            Me.MyTextBox7.Name = ResourceStrings.GetString(24276)
            SetTextBoxValue(Me.MyTextBox7, "")
            SetTextBoxFlag(Me.MyTextBox7, True)
            Me.MyTextBox7.Size = New System.Drawing.Size(139, 21)
            Me.MyTextBox7.TabIndex = 17
            SetHostLayoutMode(Me.MyTextBox7, InputControls.CustomTextBox.TextDataType.Numeric)
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(606, 63)
            Me.Label9.Name = ResourceStrings.GetString(24300)
            Me.Label9.Size = New System.Drawing.Size(53, 12)
            Me.Label9.TabIndex = 16
            Me.Label9.Text = ResourceStrings.GetString(24316)
            Me.MyTextBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.MyTextBox6.Location = New System.Drawing.Point(662, 20)
            Me.MyTextBox6.MaxLength = 50
            Me.MyTextBox6.Name = ResourceStrings.GetString(24328)
            SetTextBoxValue(Me.MyTextBox6, "")
            SetTextBoxFlag(Me.MyTextBox6, True)
            Me.MyTextBox6.Size = New System.Drawing.Size(139, 21)
            Me.MyTextBox6.TabIndex = 15
            SetHostLayoutMode(Me.MyTextBox6, InputControls.CustomTextBox.TextDataType.Numeric)
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(606, 24)
            Me.Label8.Name = ResourceStrings.GetString(20416)
            Me.Label8.Size = New System.Drawing.Size(53, 12)
            Me.Label8.TabIndex = 14
            Me.Label8.Text = ResourceStrings.GetString(24352)
            Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker2.Location = New System.Drawing.Point(470, 59)
            Me.DateTimePicker2.Name = ResourceStrings.GetString(24364)
            Me.DateTimePicker2.Size = New System.Drawing.Size(124, 21)
            Me.DateTimePicker2.TabIndex = 13
            Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
            Me.DateTimePicker1.Location = New System.Drawing.Point(470, 20)
            Me.DateTimePicker1.Name = ResourceStrings.GetString(24398)
            Me.DateTimePicker1.Size = New System.Drawing.Size(124, 21)
            Me.DateTimePicker1.TabIndex = 11
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(413, 63)
            Me.Label7.Name = ResourceStrings.GetString(20364)
            Me.Label7.Size = New System.Drawing.Size(53, 12)
            Me.Label7.TabIndex = 11
            Me.Label7.Text = ResourceStrings.GetString(24432)
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(413, 24)
            Me.Label6.Name = ResourceStrings.GetString(13084)
            Me.Label6.Size = New System.Drawing.Size(53, 12)
            Me.Label6.TabIndex = 10
            Me.Label6.Text = ResourceStrings.GetString(24444)
            Me.MyTextBox5.Location = New System.Drawing.Point(67, 98)
            Me.MyTextBox5.MaxLength = 50
            Me.MyTextBox5.Name = ResourceStrings.GetString(20340)
            SetTextBoxValue(Me.MyTextBox5, "")
            SetTextBoxFlag(Me.MyTextBox5, True)
            Me.MyTextBox5.Size = New System.Drawing.Size(150, 21)
            Me.MyTextBox5.TabIndex = 5
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(16, 102)
            Me.Label5.Name = ResourceStrings.GetString(3596)
            Me.Label5.Size = New System.Drawing.Size(41, 12)
            Me.Label5.TabIndex = 8
            Me.Label5.Text = ResourceStrings.GetString(15654)
            Me.MyTextBox4.Location = New System.Drawing.Point(279, 59)
            Me.MyTextBox4.MaxLength = 50
            Me.MyTextBox4.Name = ResourceStrings.GetString(20254)
            SetTextBoxValue(Me.MyTextBox4, "")
            SetTextBoxFlag(Me.MyTextBox4, True)
            Me.MyTextBox4.Size = New System.Drawing.Size(127, 21)
            Me.MyTextBox4.TabIndex = 9
            SetHostLayoutMode(Me.MyTextBox4, InputControls.CustomTextBox.TextDataType.Numeric)
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(230, 63)
            Me.Label4.Name = ResourceStrings.GetString(3538)
            Me.Label4.Size = New System.Drawing.Size(29, 12)
            Me.Label4.TabIndex = 6
            Me.Label4.Text = ResourceStrings.GetString(24456)
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(230, 24)
            Me.Label3.Name = ResourceStrings.GetString(3414)
            Me.Label3.Size = New System.Drawing.Size(47, 12)
            Me.Label3.TabIndex = 4
            Me.Label3.Text = ResourceStrings.GetString(24464)
            Me.MyTextBox2.Location = New System.Drawing.Point(67, 59)
            Me.MyTextBox2.MaxLength = 50
            Me.MyTextBox2.Name = ResourceStrings.GetString(13110)
            SetTextBoxValue(Me.MyTextBox2, "")
            SetTextBoxFlag(Me.MyTextBox2, True)
            Me.MyTextBox2.Size = New System.Drawing.Size(150, 21)
            Me.MyTextBox2.TabIndex = 3
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(16, 63)
            Me.Label2.Name = ResourceStrings.GetString(3612)
            Me.Label2.Size = New System.Drawing.Size(47, 12)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = ResourceStrings.GetString(24478)
            Me.ToolStripSeparator2.Name = ResourceStrings.GetString(6408)
            Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
            Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
            Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripSeparator6, Me.ToolStripButton7})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = ResourceStrings.GetString(6262)
            Me.ToolStrip1.Size = New System.Drawing.Size(826, 40)
            Me.ToolStrip1.TabIndex = 29
            Me.ToolStrip1.Text = ResourceStrings.GetString(6262)
            Me.ToolStripButton1.Image = GetSharedResourceFour()
            Me.ToolStripButton1.Name = ResourceStrings.GetString(24492)
            Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton1.Text = ResourceStrings.GetString(24526)
            Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton1.ToolTipText = ResourceStrings.GetString(24542)
            Me.ToolStripSeparator1.Name = ResourceStrings.GetString(6330)
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
            Me.ToolStripButton2.Image = GetSharedResourceFive()
            Me.ToolStripButton2.Name = ResourceStrings.GetString(24550)
            Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton2.Text = ResourceStrings.GetString(24584)
            Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton2.ToolTipText = ResourceStrings.GetString(24600)
            Me.ToolStripButton3.Image = GetSharedResourceSix()
            Me.ToolStripButton3.Name = ResourceStrings.GetString(6372)
            Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton3.Text = ResourceStrings.GetString(24608)
            Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton3.ToolTipText = ResourceStrings.GetString(24624)
            Me.ToolStripSeparator3.Name = ResourceStrings.GetString(24632)
            Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
            Me.ToolStripButton4.Enabled = False
            Me.ToolStripButton4.Image = GetSharedResourceSeven()
            Me.ToolStripButton4.Name = ResourceStrings.GetString(6286)
            Me.ToolStripButton4.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton4.Text = ResourceStrings.GetString(24674)
            Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton4.ToolTipText = ResourceStrings.GetString(24690)
            Me.ToolStripSeparator4.Name = ResourceStrings.GetString(24698)
            Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
            Me.ToolStripButton5.Enabled = False
            Me.ToolStripButton5.Image = GetSharedResourceEight()
            Me.ToolStripButton5.Name = ResourceStrings.GetString(6450)
            Me.ToolStripButton5.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton5.Text = ResourceStrings.GetString(24740)
            Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton5.ToolTipText = ResourceStrings.GetString(24756)
            Me.ToolStripSeparator5.Name = ResourceStrings.GetString(24764)
            Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
            Me.ToolStripButton6.Image = GetSharedResourceNine()
            Me.ToolStripButton6.Name = ResourceStrings.GetString(24806)
            Me.ToolStripButton6.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton6.Text = ResourceStrings.GetString(24842)
            Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton6.ToolTipText = ResourceStrings.GetString(24858)
            Me.ToolStripSeparator6.Name = ResourceStrings.GetString(24866)
            Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
            Me.ToolStripButton7.Image = GetSharedResourceTen()
            Me.ToolStripButton7.Name = ResourceStrings.GetString(24908)
            Me.ToolStripButton7.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton7.Text = ResourceStrings.GetString(24944)
            Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton7.ToolTipText = ResourceStrings.GetString(24960)
            Me.Panel2.Controls.Add(Me.DataGridView1)
            Me.Panel2.Controls.Add(Me.MyProgress1)
            Me.Panel2.Controls.Add(Me.DataGridView2)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel2.Location = New System.Drawing.Point(0, 176)
            Me.Panel2.Name = ResourceStrings.GetString(24968)
            Me.Panel2.Size = New System.Drawing.Size(826, 376)
            Me.Panel2.TabIndex = 33
            Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.DataGridView1.Location = New System.Drawing.Point(651, 19)
            Me.DataGridView1.Name = ResourceStrings.GetString(24988)
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.Size = New System.Drawing.Size(140, 58)
            Me.DataGridView1.TabIndex = 18
            Me.DataGridView1.Visible = False
            Me.MyProgress1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.MyProgress1.BackgroundImage = CType(resources.GetObject(ResourceStrings.GetString(25018)), System.Drawing.Image)
            SetSettingFloat(Me.MyProgress1, 0.0!)
            SetSettingBool(Me.MyProgress1, False)
            Me.MyProgress1.Location = New System.Drawing.Point(289, 119)
            Me.MyProgress1.Name = ResourceStrings.GetString(25076)
            SetSettingLong(Me.MyProgress1, 0L)
            SetSettingKey(Me.MyProgress1, ResourceStrings.GetString(25102))
            SetSettingLabel(Me.MyProgress1, Nothing)
            Me.MyProgress1.Size = New System.Drawing.Size(267, 84)
            Me.MyProgress1.TabIndex = 17
            Me.MyProgress1.Visible = False
            Me.DataGridView2.AllowUserToAddRows = False
            Me.DataGridView2.AllowUserToDeleteRows = False
            Me.DataGridView2.AllowUserToResizeColumns = False
            Me.DataGridView2.AllowUserToResizeRows = False
            DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
            Me.DataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            DataGridViewCellStyle2.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
            Me.DataGridView2.ColumnHeadersHeight = 30
            Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle3.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle3
            Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView2.EnableHeadersVisualStyles = False
            Me.DataGridView2.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
            Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
            Me.DataGridView2.MultiSelect = False
            Me.DataGridView2.Name = ResourceStrings.GetString(25122)
            Me.DataGridView2.ReadOnly = True
            Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            DataGridViewCellStyle4.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
            Me.DataGridView2.RowHeadersWidth = 50
            Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.DataGridView2.RowTemplate.Height = 23
            Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView2.Size = New System.Drawing.Size(826, 376)
            Me.DataGridView2.TabIndex = 16
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(826, 552)
            Me.Controls.Add(Me.Panel2)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.Panel1)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Name = ResourceStrings.GetString(4792)
            Me.Text = ResourceStrings.GetString(4792)
            Me.Panel1.ResumeLayout(False)
            Me.Panel1.PerformLayout()
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.Panel2.ResumeLayout(False)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
        Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Panel1 As FormControls.HoverTrackingPanel
        Friend WithEvents PngButton1 As App.Ui4.ImageButton
        Friend WithEvents SearchComboBox1 As SelectionControls.SearchComboBox
        Friend WithEvents MyTextBox8 As InputControls.CustomTextBox
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox7 As InputControls.CustomTextBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox6 As InputControls.CustomTextBox
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
        Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox5 As InputControls.CustomTextBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents Panel2 As FormControls.HoverTrackingPanel
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Friend WithEvents MyProgress1 As ProgressUI.ProgressPanel
        Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    End Class
End Namespace
