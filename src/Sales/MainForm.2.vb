' Builds MainForm's whole control tree in one pass inside InitializeLayout. Every control, menu
' item and cell style is created first, and layout and initialization are suspended on each
' container. Each object is then configured and nested through Controls.Add, the outer panel is
' attached to the form, and everything is resumed at the end. The screen stacks a toolbar, a band
' of labelled fields, two grids and a bottom block with a large text box, two buttons and summary
' labels, all placed by docking inside MyPanel2. Nearly every Name, Text, caption and font family
' comes from Localization.ResourceStrings.GetString with an integer key, so the visible wording is
' not written in this method. The order of the Controls.Add calls matters, because docked siblings
' are laid out starting from the last one added.
Namespace Sales
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeLayout()
        ' Only ContextMenuStrip1 is constructed with this container below, so disposing the
        ' container also disposes that menu.
        Me._components = New System.ComponentModel.Container()
        ' Eight style objects, four per grid: alternating rows, column headers, ordinary cells and
        ' row headers. Separate instances are created even where the settings match (1 and 5; 2,
        ' 4, 6 and 8; 3 and 7), so each grid is wired to its own objects.
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' BackgroundWorker1 is only constructed here; InitializeLayout sets none of its properties
        ' and attaches none of its event handlers.
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        ' Passing _components registers the menu with the container. Further down, this method
        ' attaches the menu to DataGridView1 only.
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        ' The eight items are listed again in the AddRange call further down, and that call, not
        ' this creation order, fixes their order in the menu.
        Me.ConvertToReturnMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditQuantityAmountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiftMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddQuantityMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReduceQuantityMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ' PrintDocument1 gets only a DocumentName in this method; no page handler or printer
        ' setting is assigned here.
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        ' HoverTrackingPanel, SearchComboBox, UnderlinedTextBox, ImageButton, StyledButton and
        ' CustomTextBox are not Windows Forms types. Their extra properties set below, such as
        ' HintText, Caption, CoverAlpha or ShowHint, behave as those classes define.
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.MyPanel4 = New FormControls.HoverTrackingPanel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.MyPanel3 = New FormControls.HoverTrackingPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MyComboBox1 = New SelectionControls.SearchComboBox()
        Me.MyLineTextBox4 = New TextControls.UnderlinedTextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PngButton1 = New App.Ui4.ImageButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyLineTextBox3 = New TextControls.UnderlinedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyLineTextBox2 = New TextControls.UnderlinedTextBox()
        Me.MyLineTextBox1 = New TextControls.UnderlinedTextBox()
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
        Me.MyPanel5 = New FormControls.HoverTrackingPanel()
        Me.MyPanel7 = New FormControls.HoverTrackingPanel()
        Me.MyPanel8 = New FormControls.HoverTrackingPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CrystalButton2 = New Handlers.StyledButton()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.MyPanel9 = New FormControls.HoverTrackingPanel()
        Me.MyPanel12 = New FormControls.HoverTrackingPanel()
        Me.MyPanel11 = New FormControls.HoverTrackingPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MyPanel10 = New FormControls.HoverTrackingPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MyPanel6 = New FormControls.HoverTrackingPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        ' Every container is suspended before any child is added or docked, so the many Dock, Size
        ' and Location assignments below do not each trigger a layout pass. Each suspension needs
        ' its matching ResumeLayout at the end, or that container keeps deferring layout.
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        ' BeginInit through ISupportInitialize batches the property changes on both grids and on
        ' PictureBox1 until the matching EndInit calls near the end; each BeginInit needs its
        ' EndInit.
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MyPanel5.SuspendLayout()
        Me.MyPanel7.SuspendLayout()
        Me.MyPanel8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel9.SuspendLayout()
        Me.MyPanel12.SuspendLayout()
        Me.MyPanel11.SuspendLayout()
        Me.MyPanel10.SuspendLayout()
        Me.MyPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertToReturnMenuItem, Me.DeleteRowMenuItem, Me.ToolStripSeparator7, Me.EditQuantityAmountMenuItem, Me.GiftMenuItem, Me.ToolStripSeparator8, Me.AddQuantityMenuItem, Me.ReduceQuantityMenuItem})
        ' Name is looked up by integer key rather than written as a literal, so the string cannot
        ' be read here. The same holds for every Name and Text in this method, and changing a key
        ' selects a different resource entry.
        Me.ContextMenuStrip1.Name = Localization.ResourceStrings.GetString(27344)
        ' A ContextMenuStrip sizes itself to its items by default, so this size matches its
        ' contents. Six 22-pixel items and two 6-pixel separators take 6 × 22 + 2 × 6 = 144 pixels
        ' of the 148, and the width of 149 is one more than each item's 148.
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 148)
        '
        'ConvertToReturnMenuItem
        '
        Me.ConvertToReturnMenuItem.Image = GetPrimaryService()
        Me.ConvertToReturnMenuItem.Name = Localization.ResourceStrings.GetString(80600)
        Me.ConvertToReturnMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ConvertToReturnMenuItem.Text = Localization.ResourceStrings.GetString(80646)
        '
        'DeleteRowMenuItem
        '
        Me.DeleteRowMenuItem.Image = GetSecondaryService()
        Me.DeleteRowMenuItem.Name = Localization.ResourceStrings.GetString(80658)
        Me.DeleteRowMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.DeleteRowMenuItem.Text = Localization.ResourceStrings.GetString(80702)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = Localization.ResourceStrings.GetString(50006)
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(145, 6)
        '
        'EditQuantityAmountMenuItem
        '
        Me.EditQuantityAmountMenuItem.Name = Localization.ResourceStrings.GetString(80712)
        Me.EditQuantityAmountMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.EditQuantityAmountMenuItem.Text = Localization.ResourceStrings.GetString(80762)
        '
        'GiftMenuItem
        '
        Me.GiftMenuItem.Image = GetTertiaryService()
        Me.GiftMenuItem.Name = Localization.ResourceStrings.GetString(80778)
        Me.GiftMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.GiftMenuItem.Text = Localization.ResourceStrings.GetString(80824)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = Localization.ResourceStrings.GetString(50084)
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(145, 6)
        '
        'AddQuantityMenuItem
        '
        Me.AddQuantityMenuItem.Name = Localization.ResourceStrings.GetString(80836)
        Me.AddQuantityMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.AddQuantityMenuItem.Text = Localization.ResourceStrings.GetString(80882)
        '
        'ReduceQuantityMenuItem
        '
        Me.ReduceQuantityMenuItem.Name = Localization.ResourceStrings.GetString(80902)
        Me.ReduceQuantityMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.ReduceQuantityMenuItem.Text = Localization.ResourceStrings.GetString(80948)
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = Localization.ResourceStrings.GetString(80968)
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.MyPanel4)
        Me.MyPanel2.Controls.Add(Me.MyPanel3)
        Me.MyPanel2.Controls.Add(Me.ToolStrip1)
        Me.MyPanel2.Controls.Add(Me.MyPanel5)
        ' Dock Fill makes MyPanel2 track the client area. The bands above and below have fixed
        ' heights, so any extra window height goes entirely to MyPanel4 in the middle.
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel2.Name = Localization.ResourceStrings.GetString(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(876, 565)
        Me.MyPanel2.TabIndex = 2
        '
        'MyPanel4
        '
        Me.MyPanel4.Controls.Add(Me.DataGridView1)
        Me.MyPanel4.Controls.Add(Me.DataGridView2)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel4.Location = New System.Drawing.Point(0, 106)
        Me.MyPanel4.Name = Localization.ResourceStrings.GetString(27324)
        Me.MyPanel4.Size = New System.Drawing.Size(876, 324)
        Me.MyPanel4.TabIndex = 10
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        ' FromArgb with three channels builds an opaque colour. The near-white 252, 252, 252 is
        ' also used for the form, the entry boxes and the summary panels, and here it tints every
        ' other row.
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        ' Fill mode spreads the columns across the width left after the 50-pixel row headers: on
        ' the 876-pixel grid, about 876 − 50 = 826 pixels are shared, less any vertical scroll
        ' bar.
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        ' With copying disabled, Ctrl+C in this grid puts nothing on the clipboard.
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        ' Header cells are left-centred on a light grey 240 background, may wrap, and use the
        ' system highlight colours when selected.
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        ' Every Font in this method uses the same family string from one resource key, with the
        ' size in points and the last argument passing the GDI character set byte. Only size and
        ' weight vary: 6.75 on the date picker, 9 in the grids, 12 in the underlined boxes, 15 on
        ' the buttons, and 21.75 and 26.25 for the large text.
        DataGridViewCellStyle2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        ' Column headers stay at 30 pixels, because the next line disables resizing them; data
        ' rows take their 23-pixel height from RowTemplate.
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Right-clicking DataGridView1 opens ContextMenuStrip1; this method attaches no menu to
        ' DataGridView2.
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        ' Ordinary cells do not wrap, so long values are cut off at the column edge, while headers
        ' (WrapMode True) may break onto a second line within their 30 pixels.
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        ' Turning header visual styles off lets the grey header background and the header fonts
        ' above take effect; with visual styles on, the system theme would draw the headers
        ' instead.
        Me.DataGridView1.EnableHeadersVisualStyles = False
        ' Together with the SingleVertical border style, this gives vertical lines only, drawn in
        ' 232 grey.
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        ' MultiSelect False combined with FullRowSelect limits the selection to at most one whole
        ' row at a time.
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = Localization.ResourceStrings.GetString(25122)
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        ' Row headers stay 50 pixels wide, because the next line disables width resizing.
        Me.DataGridView1.RowHeadersWidth = 50
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(876, 294)
        ' Between the two grids inside MyPanel4, the lower TabIndex puts DataGridView1 before
        ' DataGridView2 (24) in tab order.
        Me.DataGridView1.TabIndex = 15
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.DataGridView2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.ColumnHeadersHeight = 30
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle7
        ' Bottom docking keeps this grid at a fixed 30 pixels under DataGridView1, whatever the
        ' window height.
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.GridColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.DataGridView2.Location = New System.Drawing.Point(0, 294)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = Localization.ResourceStrings.GetString(24988)
        ' ReadOnly blocks editing in every cell, so this grid only displays what code puts in it.
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView2.RowHeadersWidth = 50
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(876, 30)
        Me.DataGridView2.TabIndex = 24
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.Label11)
        Me.MyPanel3.Controls.Add(Me.MyComboBox1)
        Me.MyPanel3.Controls.Add(Me.MyLineTextBox4)
        Me.MyPanel3.Controls.Add(Me.DateTimePicker1)
        Me.MyPanel3.Controls.Add(Me.PngButton1)
        Me.MyPanel3.Controls.Add(Me.Label5)
        Me.MyPanel3.Controls.Add(Me.Label4)
        Me.MyPanel3.Controls.Add(Me.MyLineTextBox3)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Controls.Add(Me.MyLineTextBox2)
        Me.MyPanel3.Controls.Add(Me.MyLineTextBox1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel3.Location = New System.Drawing.Point(0, 40)
        Me.MyPanel3.Name = Localization.ResourceStrings.GetString(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(876, 66)
        Me.MyPanel3.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(415, 43)
        Me.Label11.Name = Localization.ResourceStrings.GetString(28182)
        Me.Label11.Size = New System.Drawing.Size(0, 12)
        Me.Label11.TabIndex = 56
        '
        'MyComboBox1
        '
        Me.MyComboBox1.Enabled = False
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(68, 38)
        Me.MyComboBox1.Name = Localization.ResourceStrings.GetString(27760)
        Me.MyComboBox1.PlaceholderText = ""
        Me.MyComboBox1.Size = New System.Drawing.Size(107, 20)
        Me.MyComboBox1.TabIndex = 55
        '
        'MyLineTextBox4
        '
        Me.MyLineTextBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox4.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        ' MyLineTextBox4 and DateTimePicker1 share the spot (498, 8), are both 141 wide and are
        ' both anchored Top|Right. Controls added earlier sit in front, and MyLineTextBox4 is
        ' added to MyPanel3 before DateTimePicker1, so when both are visible the text box covers
        ' the picker.
        Me.MyLineTextBox4.Location = New System.Drawing.Point(498, 8)
        Me.MyLineTextBox4.MaxLength = 20
        Me.MyLineTextBox4.Name = Localization.ResourceStrings.GetString(50232)
        ' ReadOnly keeps users from typing here, so this box, like MyLineTextBox3, shows whatever
        ' text code places in it.
        Me.MyLineTextBox4.ReadOnly = True
        Me.MyLineTextBox4.HintText = ""
        Me.MyLineTextBox4.ShowContextMenu = True
        Me.MyLineTextBox4.Size = New System.Drawing.Size(141, 19)
        Me.MyLineTextBox4.TabIndex = 53
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ' The picker uses a small 6.75-point font and an 18-pixel height, one pixel less than the
        ' text box it shares a spot with. The Short format shows dates in the current culture's
        ' short date pattern.
        Me.DateTimePicker1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(498, 8)
        Me.DateTimePicker1.Name = Localization.ResourceStrings.GetString(24398)
        Me.DateTimePicker1.Size = New System.Drawing.Size(141, 18)
        Me.DateTimePicker1.TabIndex = 54
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        ' LeaveImage below uses the same source as BackgroundImage, so the button looks the same
        ' before and after its image state is applied.
        Me.PngButton1.BackgroundImage = GetSharedAcr()
        Me.PngButton1.DownImage = GetSharedAct()
        Me.PngButton1.Caption = ""
        Me.PngButton1.EnterImage = GetSharedAcs()
        Me.PngButton1.Opacity = 255
        Me.PngButton1.TintColor = System.Drawing.Color.White
        Me.PngButton1.LeaveImage = GetSharedAcr()
        Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
        ' The 19 × 20 button sits on the lower row at x = 383, six pixels right of
        ' MyLineTextBox1's end at 252 + 125 = 377.
        Me.PngButton1.Location = New System.Drawing.Point(383, 38)
        Me.PngButton1.Name = Localization.ResourceStrings.GetString(12266)
        Me.PngButton1.Size = New System.Drawing.Size(19, 20)
        Me.PngButton1.TabIndex = 52
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(429, 14)
        Me.Label5.Name = Localization.ResourceStrings.GetString(3596)
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = Localization.ResourceStrings.GetString(80984)
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(652, 14)
        Me.Label4.Name = Localization.ResourceStrings.GetString(3538)
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = Localization.ResourceStrings.GetString(50278)
        '
        'MyLineTextBox3
        '
        Me.MyLineTextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox3.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox3.Location = New System.Drawing.Point(723, 8)
        Me.MyLineTextBox3.MaxLength = 20
        Me.MyLineTextBox3.Name = Localization.ResourceStrings.GetString(50292)
        Me.MyLineTextBox3.ReadOnly = True
        Me.MyLineTextBox3.HintText = ""
        Me.MyLineTextBox3.ShowContextMenu = True
        Me.MyLineTextBox3.Size = New System.Drawing.Size(141, 19)
        Me.MyLineTextBox3.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(492, 42)
        Me.Label3.Name = Localization.ResourceStrings.GetString(3414)
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = Localization.ResourceStrings.GetString(50324)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(187, 42)
        Me.Label2.Name = Localization.ResourceStrings.GetString(3612)
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = Localization.ResourceStrings.GetString(80998)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = Localization.ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = Localization.ResourceStrings.GetString(81014)
        '
        'MyLineTextBox2
        '
        Me.MyLineTextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLineTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox2.Location = New System.Drawing.Point(539, 39)
        Me.MyLineTextBox2.MaxLength = 200
        Me.MyLineTextBox2.Name = Localization.ResourceStrings.GetString(50334)
        Me.MyLineTextBox2.HintText = ""
        Me.MyLineTextBox2.ShowContextMenu = True
        Me.MyLineTextBox2.Size = New System.Drawing.Size(325, 19)
        Me.MyLineTextBox2.TabIndex = 1
        '
        'MyLineTextBox1
        '
        Me.MyLineTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyLineTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyLineTextBox1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyLineTextBox1.Location = New System.Drawing.Point(252, 39)
        Me.MyLineTextBox1.MaxLength = 20
        Me.MyLineTextBox1.Name = Localization.ResourceStrings.GetString(81026)
        Me.MyLineTextBox1.HintText = ""
        Me.MyLineTextBox1.ShowContextMenu = True
        Me.MyLineTextBox1.Size = New System.Drawing.Size(125, 19)
        ' TabIndex 0 makes this box the first stop among MyPanel3's children. MyLineTextBox2
        ' follows at 1, MyLineTextBox3 at 6, and the image button and combo box come much later,
        ' at 52 and 55.
        Me.MyLineTextBox1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        ' Seven buttons alternate with six separators. At design sizes they take 6 × 52 + 76 + 6 ×
        ' 6 = 424 of the 876 pixels; ToolStripButton6 is the one wider button, at 76.
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripSeparator6, Me.ToolStripButton7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = Localization.ResourceStrings.GetString(6262)
        Me.ToolStrip1.Size = New System.Drawing.Size(876, 40)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = Localization.ResourceStrings.GetString(6262)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = GetPrimaryService()
        Me.ToolStripButton1.Name = Localization.ResourceStrings.GetString(6286)
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton1.Text = Localization.ResourceStrings.GetString(81058)
        ' ImageAboveText stacks the icon over the caption inside each 37-pixel-tall button.
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ' ToolTipText uses a different resource key than Text, so each hover hint can differ from
        ' its button's caption.
        Me.ToolStripButton1.ToolTipText = Localization.ResourceStrings.GetString(81074)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = Localization.ResourceStrings.GetString(6330)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = GetSharedAci()
        Me.ToolStripButton2.Name = Localization.ResourceStrings.GetString(6372)
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton2.Text = Localization.ResourceStrings.GetString(81082)
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = Localization.ResourceStrings.GetString(81098)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = Localization.ResourceStrings.GetString(6408)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = GetSharedAcp()
        Me.ToolStripButton3.Name = Localization.ResourceStrings.GetString(6450)
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton3.Text = Localization.ResourceStrings.GetString(49798)
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = Localization.ResourceStrings.GetString(49814)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = Localization.ResourceStrings.GetString(24632)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = GetSharedAcl()
        Me.ToolStripButton4.Name = Localization.ResourceStrings.GetString(24806)
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton4.Text = Localization.ResourceStrings.GetString(49846)
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = Localization.ResourceStrings.GetString(49862)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = Localization.ResourceStrings.GetString(24698)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = GetSecondaryService()
        Me.ToolStripButton5.Name = Localization.ResourceStrings.GetString(24908)
        Me.ToolStripButton5.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton5.Text = Localization.ResourceStrings.GetString(24608)
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = Localization.ResourceStrings.GetString(24624)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = Localization.ResourceStrings.GetString(24764)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = GetTertiaryService()
        Me.ToolStripButton6.Name = Localization.ResourceStrings.GetString(49870)
        ' ToolStripButton6 is 24 pixels wider than its neighbours; ToolStripButton items size to
        ' their content by default, so this width follows from its caption and image.
        Me.ToolStripButton6.Size = New System.Drawing.Size(76, 37)
        Me.ToolStripButton6.Text = Localization.ResourceStrings.GetString(81106)
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = Localization.ResourceStrings.GetString(81126)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = Localization.ResourceStrings.GetString(24866)
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = GetSharedAck()
        Me.ToolStripButton7.Name = Localization.ResourceStrings.GetString(49938)
        Me.ToolStripButton7.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton7.Text = Localization.ResourceStrings.GetString(81138)
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton7.ToolTipText = Localization.ResourceStrings.GetString(81154)
        '
        'MyPanel5
        '
        Me.MyPanel5.Controls.Add(Me.MyPanel7)
        Me.MyPanel5.Controls.Add(Me.MyPanel6)
        Me.MyPanel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel5.Location = New System.Drawing.Point(0, 430)
        Me.MyPanel5.Name = Localization.ResourceStrings.GetString(49250)
        Me.MyPanel5.Size = New System.Drawing.Size(876, 135)
        Me.MyPanel5.TabIndex = 6
        '
        'MyPanel7
        '
        Me.MyPanel7.Controls.Add(Me.MyPanel8)
        Me.MyPanel7.Controls.Add(Me.Splitter2)
        Me.MyPanel7.Controls.Add(Me.MyPanel9)
        Me.MyPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel7.Location = New System.Drawing.Point(0, 28)
        Me.MyPanel7.Name = Localization.ResourceStrings.GetString(81162)
        Me.MyPanel7.Size = New System.Drawing.Size(876, 107)
        Me.MyPanel7.TabIndex = 1
        '
        'MyPanel8
        '
        Me.MyPanel8.Controls.Add(Me.PictureBox1)
        Me.MyPanel8.Controls.Add(Me.Label6)
        Me.MyPanel8.Controls.Add(Me.CrystalButton2)
        Me.MyPanel8.Controls.Add(Me.CrystalButton1)
        Me.MyPanel8.Controls.Add(Me.MyTextBox1)
        Me.MyPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel8.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel8.Name = Localization.ResourceStrings.GetString(81182)
        Me.MyPanel8.Size = New System.Drawing.Size(524, 107)
        Me.MyPanel8.TabIndex = 13
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(405, 69)
        Me.PictureBox1.Name = Localization.ResourceStrings.GetString(37414)
        Me.PictureBox1.Size = New System.Drawing.Size(66, 32)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2, 75)
        Me.Label6.Name = Localization.ResourceStrings.GetString(13084)
        Me.Label6.Size = New System.Drawing.Size(335, 18)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = Localization.ResourceStrings.GetString(81202)
        '
        'CrystalButton2
        '
        Me.CrystalButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton2.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton2.ButtonText = Localization.ResourceStrings.GetString(50224)
        ' The two StyledButtons share every look setting: alpha values 192, 255 and 255, the
        ' MediumAquamarine base, Black focus text and a 15-point bold font. They differ only in
        ' text, position and width.
        Me.CrystalButton2.CoverAlpha = 192
        Me.CrystalButton2.DownAlpha = 255
        Me.CrystalButton2.EnterAlpha = 255
        Me.CrystalButton2.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton2.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(376, 13)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton2.Name = Localization.ResourceStrings.GetString(37734)
        Me.CrystalButton2.Size = New System.Drawing.Size(32, 47)
        Me.CrystalButton2.TabIndex = 5
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = Localization.ResourceStrings.GetString(80504)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(417, 13)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = Localization.ResourceStrings.GetString(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(92, 47)
        Me.CrystalButton1.TabIndex = 4
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Silver
        Me.MyTextBox1.Location = New System.Drawing.Point(1, 13)
        Me.MyTextBox1.Name = Localization.ResourceStrings.GetString(12916)
        Me.MyTextBox1.HintText = Localization.ResourceStrings.GetString(49358)
        Me.MyTextBox1.ShowHint = True
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(408, 47)
        Me.MyTextBox1.TabIndex = 0
        ' Text is set from the same resource key as HintText and is drawn in Silver, so at start
        ' the Text property holds that hint string rather than an empty value.
        Me.MyTextBox1.Text = Localization.ResourceStrings.GetString(49358)
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(524, 0)
        Me.Splitter2.Name = Localization.ResourceStrings.GetString(28322)
        Me.Splitter2.Size = New System.Drawing.Size(3, 107)
        Me.Splitter2.TabIndex = 11
        Me.Splitter2.TabStop = False
        '
        'MyPanel9
        '
        Me.MyPanel9.Controls.Add(Me.MyPanel12)
        Me.MyPanel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.MyPanel9.Location = New System.Drawing.Point(527, 0)
        Me.MyPanel9.Name = Localization.ResourceStrings.GetString(81260)
        Me.MyPanel9.Size = New System.Drawing.Size(349, 107)
        Me.MyPanel9.TabIndex = 10
        '
        'MyPanel12
        '
        Me.MyPanel12.BackColor = System.Drawing.Color.White
        Me.MyPanel12.Controls.Add(Me.MyPanel11)
        Me.MyPanel12.Controls.Add(Me.MyPanel10)
        Me.MyPanel12.Location = New System.Drawing.Point(6, 6)
        Me.MyPanel12.Name = Localization.ResourceStrings.GetString(81280)
        Me.MyPanel12.Size = New System.Drawing.Size(337, 94)
        Me.MyPanel12.TabIndex = 5
        '
        'MyPanel11
        '
        Me.MyPanel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        ' In MyPanel11, Label8 (x = 6) and Label9 (x = 142) carry resource text, while Label13 (x
        ' = 52) and Label14 (x = 203) start empty. Each empty label begins inside the design width
        ' of the label before it (Label8 ends at 59, Label9 at 207), so the final spacing depends
        ' on the lengths of the resolved strings.
        Me.MyPanel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MyPanel11.Controls.Add(Me.Label14)
        Me.MyPanel11.Controls.Add(Me.Label13)
        Me.MyPanel11.Controls.Add(Me.Label9)
        Me.MyPanel11.Controls.Add(Me.Label8)
        Me.MyPanel11.Location = New System.Drawing.Point(6, 58)
        Me.MyPanel11.Name = Localization.ResourceStrings.GetString(81302)
        Me.MyPanel11.Size = New System.Drawing.Size(325, 29)
        Me.MyPanel11.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        ' All four labels in MyPanel11 share the dark grey 64, 64, 64 text colour and middle-left
        ' alignment.
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(203, 8)
        Me.Label14.Name = Localization.ResourceStrings.GetString(28044)
        Me.Label14.Size = New System.Drawing.Size(0, 12)
        Me.Label14.TabIndex = 4
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(52, 8)
        Me.Label13.Name = Localization.ResourceStrings.GetString(28100)
        Me.Label13.Size = New System.Drawing.Size(0, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(142, 8)
        Me.Label9.Name = Localization.ResourceStrings.GetString(24300)
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = Localization.ResourceStrings.GetString(81324)
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(6, 8)
        Me.Label8.Name = Localization.ResourceStrings.GetString(20416)
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = Localization.ResourceStrings.GetString(81338)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MyPanel10
        '
        Me.MyPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.MyPanel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ' MyPanel10 holds two 21.75-point bold labels in orange 255, 128, 0. Label7 has resource
        ' text and spans 6 to 139 at design size; Label12 has no text and starts at x = 130,
        ' inside that span, as in MyPanel11.
        Me.MyPanel10.Controls.Add(Me.Label12)
        Me.MyPanel10.Controls.Add(Me.Label7)
        Me.MyPanel10.Location = New System.Drawing.Point(6, 6)
        Me.MyPanel10.Name = Localization.ResourceStrings.GetString(81350)
        Me.MyPanel10.Size = New System.Drawing.Size(325, 47)
        Me.MyPanel10.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(130, 9)
        Me.Label12.Name = Localization.ResourceStrings.GetString(28154)
        Me.Label12.Size = New System.Drawing.Size(0, 29)
        Me.Label12.TabIndex = 1
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(6, 9)
        Me.Label7.Name = Localization.ResourceStrings.GetString(20364)
        Me.Label7.Size = New System.Drawing.Size(133, 29)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = Localization.ResourceStrings.GetString(81372)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MyPanel6
        '
        Me.MyPanel6.Controls.Add(Me.Label10)
        Me.MyPanel6.Controls.Add(Me.Splitter3)
        Me.MyPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel6.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel6.Name = Localization.ResourceStrings.GetString(49378)
        Me.MyPanel6.Size = New System.Drawing.Size(876, 28)
        Me.MyPanel6.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = Localization.ResourceStrings.GetString(24250)
        Me.Label10.Size = New System.Drawing.Size(876, 26)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = Localization.ResourceStrings.GetString(81384)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.White
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter3.Enabled = False
        Me.Splitter3.Location = New System.Drawing.Point(0, 26)
        Me.Splitter3.Name = Localization.ResourceStrings.GetString(27428)
        Me.Splitter3.Size = New System.Drawing.Size(876, 2)
        Me.Splitter3.TabIndex = 0
        Me.Splitter3.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        ' The 876 × 565 client size is the frame that all the docking sums above start from.
        Me.ClientSize = New System.Drawing.Size(876, 565)
        ' MyPanel2 is attached only after every nested panel has been filled, so the whole tree
        ' joins the form in one Controls.Add call.
        Me.Controls.Add(Me.MyPanel2)
        ' Name and Text use the same resource key, so the window title and the form's Name are the
        ' same string.
        Me.Name = Localization.ResourceStrings.GetString(5414)
        Me.Text = Localization.ResourceStrings.GetString(5414)
        ' ResumeLayout(False) lifts each suspension without laying out immediately. PerformLayout
        ' is then called on MyPanel2, MyPanel3, ToolStrip1, MyPanel8, MyPanel11 and MyPanel10 to
        ' run their pending layout at once.
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.MyPanel4.ResumeLayout(False)
        ' EndInit closes the batch opened by the BeginInit calls at the top and applies the
        ' settings deferred in the meantime.
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MyPanel5.ResumeLayout(False)
        Me.MyPanel7.ResumeLayout(False)
        Me.MyPanel8.ResumeLayout(False)
        Me.MyPanel8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel9.ResumeLayout(False)
        Me.MyPanel12.ResumeLayout(False)
        Me.MyPanel11.ResumeLayout(False)
        Me.MyPanel11.PerformLayout()
        Me.MyPanel10.ResumeLayout(False)
        Me.MyPanel10.PerformLayout()
        Me.MyPanel6.ResumeLayout(False)
        ' The form's own suspension is lifted last, after every child; the form's next layout pass
        ' then docks MyPanel2 into the 876 × 565 client area.
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
