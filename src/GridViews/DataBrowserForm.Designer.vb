Namespace GridViews
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataBrowserForm
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.MyPanel4 = New FormControls.HoverTrackingPanel()
        Me.MyPanel3 = New FormControls.HoverTrackingPanel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.CrystalButton3 = New Handlers.StyledButton()
        Me.CrystalButton2 = New Handlers.StyledButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel1 = New FormControls.HoverTrackingPanel()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel4.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 7)
        Me.Label3.Name = Localization.ResourceStrings.GetString(3414)
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = Localization.ResourceStrings.GetString(71704)
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        DataGridViewCellStyle2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.ColumnHeadersHeight = 30
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.GridColor = System.Drawing.Color.FromArgb(232, 232, 232)
        Me.DataGridView2.Location = New System.Drawing.Point(0, 27)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = Localization.ResourceStrings.GetString(24988)
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        DataGridViewCellStyle4.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.RowHeadersWidth = 50
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(940, 330)
        Me.DataGridView2.TabIndex = 20
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 25)
        Me.Splitter2.Name = Localization.ResourceStrings.GetString(28322)
        Me.Splitter2.Size = New System.Drawing.Size(940, 2)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'MyPanel4
        '
        Me.MyPanel4.BackColor = System.Drawing.Color.FromArgb(242, 242, 242)
        Me.MyPanel4.Controls.Add(Me.Label3)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel4.Name = Localization.ResourceStrings.GetString(27324)
        Me.MyPanel4.Size = New System.Drawing.Size(940, 25)
        Me.MyPanel4.TabIndex = 0
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.DataGridView2)
        Me.MyPanel3.Controls.Add(Me.Splitter2)
        Me.MyPanel3.Controls.Add(Me.MyPanel4)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 276)
        Me.MyPanel3.Name = Localization.ResourceStrings.GetString(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(940, 357)
        Me.MyPanel3.TabIndex = 7
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 271)
        Me.Splitter1.Name = Localization.ResourceStrings.GetString(24158)
        Me.Splitter1.Size = New System.Drawing.Size(940, 5)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        DataGridViewCellStyle6.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(232, 232, 232)
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = Localization.ResourceStrings.GetString(25122)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        DataGridViewCellStyle8.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.RowHeadersWidth = 50
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(940, 223)
        Me.DataGridView1.TabIndex = 19
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.DataGridView1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel2.Location = New System.Drawing.Point(0, 48)
        Me.MyPanel2.Name = Localization.ResourceStrings.GetString(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(940, 223)
        Me.MyPanel2.TabIndex = 5
        '
        'CrystalButton3
        '
        Me.CrystalButton3.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton3.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton3.ButtonText = Localization.ResourceStrings.GetString(64092)
        Me.CrystalButton3.CoverAlpha = 192
        Me.CrystalButton3.DownAlpha = 255
        Me.CrystalButton3.EnterAlpha = 255
        Me.CrystalButton3.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton3.Location = New System.Drawing.Point(113, 12)
        Me.CrystalButton3.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton3.Name = Localization.ResourceStrings.GetString(64104)
        Me.CrystalButton3.Size = New System.Drawing.Size(94, 26)
        Me.CrystalButton3.TabIndex = 162
        '
        'CrystalButton2
        '
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton2.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton2.ButtonText = Localization.ResourceStrings.GetString(64136)
        Me.CrystalButton2.CoverAlpha = 192
        Me.CrystalButton2.DownAlpha = 255
        Me.CrystalButton2.EnterAlpha = 255
        Me.CrystalButton2.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(9, 12)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton2.Name = Localization.ResourceStrings.GetString(37734)
        Me.CrystalButton2.Size = New System.Drawing.Size(94, 26)
        Me.CrystalButton2.TabIndex = 161
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(530, 18)
        Me.Label2.Name = Localization.ResourceStrings.GetString(3612)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 160
        Me.Label2.Text = Localization.ResourceStrings.GetString(71716)
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = Localization.ResourceStrings.GetString(51106)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(832, 12)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = Localization.ResourceStrings.GetString(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(94, 26)
        Me.CrystalButton1.TabIndex = 159
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CustomFormat = Localization.ResourceStrings.GetString(51144)
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(719, 14)
        Me.DateTimePicker2.Name = Localization.ResourceStrings.GetString(24364)
        Me.DateTimePicker2.Size = New System.Drawing.Size(105, 21)
        Me.DateTimePicker2.TabIndex = 154
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = Localization.ResourceStrings.GetString(51144)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(587, 14)
        Me.DateTimePicker1.Name = Localization.ResourceStrings.GetString(24398)
        Me.DateTimePicker1.Size = New System.Drawing.Size(104, 21)
        Me.DateTimePicker1.TabIndex = 153
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(696, 18)
        Me.Label1.Name = Localization.ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 155
        Me.Label1.Text = Localization.ResourceStrings.GetString(51186)
        '
        'MyPanel1
        '
        Me.MyPanel1.Controls.Add(Me.CrystalButton3)
        Me.MyPanel1.Controls.Add(Me.CrystalButton2)
        Me.MyPanel1.Controls.Add(Me.Label2)
        Me.MyPanel1.Controls.Add(Me.CrystalButton1)
        Me.MyPanel1.Controls.Add(Me.DateTimePicker2)
        Me.MyPanel1.Controls.Add(Me.DateTimePicker1)
        Me.MyPanel1.Controls.Add(Me.Label1)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = Localization.ResourceStrings.GetString(24194)
        Me.MyPanel1.Size = New System.Drawing.Size(940, 48)
        Me.MyPanel1.TabIndex = 4
        '
        'DataBrowserForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(940, 633)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = Localization.ResourceStrings.GetString(5290)
        Me.Text = Localization.ResourceStrings.GetString(5290)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel4.PerformLayout()
        Me.MyPanel3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel1.ResumeLayout(False)
        Me.MyPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel4 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents CrystalButton3 As Handlers.StyledButton
    Friend WithEvents CrystalButton2 As Handlers.StyledButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
End Class
End Namespace
