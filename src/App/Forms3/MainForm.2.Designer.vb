Namespace App.Forms3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.MyPanel1 = New Global.FormControls.HoverTrackingPanel
        Me.CrystalButton2 = New Global.Handlers.StyledButton
        Me.MyTextBox3 = New Global.InputControls.CustomTextBox
        Me.MyLineTextBox4 = New Global.TextControls.UnderlinedTextBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MyLineTextBox3 = New Global.TextControls.UnderlinedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MyLineTextBox2 = New Global.TextControls.UnderlinedTextBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.MyPanel2 = New Global.FormControls.HoverTrackingPanel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ToolStrip1.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripSeparator6, Me.ToolStripButton7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = Global.Localization.ResourceStrings.agff(6262)
        Me.ToolStrip1.Size = New System.Drawing.Size(828, 40)
        Me.ToolStrip1.TabIndex = 31
        Me.ToolStrip1.Text = Global.Localization.ResourceStrings.agff(6262)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = ReadSourceAcp()
        Me.ToolStripButton1.Name = Global.Localization.ResourceStrings.agff(6286)
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton1.Text = Global.Localization.ResourceStrings.agff(49798)
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = Global.Localization.ResourceStrings.agff(49814)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = Global.Localization.ResourceStrings.agff(6330)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = ReadSourceAcg()
        Me.ToolStripButton2.Name = Global.Localization.ResourceStrings.agff(6372)
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton2.Text = Global.Localization.ResourceStrings.agff(49822)
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = Global.Localization.ResourceStrings.agff(49838)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = Global.Localization.ResourceStrings.agff(6408)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = ReadSourceAcm()
        Me.ToolStripButton3.Name = Global.Localization.ResourceStrings.agff(6450)
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton3.Text = Global.Localization.ResourceStrings.agff(24608)
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = Global.Localization.ResourceStrings.agff(24624)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = Global.Localization.ResourceStrings.agff(24632)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = ReadSourceAcd()
        Me.ToolStripButton4.Name = Global.Localization.ResourceStrings.agff(24806)
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton4.Text = Global.Localization.ResourceStrings.agff(24740)
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = Global.Localization.ResourceStrings.agff(24756)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = Global.Localization.ResourceStrings.agff(24698)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = ReadSourceAcl()
        Me.ToolStripButton5.Name = Global.Localization.ResourceStrings.agff(24908)
        Me.ToolStripButton5.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton5.Text = Global.Localization.ResourceStrings.agff(49846)
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = Global.Localization.ResourceStrings.agff(49862)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = Global.Localization.ResourceStrings.agff(24764)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = ReadSourceAco()
        Me.ToolStripButton6.Name = Global.Localization.ResourceStrings.agff(49870)
        Me.ToolStripButton6.Size = New System.Drawing.Size(76, 37)
        Me.ToolStripButton6.Text = Global.Localization.ResourceStrings.agff(49906)
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = Global.Localization.ResourceStrings.agff(49926)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = Global.Localization.ResourceStrings.agff(24866)
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = ReadSourceAci()
        Me.ToolStripButton7.Name = Global.Localization.ResourceStrings.agff(49938)
        Me.ToolStripButton7.Size = New System.Drawing.Size(76, 37)
        Me.ToolStripButton7.Text = Global.Localization.ResourceStrings.agff(50876)
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton7.ToolTipText = Global.Localization.ResourceStrings.agff(50896)
        '
        'MyPanel1
        '
        Me.MyPanel1.Controls.Add(Me.CrystalButton2)
        Me.MyPanel1.Controls.Add(Me.MyTextBox3)
        Me.MyPanel1.Controls.Add(Me.MyLineTextBox4)
        Me.MyPanel1.Controls.Add(Me.DateTimePicker1)
        Me.MyPanel1.Controls.Add(Me.Label5)
        Me.MyPanel1.Controls.Add(Me.Label4)
        Me.MyPanel1.Controls.Add(Me.MyLineTextBox3)
        Me.MyPanel1.Controls.Add(Me.Label3)
        Me.MyPanel1.Controls.Add(Me.MyLineTextBox2)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 40)
        Me.MyPanel1.Name = Global.Localization.ResourceStrings.agff(24194)
        Me.MyPanel1.Size = New System.Drawing.Size(828, 76)
        Me.MyPanel1.TabIndex = 32
        '
        'CrystalButton2
        '
        Me.CrystalButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        SetStyledLabelAccentColor(Me.CrystalButton2, System.Drawing.Color.MediumAquamarine)
        SetStyledLabelTitle(Me.CrystalButton2, Global.Localization.ResourceStrings.agff(50224))
        SetStyledLabelIntA(Me.CrystalButton2, 192)
        SetStyledLabelIntB(Me.CrystalButton2, 255)
        SetStyledLabelIntC(Me.CrystalButton2, 255)
        SetStyledLabelColorB(Me.CrystalButton2, System.Drawing.Color.Black)
        Me.CrystalButton2.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(299, 35)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton2.Name = Global.Localization.ResourceStrings.agff(37734)
        Me.CrystalButton2.Size = New System.Drawing.Size(47, 26)
        Me.CrystalButton2.TabIndex = 109
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox3.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox3.ForeColor = System.Drawing.Color.Silver
        Me.MyTextBox3.Location = New System.Drawing.Point(12, 35)
        Me.MyTextBox3.Name = Global.Localization.ResourceStrings.agff(20164)
        SetValueOptionText(Me.MyTextBox3, Global.Localization.ResourceStrings.agff(49358))
        SetValueOptionFlagQ(Me.MyTextBox3, True)
        SetValueOptionFlagO(Me.MyTextBox3, True)
        Me.MyTextBox3.Size = New System.Drawing.Size(335, 26)
        Me.MyTextBox3.TabIndex = 108
        Me.MyTextBox3.Text = Global.Localization.ResourceStrings.agff(49358)
        '
        'MyLineTextBox4
        '
        Me.MyLineTextBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox4.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox4.Location = New System.Drawing.Point(453, 12)
        Me.MyLineTextBox4.MaxLength = 20
        Me.MyLineTextBox4.Name = Global.Localization.ResourceStrings.agff(50232)
        Me.MyLineTextBox4.ReadOnly = True
        SetValueOptionText(Me.MyLineTextBox4, "")
        SetValueOptionFlagO(Me.MyLineTextBox4, True)
        Me.MyLineTextBox4.Size = New System.Drawing.Size(141, 19)
        Me.MyLineTextBox4.TabIndex = 18
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(453, 12)
        Me.DateTimePicker1.Name = Global.Localization.ResourceStrings.agff(24398)
        Me.DateTimePicker1.Size = New System.Drawing.Size(141, 18)
        Me.DateTimePicker1.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(382, 17)
        Me.Label5.Name = Global.Localization.ResourceStrings.agff(3596)
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = Global.Localization.ResourceStrings.agff(50908)
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(605, 15)
        Me.Label4.Name = Global.Localization.ResourceStrings.agff(3538)
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = Global.Localization.ResourceStrings.agff(50278)
        '
        'MyLineTextBox3
        '
        Me.MyLineTextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox3.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox3.Location = New System.Drawing.Point(676, 10)
        Me.MyLineTextBox3.MaxLength = 20
        Me.MyLineTextBox3.Name = Global.Localization.ResourceStrings.agff(50292)
        Me.MyLineTextBox3.ReadOnly = True
        SetValueOptionText(Me.MyLineTextBox3, "")
        SetValueOptionFlagO(Me.MyLineTextBox3, True)
        Me.MyLineTextBox3.Size = New System.Drawing.Size(141, 19)
        Me.MyLineTextBox3.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(382, 47)
        Me.Label3.Name = Global.Localization.ResourceStrings.agff(3414)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = Global.Localization.ResourceStrings.agff(50324)
        '
        'MyLineTextBox2
        '
        Me.MyLineTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox2.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox2.Location = New System.Drawing.Point(453, 40)
        Me.MyLineTextBox2.MaxLength = 200
        Me.MyLineTextBox2.Name = Global.Localization.ResourceStrings.agff(50334)
        SetValueOptionText(Me.MyLineTextBox2, "")
        SetValueOptionFlagO(Me.MyLineTextBox2, True)
        Me.MyLineTextBox2.Size = New System.Drawing.Size(364, 19)
        Me.MyLineTextBox2.TabIndex = 11
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 116)
        Me.Splitter1.Name = Global.Localization.ResourceStrings.agff(24158)
        Me.Splitter1.Size = New System.Drawing.Size(828, 2)
        Me.Splitter1.TabIndex = 33
        Me.Splitter1.TabStop = False
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.DataGridView1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 118)
        Me.MyPanel2.Name = Global.Localization.ResourceStrings.agff(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(828, 416)
        Me.MyPanel2.TabIndex = 34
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
        DataGridViewCellStyle2.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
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
        DataGridViewCellStyle3.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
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
        Me.DataGridView1.Name = Global.Localization.ResourceStrings.agff(25122)
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.agff(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.RowHeadersWidth = 50
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(828, 416)
        Me.DataGridView1.TabIndex = 18
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = Global.Localization.ResourceStrings.agff(27344)
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 48)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = ReadSourceAcm()
        Me.DeleteToolStripMenuItem.Name = Global.Localization.ResourceStrings.agff(50366)
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteToolStripMenuItem.Text = Global.Localization.ResourceStrings.agff(24624)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(828, 534)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = Global.Localization.ResourceStrings.agff(5654)
        Me.Text = Global.Localization.ResourceStrings.agff(5654)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
