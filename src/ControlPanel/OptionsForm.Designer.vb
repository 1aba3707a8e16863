Namespace ControlPanel
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        _resource = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        ToolStrip1 = New ToolStrip()
        ToolStripLabel1 = New ToolStripButton()
        ToolStripSeparator1 = New ToolStripSeparator()
        ToolStripLabel2 = New ToolStripButton()
        ToolStripSeparator2 = New ToolStripSeparator()
        ToolStripButton2 = New ToolStripButton()
        ToolStripSeparator3 = New ToolStripSeparator()
        ToolStripButton1 = New ToolStripButton()
        ToolStripSeparator4 = New ToolStripSeparator()
        ToolStripButton3 = New ToolStripButton()
        Splitter1 = New Splitter()
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        MyPanel3 = New FormControls.HoverTrackingPanel()
        DataGridView1 = New DataGridView()
        MyPanel2 = New FormControls.HoverTrackingPanel()
        CheckBox19 = New CheckBox()
        CheckBox18 = New CheckBox()
        CheckBox17 = New CheckBox()
        CheckBox16 = New CheckBox()
        CheckBox15 = New CheckBox()
        CheckBox14 = New CheckBox()
        CheckBox13 = New CheckBox()
        CheckBox12 = New CheckBox()
        CheckBox11 = New CheckBox()
        CheckBox10 = New CheckBox()
        CheckBox9 = New CheckBox()
        CheckBox8 = New CheckBox()
        CheckBox7 = New CheckBox()
        CheckBox6 = New CheckBox()
        CheckBox5 = New CheckBox()
        CheckBox4 = New CheckBox()
        CheckBox3 = New CheckBox()
        CheckBox2 = New CheckBox()
        CheckBox1 = New CheckBox()
        MyPanel1 = New FormControls.HoverTrackingPanel()
        ImageComboBox2 = New ThumbnailControls.ThumbnailComboBox()
        ImageComboBox1 = New ThumbnailControls.ThumbnailComboBox()
        MyTextBox8 = New InputControls.CustomTextBox()
        Label8 = New Label()
        Label7 = New Label()
        Label6 = New Label()
        MyTextBox5 = New InputControls.CustomTextBox()
        Label5 = New Label()
        MyTextBox4 = New InputControls.CustomTextBox()
        Label4 = New Label()
        MyTextBox3 = New InputControls.CustomTextBox()
        Label3 = New Label()
        MyTextBox2 = New InputControls.CustomTextBox()
        Label2 = New Label()
        MyTextBox1 = New InputControls.CustomTextBox()
        Label1 = New Label()
        ToolStrip1.SuspendLayout()
        MyPanel3.SuspendLayout()
        CType(DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        MyPanel2.SuspendLayout()
        MyPanel1.SuspendLayout()
        SuspendLayout()
        '
        'ToolStrip1
        '
        ToolStrip1.BackColor = Color.FromArgb(242, 242, 242)
        ToolStrip1.GripStyle = ToolStripGripStyle.Hidden
        ToolStrip1.Items.AddRange(New ToolStripItem() {ToolStripLabel1, ToolStripSeparator1, ToolStripLabel2, ToolStripSeparator2, ToolStripButton2, ToolStripSeparator3, ToolStripButton1, ToolStripSeparator4, ToolStripButton3})
        ToolStrip1.Location = New Point(0, 0)
        ToolStrip1.Name = Localization.ResourceStrings.GetString(6262)
        ToolStrip1.Size = New Size(703, 40)
        ToolStrip1.TabIndex = 5
        ToolStrip1.Text = Localization.ResourceStrings.GetString(6262)
        '
        'ToolStripLabel1
        '
        ToolStripLabel1.Image = ResolveResource1()
        ToolStripLabel1.Name = Localization.ResourceStrings.GetString(24492)
        ToolStripLabel1.Size = New Size(52, 37)
        ToolStripLabel1.Text = Localization.ResourceStrings.GetString(24526)
        ToolStripLabel1.TextImageRelation = TextImageRelation.ImageAboveText
        ToolStripLabel1.ToolTipText = Localization.ResourceStrings.GetString(24542)
        '
        'ToolStripSeparator1
        '
        ToolStripSeparator1.Name = Localization.ResourceStrings.GetString(6330)
        ToolStripSeparator1.Size = New Size(6, 40)
        '
        'ToolStripLabel2
        '
        ToolStripLabel2.Image = ResolveResource2()
        ToolStripLabel2.Name = Localization.ResourceStrings.GetString(24550)
        ToolStripLabel2.Size = New Size(52, 37)
        ToolStripLabel2.Text = Localization.ResourceStrings.GetString(24584)
        ToolStripLabel2.TextImageRelation = TextImageRelation.ImageAboveText
        ToolStripLabel2.ToolTipText = Localization.ResourceStrings.GetString(24600)
        '
        'ToolStripSeparator2
        '
        ToolStripSeparator2.Name = Localization.ResourceStrings.GetString(6408)
        ToolStripSeparator2.Size = New Size(6, 40)
        '
        'ToolStripButton2
        '
        ToolStripButton2.Image = ResolveResource3()
        ToolStripButton2.Name = Localization.ResourceStrings.GetString(6372)
        ToolStripButton2.Size = New Size(52, 37)
        ToolStripButton2.Text = Localization.ResourceStrings.GetString(24608)
        ToolStripButton2.TextImageRelation = TextImageRelation.ImageAboveText
        ToolStripButton2.ToolTipText = Localization.ResourceStrings.GetString(24624)
        '
        'ToolStripSeparator3
        '
        ToolStripSeparator3.Name = Localization.ResourceStrings.GetString(24632)
        ToolStripSeparator3.Size = New Size(6, 40)
        '
        'ToolStripButton1
        '
        ToolStripButton1.Enabled = False
        ToolStripButton1.Image = ResolveResource4()
        ToolStripButton1.Name = Localization.ResourceStrings.GetString(6286)
        ToolStripButton1.Size = New Size(52, 37)
        ToolStripButton1.Text = Localization.ResourceStrings.GetString(24674)
        ToolStripButton1.TextImageRelation = TextImageRelation.ImageAboveText
        ToolStripButton1.ToolTipText = Localization.ResourceStrings.GetString(24690)
        '
        'ToolStripSeparator4
        '
        ToolStripSeparator4.Name = Localization.ResourceStrings.GetString(24698)
        ToolStripSeparator4.Size = New Size(6, 40)
        '
        'ToolStripButton3
        '
        ToolStripButton3.Enabled = False
        ToolStripButton3.Image = ResolveResource5()
        ToolStripButton3.Name = Localization.ResourceStrings.GetString(6450)
        ToolStripButton3.Size = New Size(52, 37)
        ToolStripButton3.Text = Localization.ResourceStrings.GetString(24740)
        ToolStripButton3.TextImageRelation = TextImageRelation.ImageAboveText
        ToolStripButton3.ToolTipText = Localization.ResourceStrings.GetString(24756)
        '
        'Splitter1
        '
        Splitter1.BackColor = Color.FromArgb(242, 242, 242)
        Splitter1.Dock = DockStyle.Top
        Splitter1.Enabled = False
        Splitter1.Location = New Point(0, 155)
        Splitter1.Name = Localization.ResourceStrings.GetString(24158)
        Splitter1.Size = New Size(703, 2)
        Splitter1.TabIndex = 10
        Splitter1.TabStop = False
        '
        'MyPanel3
        '
        MyPanel3.Controls.Add(DataGridView1)
        MyPanel3.Dock = DockStyle.Fill
        MyPanel3.Location = New Point(0, 249)
        MyPanel3.Name = Localization.ResourceStrings.GetString(27450)
        MyPanel3.Size = New Size(703, 235)
        MyPanel3.TabIndex = 12
        '
        'DataGridView1
        '
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.FromArgb(252, 252, 252)
        DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView1.BackgroundColor = Color.White
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
        DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = Color.FromArgb(240, 240, 240)
        DataGridViewCellStyle2.Font = New Font(Localization.ResourceStrings.GetString(12432), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True
        DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridView1.ColumnHeadersHeight = 30
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = SystemColors.Window
        DataGridViewCellStyle3.Font = New Font(Localization.ResourceStrings.GetString(12432), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.False
        DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        DataGridView1.Dock = DockStyle.Fill
        DataGridView1.EnableHeadersVisualStyles = False
        DataGridView1.GridColor = Color.FromArgb(232, 232, 232)
        DataGridView1.Location = New Point(0, 0)
        DataGridView1.MultiSelect = False
        DataGridView1.Name = Localization.ResourceStrings.GetString(25122)
        DataGridView1.ReadOnly = True
        DataGridView1.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = Color.FromArgb(240, 240, 240)
        DataGridViewCellStyle4.Font = New Font(Localization.ResourceStrings.GetString(12432), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.True
        DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        DataGridView1.RowHeadersWidth = 50
        DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridView1.RowTemplate.Height = 23
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.Size = New Size(703, 235)
        DataGridView1.TabIndex = 15
        '
        'MyPanel2
        '
        MyPanel2.Controls.Add(CheckBox19)
        MyPanel2.Controls.Add(CheckBox18)
        MyPanel2.Controls.Add(CheckBox17)
        MyPanel2.Controls.Add(CheckBox16)
        MyPanel2.Controls.Add(CheckBox15)
        MyPanel2.Controls.Add(CheckBox14)
        MyPanel2.Controls.Add(CheckBox13)
        MyPanel2.Controls.Add(CheckBox12)
        MyPanel2.Controls.Add(CheckBox11)
        MyPanel2.Controls.Add(CheckBox10)
        MyPanel2.Controls.Add(CheckBox9)
        MyPanel2.Controls.Add(CheckBox8)
        MyPanel2.Controls.Add(CheckBox7)
        MyPanel2.Controls.Add(CheckBox6)
        MyPanel2.Controls.Add(CheckBox5)
        MyPanel2.Controls.Add(CheckBox4)
        MyPanel2.Controls.Add(CheckBox3)
        MyPanel2.Controls.Add(CheckBox2)
        MyPanel2.Controls.Add(CheckBox1)
        MyPanel2.Dock = DockStyle.Top
        MyPanel2.Location = New Point(0, 157)
        MyPanel2.Name = Localization.ResourceStrings.GetString(24968)
        MyPanel2.Size = New Size(703, 92)
        MyPanel2.TabIndex = 11
        '
        'CheckBox19
        '
        CheckBox19.AutoSize = True
        CheckBox19.Location = New Point(491, 65)
        CheckBox19.Name = Localization.ResourceStrings.GetString(36176)
        CheckBox19.Size = New Size(72, 16)
        CheckBox19.TabIndex = 18
        CheckBox19.Text = Localization.ResourceStrings.GetString(6010)
        CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        CheckBox18.AutoSize = True
        CheckBox18.Location = New Point(408, 65)
        CheckBox18.Name = Localization.ResourceStrings.GetString(36200)
        CheckBox18.Size = New Size(72, 16)
        CheckBox18.TabIndex = 17
        CheckBox18.Text = Localization.ResourceStrings.GetString(5952)
        CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        CheckBox17.AutoSize = True
        CheckBox17.Location = New Point(325, 65)
        CheckBox17.Name = Localization.ResourceStrings.GetString(36224)
        CheckBox17.Size = New Size(72, 16)
        CheckBox17.TabIndex = 16
        CheckBox17.Text = Localization.ResourceStrings.GetString(5894)
        CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        CheckBox16.AutoSize = True
        CheckBox16.Location = New Point(163, 65)
        CheckBox16.Name = Localization.ResourceStrings.GetString(36248)
        CheckBox16.Size = New Size(72, 16)
        CheckBox16.TabIndex = 15
        CheckBox16.Text = Localization.ResourceStrings.GetString(5770)
        CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        CheckBox15.AutoSize = True
        CheckBox15.Location = New Point(86, 65)
        CheckBox15.Name = Localization.ResourceStrings.GetString(36272)
        CheckBox15.Size = New Size(72, 16)
        CheckBox15.TabIndex = 14
        CheckBox15.Text = Localization.ResourceStrings.GetString(5712)
        CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        CheckBox14.AutoSize = True
        CheckBox14.Location = New Point(12, 65)
        CheckBox14.Name = Localization.ResourceStrings.GetString(36296)
        CheckBox14.Size = New Size(72, 16)
        CheckBox14.TabIndex = 13
        CheckBox14.Text = Localization.ResourceStrings.GetString(5654)
        CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        CheckBox13.AutoSize = True
        CheckBox13.Location = New Point(491, 38)
        CheckBox13.Name = Localization.ResourceStrings.GetString(36320)
        CheckBox13.Size = New Size(72, 16)
        CheckBox13.TabIndex = 12
        CheckBox13.Text = Localization.ResourceStrings.GetString(5530)
        CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        CheckBox12.AutoSize = True
        CheckBox12.Location = New Point(408, 38)
        CheckBox12.Name = Localization.ResourceStrings.GetString(36344)
        CheckBox12.Size = New Size(72, 16)
        CheckBox12.TabIndex = 11
        CheckBox12.Text = Localization.ResourceStrings.GetString(36368)
        CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        CheckBox11.AutoSize = True
        CheckBox11.Location = New Point(325, 38)
        CheckBox11.Name = Localization.ResourceStrings.GetString(36380)
        CheckBox11.Size = New Size(72, 16)
        CheckBox11.TabIndex = 10
        CheckBox11.Text = Localization.ResourceStrings.GetString(5414)
        CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        CheckBox10.AutoSize = True
        CheckBox10.Location = New Point(245, 38)
        CheckBox10.Name = Localization.ResourceStrings.GetString(36404)
        CheckBox10.Size = New Size(72, 16)
        CheckBox10.TabIndex = 9
        CheckBox10.Text = Localization.ResourceStrings.GetString(5290)
        CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        CheckBox9.AutoSize = True
        CheckBox9.Location = New Point(163, 38)
        CheckBox9.Name = Localization.ResourceStrings.GetString(36428)
        CheckBox9.Size = New Size(72, 16)
        CheckBox9.TabIndex = 8
        CheckBox9.Text = Localization.ResourceStrings.GetString(5232)
        CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        CheckBox8.AutoSize = True
        CheckBox8.Location = New Point(86, 38)
        CheckBox8.Name = Localization.ResourceStrings.GetString(36450)
        CheckBox8.Size = New Size(72, 16)
        CheckBox8.TabIndex = 7
        CheckBox8.Text = Localization.ResourceStrings.GetString(5174)
        CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        CheckBox7.AutoSize = True
        CheckBox7.Location = New Point(12, 38)
        CheckBox7.Name = Localization.ResourceStrings.GetString(36472)
        CheckBox7.Size = New Size(72, 16)
        CheckBox7.TabIndex = 6
        CheckBox7.Text = Localization.ResourceStrings.GetString(5116)
        CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        CheckBox6.AutoSize = True
        CheckBox6.Location = New Point(408, 10)
        CheckBox6.Name = Localization.ResourceStrings.GetString(36494)
        CheckBox6.Size = New Size(84, 16)
        CheckBox6.TabIndex = 5
        CheckBox6.Text = Localization.ResourceStrings.GetString(4672)
        CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        CheckBox5.AutoSize = True
        CheckBox5.Location = New Point(325, 10)
        CheckBox5.Name = Localization.ResourceStrings.GetString(36516)
        CheckBox5.Size = New Size(72, 16)
        CheckBox5.TabIndex = 4
        CheckBox5.Text = Localization.ResourceStrings.GetString(36538)
        CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        CheckBox4.AutoSize = True
        CheckBox4.Location = New Point(245, 10)
        CheckBox4.Name = Localization.ResourceStrings.GetString(36550)
        CheckBox4.Size = New Size(72, 16)
        CheckBox4.TabIndex = 3
        CheckBox4.Text = Localization.ResourceStrings.GetString(4732)
        CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        CheckBox3.AutoSize = True
        CheckBox3.Location = New Point(163, 10)
        CheckBox3.Name = Localization.ResourceStrings.GetString(36572)
        CheckBox3.Size = New Size(72, 16)
        CheckBox3.TabIndex = 2
        CheckBox3.Text = Localization.ResourceStrings.GetString(36594)
        CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        CheckBox2.AutoSize = True
        CheckBox2.Location = New Point(86, 10)
        CheckBox2.Name = Localization.ResourceStrings.GetString(26908)
        CheckBox2.Size = New Size(72, 16)
        CheckBox2.TabIndex = 1
        CheckBox2.Text = Localization.ResourceStrings.GetString(28344)
        CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        CheckBox1.AutoSize = True
        CheckBox1.Location = New Point(12, 10)
        CheckBox1.Name = Localization.ResourceStrings.GetString(27150)
        CheckBox1.Size = New Size(66, 16)
        CheckBox1.TabIndex = 0
        CheckBox1.Text = Localization.ResourceStrings.GetString(4792)
        CheckBox1.UseVisualStyleBackColor = True
        '
        'MyPanel1
        '
        MyPanel1.Controls.Add(ImageComboBox2)
        MyPanel1.Controls.Add(ImageComboBox1)
        MyPanel1.Controls.Add(MyTextBox8)
        MyPanel1.Controls.Add(Label8)
        MyPanel1.Controls.Add(Label7)
        MyPanel1.Controls.Add(Label6)
        MyPanel1.Controls.Add(MyTextBox5)
        MyPanel1.Controls.Add(Label5)
        MyPanel1.Controls.Add(MyTextBox4)
        MyPanel1.Controls.Add(Label4)
        MyPanel1.Controls.Add(MyTextBox3)
        MyPanel1.Controls.Add(Label3)
        MyPanel1.Controls.Add(MyTextBox2)
        MyPanel1.Controls.Add(Label2)
        MyPanel1.Controls.Add(MyTextBox1)
        MyPanel1.Controls.Add(Label1)
        MyPanel1.Dock = DockStyle.Top
        MyPanel1.Location = New Point(0, 40)
        MyPanel1.Name = Localization.ResourceStrings.GetString(24194)
        MyPanel1.Size = New Size(703, 115)
        MyPanel1.TabIndex = 6
        '
        'ImageComboBox2
        '
        ImageComboBox2.DrawMode = DrawMode.OwnerDrawVariable
        ImageComboBox2.DropDownStyle = ComboBoxStyle.DropDownList
        ImageComboBox2.FormattingEnabled = True
        ImageComboBox2.Location = New Point(437, 49)
        ImageComboBox2.Name = Localization.ResourceStrings.GetString(36606)
        ImageComboBox2.Size = New Size(114, 22)
        ImageComboBox2.TabIndex = 17
        '
        'ImageComboBox1
        '
        ImageComboBox1.DrawMode = DrawMode.OwnerDrawVariable
        ImageComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ImageComboBox1.FormattingEnabled = True
        ImageComboBox1.Location = New Point(437, 17)
        ImageComboBox1.Name = Localization.ResourceStrings.GetString(13242)
        ImageComboBox1.Size = New Size(114, 22)
        ImageComboBox1.TabIndex = 16
        '
        'MyTextBox8
        '
        MyTextBox8.Location = New Point(253, 82)
        MyTextBox8.MaxLength = 500
        MyTextBox8.Name = Localization.ResourceStrings.GetString(24226)
        MyTextBox8.HintText = ""
        MyTextBox8.ShowContextMenu = True
        MyTextBox8.Size = New Size(298, 21)
        MyTextBox8.TabIndex = 15
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New Point(194, 86)
        Label8.Name = Localization.ResourceStrings.GetString(20416)
        Label8.Size = New Size(53, 12)
        Label8.TabIndex = 14
        Label8.Text = Localization.ResourceStrings.GetString(36640)
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New Point(378, 54)
        Label7.Name = Localization.ResourceStrings.GetString(20364)
        Label7.Size = New Size(53, 12)
        Label7.TabIndex = 12
        Label7.Text = Localization.ResourceStrings.GetString(36656)
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New Point(378, 22)
        Label6.Name = Localization.ResourceStrings.GetString(13084)
        Label6.Size = New Size(53, 12)
        Label6.TabIndex = 10
        Label6.Text = Localization.ResourceStrings.GetString(36668)
        '
        'MyTextBox5
        '
        MyTextBox5.Location = New Point(253, 50)
        MyTextBox5.MaxLength = 20
        MyTextBox5.Name = Localization.ResourceStrings.GetString(20340)
        MyTextBox5.HintText = ""
        MyTextBox5.ShowContextMenu = True
        MyTextBox5.Size = New Size(114, 21)
        MyTextBox5.TabIndex = 9
        MyTextBox5.UseSystemPasswordChar = True
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New Point(194, 54)
        Label5.Name = Localization.ResourceStrings.GetString(3596)
        Label5.Size = New Size(53, 12)
        Label5.TabIndex = 8
        Label5.Text = Localization.ResourceStrings.GetString(36680)
        '
        'MyTextBox4
        '
        MyTextBox4.Location = New Point(253, 18)
        MyTextBox4.MaxLength = 20
        MyTextBox4.Name = Localization.ResourceStrings.GetString(20254)
        MyTextBox4.HintText = ""
        MyTextBox4.ShowContextMenu = True
        MyTextBox4.Size = New Size(114, 21)
        MyTextBox4.TabIndex = 7
        MyTextBox4.UseSystemPasswordChar = True
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New Point(194, 22)
        Label4.Name = Localization.ResourceStrings.GetString(3538)
        Label4.Size = New Size(53, 12)
        Label4.TabIndex = 6
        Label4.Text = Localization.ResourceStrings.GetString(36692)
        '
        'MyTextBox3
        '
        MyTextBox3.Location = New Point(67, 82)
        MyTextBox3.MaxLength = 50
        MyTextBox3.Name = Localization.ResourceStrings.GetString(20164)
        MyTextBox3.HintText = ""
        MyTextBox3.ShowContextMenu = True
        MyTextBox3.Size = New Size(114, 21)
        MyTextBox3.TabIndex = 5
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New Point(8, 86)
        Label3.Name = Localization.ResourceStrings.GetString(3414)
        Label3.Size = New Size(53, 12)
        Label3.TabIndex = 4
        Label3.Text = Localization.ResourceStrings.GetString(36708)
        '
        'MyTextBox2
        '
        MyTextBox2.Location = New Point(67, 50)
        MyTextBox2.MaxLength = 20
        MyTextBox2.Name = Localization.ResourceStrings.GetString(13110)
        MyTextBox2.HintText = ""
        MyTextBox2.ShowContextMenu = True
        MyTextBox2.Size = New Size(114, 21)
        MyTextBox2.TabIndex = 3
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New Point(8, 54)
        Label2.Name = Localization.ResourceStrings.GetString(3612)
        Label2.Size = New Size(53, 12)
        Label2.TabIndex = 2
        Label2.Text = Localization.ResourceStrings.GetString(36720)
        '
        'MyTextBox1
        '
        MyTextBox1.Location = New Point(67, 18)
        MyTextBox1.MaxLength = 20
        MyTextBox1.Name = Localization.ResourceStrings.GetString(12916)
        MyTextBox1.HintText = ""
        MyTextBox1.ShowContextMenu = True
        MyTextBox1.Size = New Size(114, 21)
        MyTextBox1.TabIndex = 1
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New Point(8, 22)
        Label1.Name = Localization.ResourceStrings.GetString(3482)
        Label1.Size = New Size(53, 12)
        Label1.TabIndex = 0
        Label1.Text = Localization.ResourceStrings.GetString(36732)
        '
        'OptionsForm
        '
        AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(252, 252, 252)
        ClientSize = New Size(703, 484)
        Controls.Add(MyPanel3)
        Controls.Add(MyPanel2)
        Controls.Add(Splitter1)
        Controls.Add(MyPanel1)
        Controls.Add(ToolStrip1)
        Name = Localization.ResourceStrings.GetString(35870)
        Text = Localization.ResourceStrings.GetString(35870)
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        MyPanel3.ResumeLayout(False)
        CType(DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        MyPanel2.ResumeLayout(False)
        MyPanel2.PerformLayout()
        MyPanel1.ResumeLayout(False)
        MyPanel1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()

    End Sub
End Class
End Namespace
