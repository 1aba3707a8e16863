Imports App.Ui4
Imports FormControls
Imports InputControls
Imports Localization
Imports SelectionControls
Imports TreeEditor

Namespace TagPrinting
    Partial Friend Class DataBrowserForm
        Inherits System.Windows.Forms.Form

        'Windows 窗體設計工具需要下列程序
        'Windows 窗體設計工具可以修改此程序。
        '請不要使用程式碼編輯器進行修改。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me._resource = New System.ComponentModel.Container()
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
            Me.Splitter1 = New System.Windows.Forms.Splitter()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._resource)
            Me.CheckBox2 = New System.Windows.Forms.CheckBox()
            Me.PngButton7 = New ImageButton()
            Me.PngButton6 = New ImageButton()
            Me.PngButton5 = New ImageButton()
            Me.PngButton4 = New ImageButton()
            Me.PngButton3 = New ImageButton()
            Me.PngButton2 = New ImageButton()
            Me.PngButton1 = New ImageButton()
            Me.CheckBox1 = New System.Windows.Forms.CheckBox()
            Me.MyComboBox7 = New SearchComboBox()
            Me.MyPanel2 = New HoverTrackingPanel()
            Me.MyPanel4 = New HoverTrackingPanel()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._resource)
            Me.PrintTagMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.Splitter3 = New System.Windows.Forms.Splitter()
            Me.MyPanel3 = New HoverTrackingPanel()
            Me.RadioButton3 = New System.Windows.Forms.RadioButton()
            Me.RadioButton2 = New System.Windows.Forms.RadioButton()
            Me.RadioButton1 = New System.Windows.Forms.RadioButton()
            Me.MyComboBox8 = New SearchComboBox()
            Me.MyComboBox6 = New SearchComboBox()
            Me.MyComboBox5 = New SearchComboBox()
            Me.MyComboBox4 = New SearchComboBox()
            Me.MyComboBox3 = New SearchComboBox()
            Me.MyComboBox2 = New SearchComboBox()
            Me.MyComboBox1 = New SearchComboBox()
            Me.TreeViewComboBox1 = New TreeEditorPanel()
            Me.MyTextBox18 = New CustomTextBox()
            Me.Label18 = New System.Windows.Forms.Label()
            Me.Label17 = New System.Windows.Forms.Label()
            Me.MyTextBox16 = New CustomTextBox()
            Me.Label16 = New System.Windows.Forms.Label()
            Me.MyTextBox15 = New CustomTextBox()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.MyTextBox14 = New CustomTextBox()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.MyTextBox13 = New CustomTextBox()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.MyTextBox12 = New CustomTextBox()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.MyTextBox4 = New CustomTextBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.MyTextBox2 = New CustomTextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.MyTextBox1 = New CustomTextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.MyPanel1 = New HoverTrackingPanel()
            Me.TreeView1 = New System.Windows.Forms.TreeView()
            Me.Splitter2 = New System.Windows.Forms.Splitter()
            Me.ToolStrip1.SuspendLayout()
            Me.MyPanel2.SuspendLayout()
            Me.MyPanel4.SuspendLayout()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.MyPanel3.SuspendLayout()
            Me.MyPanel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(242, 242, 242)
            Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton4, Me.ToolStripSeparator6, Me.ToolStripButton5})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = ResourceStrings.GetString(6262)
            Me.ToolStrip1.Size = New System.Drawing.Size(829, 40)
            Me.ToolStrip1.TabIndex = 15
            Me.ToolStrip1.Text = ResourceStrings.GetString(6262)
            '
            'ToolStripLabel1
            '
            Me.ToolStripLabel1.Image = GetResourceObject1()
            Me.ToolStripLabel1.Name = ResourceStrings.GetString(24492)
            Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripLabel1.Text = ResourceStrings.GetString(24526)
            Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripLabel1.ToolTipText = ResourceStrings.GetString(24542)
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = ResourceStrings.GetString(6330)
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripLabel2
            '
            Me.ToolStripLabel2.Image = GetResourceObject2()
            Me.ToolStripLabel2.Name = ResourceStrings.GetString(24550)
            Me.ToolStripLabel2.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripLabel2.Text = ResourceStrings.GetString(24584)
            Me.ToolStripLabel2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripLabel2.ToolTipText = ResourceStrings.GetString(24600)
            '
            'ToolStripSeparator2
            '
            Me.ToolStripSeparator2.Name = ResourceStrings.GetString(6408)
            Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton2
            '
            Me.ToolStripButton2.Image = GetResourceObject3()
            Me.ToolStripButton2.Name = ResourceStrings.GetString(6372)
            Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton2.Text = ResourceStrings.GetString(24608)
            Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton2.ToolTipText = ResourceStrings.GetString(24624)
            '
            'ToolStripSeparator3
            '
            Me.ToolStripSeparator3.Name = ResourceStrings.GetString(24632)
            Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton1
            '
            Me.ToolStripButton1.Enabled = False
            Me.ToolStripButton1.Image = GetResourceObject4()
            Me.ToolStripButton1.Name = ResourceStrings.GetString(6286)
            Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton1.Text = ResourceStrings.GetString(24674)
            Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton1.ToolTipText = ResourceStrings.GetString(24690)
            '
            'ToolStripSeparator4
            '
            Me.ToolStripSeparator4.Name = ResourceStrings.GetString(24698)
            Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton3
            '
            Me.ToolStripButton3.Enabled = False
            Me.ToolStripButton3.Image = GetResourceObject5()
            Me.ToolStripButton3.Name = ResourceStrings.GetString(6450)
            Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton3.Text = ResourceStrings.GetString(24740)
            Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton3.ToolTipText = ResourceStrings.GetString(24756)
            '
            'ToolStripSeparator5
            '
            Me.ToolStripSeparator5.Name = ResourceStrings.GetString(24764)
            Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton4
            '
            Me.ToolStripButton4.Image = GetResourceObject6()
            Me.ToolStripButton4.Name = ResourceStrings.GetString(24806)
            Me.ToolStripButton4.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton4.Text = ResourceStrings.GetString(26872)
            Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton4.ToolTipText = ResourceStrings.GetString(26888)
            '
            'ToolStripSeparator6
            '
            Me.ToolStripSeparator6.Name = ResourceStrings.GetString(24866)
            Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton5
            '
            Me.ToolStripButton5.Image = GetResourceObject7()
            Me.ToolStripButton5.Name = ResourceStrings.GetString(24908)
            Me.ToolStripButton5.Size = New System.Drawing.Size(60, 37)
            Me.ToolStripButton5.Text = ResourceStrings.GetString(26896)
            Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton5.ToolTipText = ResourceStrings.GetString(26896)
            '
            'Splitter1
            '
            Me.Splitter1.BackColor = System.Drawing.Color.White
            Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
            Me.Splitter1.Enabled = False
            Me.Splitter1.Location = New System.Drawing.Point(678, 40)
            Me.Splitter1.Name = ResourceStrings.GetString(24158)
            Me.Splitter1.Size = New System.Drawing.Size(2, 521)
            Me.Splitter1.TabIndex = 17
            Me.Splitter1.TabStop = False
            '
            'CheckBox2
            '
            Me.CheckBox2.AutoSize = True
            Me.CheckBox2.Location = New System.Drawing.Point(167, 113)
            Me.CheckBox2.Name = ResourceStrings.GetString(26908)
            Me.CheckBox2.Size = New System.Drawing.Size(72, 16)
            Me.CheckBox2.TabIndex = 58
            Me.CheckBox2.Text = ResourceStrings.GetString(26930)
            Me.ToolTip1.SetToolTip(Me.CheckBox2, ResourceStrings.GetString(26942))
            Me.CheckBox2.UseVisualStyleBackColor = True
            '
            'PngButton7
            '
            Me.PngButton7.BackColor = System.Drawing.Color.Transparent
            Me.PngButton7.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton7, GetResourceAct())
            SetPuCaption(Me.PngButton7, "")
            SetPuSecondaryImage(Me.PngButton7, GetResourceAcs())
            SetPuWidth(Me.PngButton7, 255)
            SetPuColor(Me.PngButton7, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton7, GetResourceAcr())
            Me.PngButton7.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton7.Location = New System.Drawing.Point(435, 169)
            Me.PngButton7.Name = ResourceStrings.GetString(26994)
            Me.PngButton7.Size = New System.Drawing.Size(19, 20)
            Me.PngButton7.TabIndex = 57
            Me.ToolTip1.SetToolTip(Me.PngButton7, ResourceStrings.GetString(27018))
            '
            'PngButton6
            '
            Me.PngButton6.BackColor = System.Drawing.Color.Transparent
            Me.PngButton6.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton6, GetResourceAct())
            SetPuCaption(Me.PngButton6, "")
            SetPuSecondaryImage(Me.PngButton6, GetResourceAcs())
            SetPuWidth(Me.PngButton6, 255)
            SetPuColor(Me.PngButton6, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton6, GetResourceAcr())
            Me.PngButton6.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton6.Location = New System.Drawing.Point(435, 138)
            Me.PngButton6.Name = ResourceStrings.GetString(27030)
            Me.PngButton6.Size = New System.Drawing.Size(19, 20)
            Me.PngButton6.TabIndex = 56
            Me.ToolTip1.SetToolTip(Me.PngButton6, ResourceStrings.GetString(27018))
            '
            'PngButton5
            '
            Me.PngButton5.BackColor = System.Drawing.Color.Transparent
            Me.PngButton5.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton5, GetResourceAct())
            SetPuCaption(Me.PngButton5, "")
            SetPuSecondaryImage(Me.PngButton5, GetResourceAcs())
            SetPuWidth(Me.PngButton5, 255)
            SetPuColor(Me.PngButton5, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton5, GetResourceAcr())
            Me.PngButton5.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton5.Location = New System.Drawing.Point(435, 110)
            Me.PngButton5.Name = ResourceStrings.GetString(27054)
            Me.PngButton5.Size = New System.Drawing.Size(19, 20)
            Me.PngButton5.TabIndex = 55
            Me.ToolTip1.SetToolTip(Me.PngButton5, ResourceStrings.GetString(27018))
            '
            'PngButton4
            '
            Me.PngButton4.BackColor = System.Drawing.Color.Transparent
            Me.PngButton4.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton4, GetResourceAct())
            SetPuCaption(Me.PngButton4, "")
            SetPuSecondaryImage(Me.PngButton4, GetResourceAcs())
            SetPuWidth(Me.PngButton4, 255)
            SetPuColor(Me.PngButton4, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton4, GetResourceAcr())
            Me.PngButton4.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton4.Location = New System.Drawing.Point(435, 78)
            Me.PngButton4.Name = ResourceStrings.GetString(27078)
            Me.PngButton4.Size = New System.Drawing.Size(19, 20)
            Me.PngButton4.TabIndex = 54
            Me.ToolTip1.SetToolTip(Me.PngButton4, ResourceStrings.GetString(27018))
            '
            'PngButton3
            '
            Me.PngButton3.BackColor = System.Drawing.Color.Transparent
            Me.PngButton3.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton3, GetResourceAct())
            SetPuCaption(Me.PngButton3, "")
            SetPuSecondaryImage(Me.PngButton3, GetResourceAcs())
            SetPuWidth(Me.PngButton3, 255)
            SetPuColor(Me.PngButton3, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton3, GetResourceAcr())
            Me.PngButton3.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton3.Location = New System.Drawing.Point(435, 46)
            Me.PngButton3.Name = ResourceStrings.GetString(27102)
            Me.PngButton3.Size = New System.Drawing.Size(19, 20)
            Me.PngButton3.TabIndex = 53
            Me.ToolTip1.SetToolTip(Me.PngButton3, ResourceStrings.GetString(27018))
            '
            'PngButton2
            '
            Me.PngButton2.BackColor = System.Drawing.Color.Transparent
            Me.PngButton2.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton2, GetResourceAct())
            SetPuCaption(Me.PngButton2, "")
            SetPuSecondaryImage(Me.PngButton2, GetResourceAcs())
            SetPuWidth(Me.PngButton2, 255)
            SetPuColor(Me.PngButton2, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton2, GetResourceAcr())
            Me.PngButton2.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton2.Location = New System.Drawing.Point(435, 11)
            Me.PngButton2.Name = ResourceStrings.GetString(27126)
            Me.PngButton2.Size = New System.Drawing.Size(19, 20)
            Me.PngButton2.TabIndex = 52
            Me.ToolTip1.SetToolTip(Me.PngButton2, ResourceStrings.GetString(27018))
            '
            'PngButton1
            '
            Me.PngButton1.BackColor = System.Drawing.Color.Transparent
            Me.PngButton1.BackgroundImage = GetResourceAcr()
            SetPuPrimaryImage(Me.PngButton1, GetResourceAct())
            SetPuCaption(Me.PngButton1, "")
            SetPuSecondaryImage(Me.PngButton1, GetResourceAcs())
            SetPuWidth(Me.PngButton1, 255)
            SetPuColor(Me.PngButton1, System.Drawing.Color.White)
            SetPuTertiaryImage(Me.PngButton1, GetResourceAcr())
            Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
            Me.PngButton1.Location = New System.Drawing.Point(243, 200)
            Me.PngButton1.Name = ResourceStrings.GetString(12266)
            Me.PngButton1.Size = New System.Drawing.Size(19, 20)
            Me.PngButton1.TabIndex = 51
            Me.ToolTip1.SetToolTip(Me.PngButton1, ResourceStrings.GetString(27018))
            '
            'CheckBox1
            '
            Me.CheckBox1.AutoSize = True
            Me.CheckBox1.Checked = True
            Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
            Me.CheckBox1.Location = New System.Drawing.Point(186, 15)
            Me.CheckBox1.Name = ResourceStrings.GetString(27150)
            Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
            Me.CheckBox1.TabIndex = 50
            Me.CheckBox1.Text = ResourceStrings.GetString(27172)
            Me.ToolTip1.SetToolTip(Me.CheckBox1, ResourceStrings.GetString(27184))
            Me.CheckBox1.UseVisualStyleBackColor = True
            '
            'MyComboBox7
            '
            Me.MyComboBox7.FormattingEnabled = True
            Me.MyComboBox7.ItemHeight = 12
            Me.MyComboBox7.Items.AddRange(New Object() {ResourceStrings.GetString(20648), ResourceStrings.GetString(27240)})
            Me.MyComboBox7.Location = New System.Drawing.Point(543, 170)
            Me.MyComboBox7.MaxDropDownItems = 1
            Me.MyComboBox7.Name = ResourceStrings.GetString(27246)
            SetPnText(Me.MyComboBox7, "")
            SetPnFlag(Me.MyComboBox7, True)
            Me.MyComboBox7.Size = New System.Drawing.Size(104, 20)
            Me.MyComboBox7.TabIndex = 45
            Me.MyComboBox7.Text = ResourceStrings.GetString(20648)
            Me.ToolTip1.SetToolTip(Me.MyComboBox7, ResourceStrings.GetString(27272))
            '
            'MyPanel2
            '
            Me.MyPanel2.Controls.Add(Me.MyPanel4)
            Me.MyPanel2.Controls.Add(Me.Splitter3)
            Me.MyPanel2.Controls.Add(Me.MyPanel3)
            Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MyPanel2.Location = New System.Drawing.Point(0, 40)
            Me.MyPanel2.Name = ResourceStrings.GetString(24968)
            Me.MyPanel2.Size = New System.Drawing.Size(678, 521)
            Me.MyPanel2.TabIndex = 19
            '
            'MyPanel4
            '
            Me.MyPanel4.Controls.Add(Me.DataGridView1)
            Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MyPanel4.Location = New System.Drawing.Point(0, 234)
            Me.MyPanel4.Name = ResourceStrings.GetString(27324)
            Me.MyPanel4.Size = New System.Drawing.Size(678, 287)
            Me.MyPanel4.TabIndex = 2
            '
            'DataGridView1
            '
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.AllowUserToResizeColumns = False
            Me.DataGridView1.AllowUserToResizeRows = False
            DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
            Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
            Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
            DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            DataGridViewCellStyle2.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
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
            DataGridViewCellStyle3.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.EnableHeadersVisualStyles = False
            Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(232, 232, 232)
            Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
            Me.DataGridView1.MultiSelect = False
            Me.DataGridView1.Name = ResourceStrings.GetString(25122)
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
            DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
            DataGridViewCellStyle4.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
            Me.DataGridView1.RowHeadersWidth = 50
            Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView1.Size = New System.Drawing.Size(678, 287)
            Me.DataGridView1.TabIndex = 17
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintTagMenuItem})
            Me.ContextMenuStrip1.Name = ResourceStrings.GetString(27344)
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 26)
            '
            'PrintTagMenuItem
            '
            Me.PrintTagMenuItem.Image = GetResourceObject7()
            Me.PrintTagMenuItem.Name = ResourceStrings.GetString(27382)
            Me.PrintTagMenuItem.Size = New System.Drawing.Size(124, 22)
            Me.PrintTagMenuItem.Text = ResourceStrings.GetString(26896)
            '
            'Splitter3
            '
            Me.Splitter3.BackColor = System.Drawing.Color.White
            Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter3.Enabled = False
            Me.Splitter3.Location = New System.Drawing.Point(0, 232)
            Me.Splitter3.Name = ResourceStrings.GetString(27428)
            Me.Splitter3.Size = New System.Drawing.Size(678, 2)
            Me.Splitter3.TabIndex = 1
            Me.Splitter3.TabStop = False
            '
            'MyPanel3
            '
            Me.MyPanel3.Controls.Add(Me.CheckBox2)
            Me.MyPanel3.Controls.Add(Me.PngButton7)
            Me.MyPanel3.Controls.Add(Me.PngButton6)
            Me.MyPanel3.Controls.Add(Me.PngButton5)
            Me.MyPanel3.Controls.Add(Me.PngButton4)
            Me.MyPanel3.Controls.Add(Me.PngButton3)
            Me.MyPanel3.Controls.Add(Me.PngButton2)
            Me.MyPanel3.Controls.Add(Me.PngButton1)
            Me.MyPanel3.Controls.Add(Me.CheckBox1)
            Me.MyPanel3.Controls.Add(Me.RadioButton3)
            Me.MyPanel3.Controls.Add(Me.RadioButton2)
            Me.MyPanel3.Controls.Add(Me.RadioButton1)
            Me.MyPanel3.Controls.Add(Me.MyComboBox8)
            Me.MyPanel3.Controls.Add(Me.MyComboBox7)
            Me.MyPanel3.Controls.Add(Me.MyComboBox6)
            Me.MyPanel3.Controls.Add(Me.MyComboBox5)
            Me.MyPanel3.Controls.Add(Me.MyComboBox4)
            Me.MyPanel3.Controls.Add(Me.MyComboBox3)
            Me.MyPanel3.Controls.Add(Me.MyComboBox2)
            Me.MyPanel3.Controls.Add(Me.MyComboBox1)
            Me.MyPanel3.Controls.Add(Me.TreeViewComboBox1)
            Me.MyPanel3.Controls.Add(Me.MyTextBox18)
            Me.MyPanel3.Controls.Add(Me.Label18)
            Me.MyPanel3.Controls.Add(Me.Label17)
            Me.MyPanel3.Controls.Add(Me.MyTextBox16)
            Me.MyPanel3.Controls.Add(Me.Label16)
            Me.MyPanel3.Controls.Add(Me.MyTextBox15)
            Me.MyPanel3.Controls.Add(Me.Label15)
            Me.MyPanel3.Controls.Add(Me.MyTextBox14)
            Me.MyPanel3.Controls.Add(Me.Label14)
            Me.MyPanel3.Controls.Add(Me.MyTextBox13)
            Me.MyPanel3.Controls.Add(Me.Label13)
            Me.MyPanel3.Controls.Add(Me.MyTextBox12)
            Me.MyPanel3.Controls.Add(Me.Label12)
            Me.MyPanel3.Controls.Add(Me.Label11)
            Me.MyPanel3.Controls.Add(Me.Label10)
            Me.MyPanel3.Controls.Add(Me.Label9)
            Me.MyPanel3.Controls.Add(Me.Label8)
            Me.MyPanel3.Controls.Add(Me.Label7)
            Me.MyPanel3.Controls.Add(Me.Label6)
            Me.MyPanel3.Controls.Add(Me.Label5)
            Me.MyPanel3.Controls.Add(Me.MyTextBox4)
            Me.MyPanel3.Controls.Add(Me.Label4)
            Me.MyPanel3.Controls.Add(Me.MyTextBox2)
            Me.MyPanel3.Controls.Add(Me.Label2)
            Me.MyPanel3.Controls.Add(Me.MyTextBox1)
            Me.MyPanel3.Controls.Add(Me.Label1)
            Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Top
            Me.MyPanel3.Location = New System.Drawing.Point(0, 0)
            Me.MyPanel3.Name = ResourceStrings.GetString(27450)
            Me.MyPanel3.Size = New System.Drawing.Size(678, 232)
            Me.MyPanel3.TabIndex = 0
            '
            'RadioButton3
            '
            Me.RadioButton3.AutoSize = True
            Me.RadioButton3.Location = New System.Drawing.Point(77, 172)
            Me.RadioButton3.Name = ResourceStrings.GetString(27470)
            Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
            Me.RadioButton3.TabIndex = 49
            Me.RadioButton3.Text = ResourceStrings.GetString(27498)
            Me.RadioButton3.UseVisualStyleBackColor = True
            '
            'RadioButton2
            '
            Me.RadioButton2.AutoSize = True
            Me.RadioButton2.Location = New System.Drawing.Point(77, 141)
            Me.RadioButton2.Name = ResourceStrings.GetString(27510)
            Me.RadioButton2.Size = New System.Drawing.Size(137, 16)
            Me.RadioButton2.TabIndex = 48
            Me.RadioButton2.Text = ResourceStrings.GetString(27538)
            Me.RadioButton2.UseVisualStyleBackColor = True
            '
            'RadioButton1
            '
            Me.RadioButton1.AutoSize = True
            Me.RadioButton1.Checked = True
            Me.RadioButton1.Location = New System.Drawing.Point(77, 113)
            Me.RadioButton1.Name = ResourceStrings.GetString(27564)
            Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
            Me.RadioButton1.TabIndex = 47
            Me.RadioButton1.TabStop = True
            Me.RadioButton1.Text = ResourceStrings.GetString(27592)
            Me.RadioButton1.UseVisualStyleBackColor = True
            '
            'MyComboBox8
            '
            Me.MyComboBox8.FormattingEnabled = True
            Me.MyComboBox8.ItemHeight = 12
            Me.MyComboBox8.Location = New System.Drawing.Point(77, 201)
            Me.MyComboBox8.MaxDropDownItems = 1
            Me.MyComboBox8.Name = ResourceStrings.GetString(27604)
            SetPnText(Me.MyComboBox8, "")
            SetPnFlag(Me.MyComboBox8, True)
            Me.MyComboBox8.Size = New System.Drawing.Size(162, 20)
            Me.MyComboBox8.TabIndex = 46
            '
            'MyComboBox6
            '
            Me.MyComboBox6.FormattingEnabled = True
            Me.MyComboBox6.ItemHeight = 12
            Me.MyComboBox6.Location = New System.Drawing.Point(319, 170)
            Me.MyComboBox6.MaxDropDownItems = 1
            Me.MyComboBox6.Name = ResourceStrings.GetString(27630)
            SetPnText(Me.MyComboBox6, "")
            SetPnFlag(Me.MyComboBox6, True)
            Me.MyComboBox6.Size = New System.Drawing.Size(110, 20)
            Me.MyComboBox6.TabIndex = 44
            '
            'MyComboBox5
            '
            Me.MyComboBox5.FormattingEnabled = True
            Me.MyComboBox5.ItemHeight = 12
            Me.MyComboBox5.Location = New System.Drawing.Point(319, 139)
            Me.MyComboBox5.MaxDropDownItems = 1
            Me.MyComboBox5.Name = ResourceStrings.GetString(27656)
            SetPnText(Me.MyComboBox5, "")
            SetPnFlag(Me.MyComboBox5, True)
            Me.MyComboBox5.Size = New System.Drawing.Size(110, 20)
            Me.MyComboBox5.TabIndex = 43
            '
            'MyComboBox4
            '
            Me.MyComboBox4.FormattingEnabled = True
            Me.MyComboBox4.ItemHeight = 12
            Me.MyComboBox4.Location = New System.Drawing.Point(319, 111)
            Me.MyComboBox4.MaxDropDownItems = 1
            Me.MyComboBox4.Name = ResourceStrings.GetString(27682)
            SetPnText(Me.MyComboBox4, "")
            SetPnFlag(Me.MyComboBox4, True)
            Me.MyComboBox4.Size = New System.Drawing.Size(110, 20)
            Me.MyComboBox4.TabIndex = 42
            '
            'MyComboBox3
            '
            Me.MyComboBox3.FormattingEnabled = True
            Me.MyComboBox3.ItemHeight = 12
            Me.MyComboBox3.Location = New System.Drawing.Point(319, 13)
            Me.MyComboBox3.MaxDropDownItems = 1
            Me.MyComboBox3.Name = ResourceStrings.GetString(27708)
            SetPnText(Me.MyComboBox3, "")
            SetPnFlag(Me.MyComboBox3, True)
            Me.MyComboBox3.Size = New System.Drawing.Size(110, 20)
            Me.MyComboBox3.TabIndex = 41
            '
            'MyComboBox2
            '
            Me.MyComboBox2.FormattingEnabled = True
            Me.MyComboBox2.ItemHeight = 12
            Me.MyComboBox2.Location = New System.Drawing.Point(319, 80)
            Me.MyComboBox2.MaxDropDownItems = 1
            Me.MyComboBox2.Name = ResourceStrings.GetString(27734)
            SetPnText(Me.MyComboBox2, "")
            SetPnFlag(Me.MyComboBox2, True)
            Me.MyComboBox2.Size = New System.Drawing.Size(110, 20)
            Me.MyComboBox2.TabIndex = 40
            '
            'MyComboBox1
            '
            Me.MyComboBox1.DropDownHeight = 1
            Me.MyComboBox1.FormattingEnabled = True
            Me.MyComboBox1.IntegralHeight = False
            Me.MyComboBox1.ItemHeight = 12
            Me.MyComboBox1.Location = New System.Drawing.Point(319, 47)
            Me.MyComboBox1.MaxDropDownItems = 1
            Me.MyComboBox1.Name = ResourceStrings.GetString(27760)
            SetPnText(Me.MyComboBox1, "")
            SetPnFlag(Me.MyComboBox1, True)
            Me.MyComboBox1.Size = New System.Drawing.Size(110, 20)
            Me.MyComboBox1.TabIndex = 38
            '
            'TreeViewComboBox1
            '
            SetImageTreeHostEnabled(Me.TreeViewComboBox1, False)
            SetImageTreeHostImageList(Me.TreeViewComboBox1, Nothing)
            Me.TreeViewComboBox1.Location = New System.Drawing.Point(319, 47)
            Me.TreeViewComboBox1.Name = ResourceStrings.GetString(27786)
            SetImageTreeHostNode(Me.TreeViewComboBox1, Nothing)
            Me.TreeViewComboBox1.Size = New System.Drawing.Size(110, 22)
            Me.TreeViewComboBox1.TabIndex = 39
            '
            'MyTextBox18
            '
            Me.MyTextBox18.Location = New System.Drawing.Point(319, 201)
            Me.MyTextBox18.MaxLength = 50
            Me.MyTextBox18.Name = ResourceStrings.GetString(27824)
            SetPsText(Me.MyTextBox18, "")
            SetPsFlag(Me.MyTextBox18, True)
            Me.MyTextBox18.Size = New System.Drawing.Size(328, 21)
            Me.MyTextBox18.TabIndex = 35
            '
            'Label18
            '
            Me.Label18.AutoSize = True
            Me.Label18.Location = New System.Drawing.Point(278, 205)
            Me.Label18.Name = ResourceStrings.GetString(27850)
            Me.Label18.Size = New System.Drawing.Size(29, 12)
            Me.Label18.TabIndex = 34
            Me.Label18.Text = ResourceStrings.GetString(27868)
            '
            'Label17
            '
            Me.Label17.AutoSize = True
            Me.Label17.Location = New System.Drawing.Point(498, 174)
            Me.Label17.Name = ResourceStrings.GetString(27876)
            Me.Label17.Size = New System.Drawing.Size(41, 12)
            Me.Label17.TabIndex = 32
            Me.Label17.Text = ResourceStrings.GetString(27894)
            '
            'MyTextBox16
            '
            Me.MyTextBox16.Location = New System.Drawing.Point(543, 111)
            Me.MyTextBox16.MaxLength = 50
            Me.MyTextBox16.Name = ResourceStrings.GetString(27906)
            SetPsText(Me.MyTextBox16, "")
            SetPsFlag(Me.MyTextBox16, True)
            Me.MyTextBox16.Size = New System.Drawing.Size(104, 21)
            Me.MyTextBox16.TabIndex = 31
            Me.MyTextBox16.Text = ResourceStrings.GetString(7612)
            SetPsStyle(Me.MyTextBox16, CustomTextBox.TextDataType.[Decimal])
            '
            'Label16
            '
            Me.Label16.AutoSize = True
            Me.Label16.Location = New System.Drawing.Point(498, 115)
            Me.Label16.Name = ResourceStrings.GetString(27932)
            Me.Label16.Size = New System.Drawing.Size(41, 12)
            Me.Label16.TabIndex = 30
            Me.Label16.Text = ResourceStrings.GetString(27950)
            '
            'MyTextBox15
            '
            Me.MyTextBox15.Location = New System.Drawing.Point(543, 80)
            Me.MyTextBox15.MaxLength = 50
            Me.MyTextBox15.Name = ResourceStrings.GetString(27962)
            SetPsText(Me.MyTextBox15, "")
            SetPsFlag(Me.MyTextBox15, True)
            Me.MyTextBox15.Size = New System.Drawing.Size(104, 21)
            Me.MyTextBox15.TabIndex = 29
            Me.MyTextBox15.Text = ResourceStrings.GetString(7612)
            SetPsStyle(Me.MyTextBox15, CustomTextBox.TextDataType.[Decimal])
            '
            'Label15
            '
            Me.Label15.AutoSize = True
            Me.Label15.Location = New System.Drawing.Point(498, 84)
            Me.Label15.Name = ResourceStrings.GetString(27988)
            Me.Label15.Size = New System.Drawing.Size(41, 12)
            Me.Label15.TabIndex = 28
            Me.Label15.Text = ResourceStrings.GetString(28006)
            '
            'MyTextBox14
            '
            Me.MyTextBox14.Location = New System.Drawing.Point(543, 47)
            Me.MyTextBox14.MaxLength = 50
            Me.MyTextBox14.Name = ResourceStrings.GetString(28018)
            SetPsText(Me.MyTextBox14, "")
            SetPsFlag(Me.MyTextBox14, True)
            Me.MyTextBox14.Size = New System.Drawing.Size(104, 21)
            Me.MyTextBox14.TabIndex = 27
            Me.MyTextBox14.Text = ResourceStrings.GetString(4224)
            SetPsStyle(Me.MyTextBox14, CustomTextBox.TextDataType.[Decimal])
            '
            'Label14
            '
            Me.Label14.AutoSize = True
            Me.Label14.Location = New System.Drawing.Point(498, 51)
            Me.Label14.Name = ResourceStrings.GetString(28044)
            Me.Label14.Size = New System.Drawing.Size(41, 12)
            Me.Label14.TabIndex = 26
            Me.Label14.Text = ResourceStrings.GetString(28062)
            '
            'MyTextBox13
            '
            Me.MyTextBox13.Location = New System.Drawing.Point(543, 13)
            Me.MyTextBox13.MaxLength = 50
            Me.MyTextBox13.Name = ResourceStrings.GetString(28074)
            SetPsText(Me.MyTextBox13, "")
            SetPsFlag(Me.MyTextBox13, True)
            Me.MyTextBox13.Size = New System.Drawing.Size(104, 21)
            Me.MyTextBox13.TabIndex = 25
            Me.MyTextBox13.Text = ResourceStrings.GetString(7612)
            SetPsStyle(Me.MyTextBox13, CustomTextBox.TextDataType.[Decimal])
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(498, 17)
            Me.Label13.Name = ResourceStrings.GetString(28100)
            Me.Label13.Size = New System.Drawing.Size(41, 12)
            Me.Label13.TabIndex = 24
            Me.Label13.Text = ResourceStrings.GetString(28118)
            '
            'MyTextBox12
            '
            Me.MyTextBox12.Location = New System.Drawing.Point(543, 139)
            Me.MyTextBox12.MaxLength = 50
            Me.MyTextBox12.Name = ResourceStrings.GetString(28128)
            SetPsText(Me.MyTextBox12, "")
            SetPsFlag(Me.MyTextBox12, True)
            Me.MyTextBox12.Size = New System.Drawing.Size(104, 21)
            Me.MyTextBox12.TabIndex = 23
            Me.MyTextBox12.Text = ResourceStrings.GetString(4224)
            SetPsStyle(Me.MyTextBox12, CustomTextBox.TextDataType.[Integer])
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(498, 143)
            Me.Label12.Name = ResourceStrings.GetString(28154)
            Me.Label12.Size = New System.Drawing.Size(41, 12)
            Me.Label12.TabIndex = 22
            Me.Label12.Text = ResourceStrings.GetString(28172)
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(278, 174)
            Me.Label11.Name = ResourceStrings.GetString(28182)
            Me.Label11.Size = New System.Drawing.Size(29, 12)
            Me.Label11.TabIndex = 20
            Me.Label11.Text = ResourceStrings.GetString(28200)
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(278, 143)
            Me.Label10.Name = ResourceStrings.GetString(24250)
            Me.Label10.Size = New System.Drawing.Size(29, 12)
            Me.Label10.TabIndex = 18
            Me.Label10.Text = ResourceStrings.GetString(28208)
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(278, 115)
            Me.Label9.Name = ResourceStrings.GetString(24300)
            Me.Label9.Size = New System.Drawing.Size(29, 12)
            Me.Label9.TabIndex = 16
            Me.Label9.Text = ResourceStrings.GetString(28216)
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(278, 84)
            Me.Label8.Name = ResourceStrings.GetString(20416)
            Me.Label8.Size = New System.Drawing.Size(29, 12)
            Me.Label8.TabIndex = 14
            Me.Label8.Text = ResourceStrings.GetString(28224)
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(278, 17)
            Me.Label7.Name = ResourceStrings.GetString(20364)
            Me.Label7.Size = New System.Drawing.Size(29, 12)
            Me.Label7.TabIndex = 12
            Me.Label7.Text = ResourceStrings.GetString(28232)
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(278, 51)
            Me.Label6.Name = ResourceStrings.GetString(13084)
            Me.Label6.Size = New System.Drawing.Size(29, 12)
            Me.Label6.TabIndex = 10
            Me.Label6.Text = ResourceStrings.GetString(28240)
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(21, 205)
            Me.Label5.Name = ResourceStrings.GetString(3596)
            Me.Label5.Size = New System.Drawing.Size(53, 12)
            Me.Label5.TabIndex = 8
            Me.Label5.Text = ResourceStrings.GetString(28248)
            '
            'MyTextBox4
            '
            Me.MyTextBox4.Location = New System.Drawing.Point(77, 80)
            Me.MyTextBox4.MaxLength = 50
            Me.MyTextBox4.Name = ResourceStrings.GetString(20254)
            Me.MyTextBox4.ReadOnly = True
            SetPsText(Me.MyTextBox4, "")
            SetPsFlag(Me.MyTextBox4, True)
            Me.MyTextBox4.Size = New System.Drawing.Size(162, 21)
            Me.MyTextBox4.TabIndex = 7
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(21, 84)
            Me.Label4.Name = ResourceStrings.GetString(3538)
            Me.Label4.Size = New System.Drawing.Size(53, 12)
            Me.Label4.TabIndex = 6
            Me.Label4.Text = ResourceStrings.GetString(28262)
            '
            'MyTextBox2
            '
            Me.MyTextBox2.Location = New System.Drawing.Point(77, 47)
            Me.MyTextBox2.MaxLength = 50
            Me.MyTextBox2.Name = ResourceStrings.GetString(13110)
            SetPsText(Me.MyTextBox2, "")
            SetPsFlag(Me.MyTextBox2, True)
            Me.MyTextBox2.Size = New System.Drawing.Size(162, 21)
            Me.MyTextBox2.TabIndex = 3
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(21, 51)
            Me.Label2.Name = ResourceStrings.GetString(3612)
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = ResourceStrings.GetString(28274)
            '
            'MyTextBox1
            '
            Me.MyTextBox1.Location = New System.Drawing.Point(77, 13)
            Me.MyTextBox1.MaxLength = 50
            Me.MyTextBox1.Name = ResourceStrings.GetString(12916)
            SetPsText(Me.MyTextBox1, "")
            SetPsFlag(Me.MyTextBox1, True)
            Me.MyTextBox1.Size = New System.Drawing.Size(102, 21)
            Me.MyTextBox1.TabIndex = 1
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(21, 17)
            Me.Label1.Name = ResourceStrings.GetString(3482)
            Me.Label1.Size = New System.Drawing.Size(53, 12)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = ResourceStrings.GetString(28286)
            '
            'MyPanel1
            '
            Me.MyPanel1.Controls.Add(Me.TreeView1)
            Me.MyPanel1.Controls.Add(Me.Splitter2)
            Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Right
            Me.MyPanel1.Location = New System.Drawing.Point(680, 40)
            Me.MyPanel1.Name = ResourceStrings.GetString(24194)
            Me.MyPanel1.Size = New System.Drawing.Size(149, 521)
            Me.MyPanel1.TabIndex = 16
            '
            'TreeView1
            '
            Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TreeView1.HotTracking = True
            Me.TreeView1.Location = New System.Drawing.Point(0, 12)
            Me.TreeView1.Name = ResourceStrings.GetString(28300)
            Me.TreeView1.Size = New System.Drawing.Size(149, 509)
            Me.TreeView1.TabIndex = 10
            '
            'Splitter2
            '
            Me.Splitter2.BackColor = System.Drawing.Color.White
            Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter2.Enabled = False
            Me.Splitter2.Location = New System.Drawing.Point(0, 0)
            Me.Splitter2.Name = ResourceStrings.GetString(28322)
            Me.Splitter2.Size = New System.Drawing.Size(149, 12)
            Me.Splitter2.TabIndex = 9
            Me.Splitter2.TabStop = False
            '
            'DataBrowserForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
            Me.ClientSize = New System.Drawing.Size(829, 561)
            Me.Controls.Add(Me.MyPanel2)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.MyPanel1)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Name = ResourceStrings.GetString(28344)
            Me.Text = ResourceStrings.GetString(28344)
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.MyPanel2.ResumeLayout(False)
            Me.MyPanel4.ResumeLayout(False)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.MyPanel3.ResumeLayout(False)
            Me.MyPanel3.PerformLayout()
            Me.MyPanel1.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        ''' <summary>
        ''' Builds the form's layout: a toolbar on top, a tree panel docked right, and a filter
        ''' panel above a read-only, full-row, single-select grid. InitializeComponent suspends
        ''' layout on each container, sets every control's properties with names and texts fetched
        ''' from ResourceStrings by number, then resumes layout in the same order. The WithEvents
        ''' fields let Handles clauses attach to these controls.
        ''' </summary>
        Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
        ''' <summary>
        ''' Created in InitializeComponent with no properties set.
        ''' </summary>
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
        ''' <summary>
        ''' The seven share images, width 255, white color and one tooltip; PngButton2 to 7 sit at x
        ''' 435.
        ''' </summary>
        Friend WithEvents PngButton7 As ImageButton
        Friend WithEvents PngButton6 As ImageButton
        Friend WithEvents PngButton5 As ImageButton
        Friend WithEvents PngButton4 As ImageButton
        Friend WithEvents PngButton3 As ImageButton
        Friend WithEvents PngButton2 As ImageButton
        Friend WithEvents PngButton1 As ImageButton
        Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
        ''' <summary>
        ''' Attached to DataGridView1; it holds only PrintTagMenuItem.
        ''' </summary>
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        ''' <summary>
        ''' This item uses the same image and text resources as ToolStripButton5.
        ''' </summary>
        Friend WithEvents PrintTagMenuItem As System.Windows.Forms.ToolStripMenuItem

    End Class
End Namespace
