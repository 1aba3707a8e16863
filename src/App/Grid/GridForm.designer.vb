Namespace App.Grid
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class GridForm
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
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

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripButton()
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripButton()
            Me.MyPanel1 = New Global.FormControls.HoverTrackingPanel()
            Me.MyTextBox2 = New Global.InputControls.CustomTextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.MyTextBox1 = New Global.InputControls.CustomTextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Splitter1 = New System.Windows.Forms.Splitter()
            Me.MyPanel2 = New Global.FormControls.HoverTrackingPanel()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.ToolStrip1.SuspendLayout()
            Me.MyPanel1.SuspendLayout()
            Me.MyPanel2.SuspendLayout()
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ToolStripButton3
            '
            Me.ToolStripButton3.Enabled = False
            Me.ToolStripButton3.Image = CType(Global.AppResources.ImageResources.GetImage001(), System.Drawing.Image)
            Me.ToolStripButton3.Name = "ToolStripButton3"
            Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton3.Text = Localization.ResourceStrings.GetString(24740)
            Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton3.ToolTipText = "删除"
            '
            'ToolStripSeparator4
            '
            Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
            Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton1
            '
            Me.ToolStripButton1.Enabled = False
            Me.ToolStripButton1.Image = CType(Global.AppResources.ImageResources.GetImage003(), System.Drawing.Image)
            Me.ToolStripButton1.Name = "ToolStripButton1"
            Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton1.Text = Localization.ResourceStrings.GetString(24674)
            Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton1.ToolTipText = "还原"
            '
            'ToolStripSeparator3
            '
            Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
            Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripButton2
            '
            Me.ToolStripButton2.Image = CType(Global.AppResources.ImageResources.GetImage010(), System.Drawing.Image)
            Me.ToolStripButton2.Name = "ToolStripButton2"
            Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripButton2.Text = Localization.ResourceStrings.GetString(24608)
            Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripButton2.ToolTipText = "复制"
            '
            'ToolStripSeparator2
            '
            Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
            Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
            '
            'ToolStripLabel1
            '
            Me.ToolStripLabel1.Image = CType(Global.AppResources.ImageResources.GetImage013(), System.Drawing.Image)
            Me.ToolStripLabel1.Name = "ToolStripLabel1"
            Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripLabel1.Text = Localization.ResourceStrings.GetString(24526)
            Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripLabel1.ToolTipText = "还原到原区域"
            '
            'ToolStrip1
            '
            Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
            Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.ToolStripButton3})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(616, 40)
            Me.ToolStrip1.TabIndex = 22
            Me.ToolStrip1.Text = "ToolStrip1"
            '
            'ToolStripLabel2
            '
            Me.ToolStripLabel2.Image = CType(Global.AppResources.ImageResources.GetImage014(), System.Drawing.Image)
            Me.ToolStripLabel2.Name = "ToolStripLabel2"
            Me.ToolStripLabel2.Size = New System.Drawing.Size(52, 37)
            Me.ToolStripLabel2.Text = Localization.ResourceStrings.GetString(24584)
            Me.ToolStripLabel2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
            Me.ToolStripLabel2.ToolTipText = "对象"
            '
            'MyPanel1
            '
            Me.MyPanel1.Controls.Add(Me.MyTextBox2)
            Me.MyPanel1.Controls.Add(Me.Label2)
            Me.MyPanel1.Controls.Add(Me.MyTextBox1)
            Me.MyPanel1.Controls.Add(Me.Label1)
            Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Top
            Me.MyPanel1.Location = New System.Drawing.Point(0, 40)
            Me.MyPanel1.Name = "MyPanel1"
            Me.MyPanel1.Size = New System.Drawing.Size(616, 116)
            Me.MyPanel1.TabIndex = 26
            '
            'MyTextBox2
            '
            Me.MyTextBox2.Location = New System.Drawing.Point(286, 43)
            Me.MyTextBox2.MaxLength = 50
            Me.MyTextBox2.Name = "MyTextBox2"
            Me.MyTextBox2.HintText = ""
            Me.MyTextBox2.ShowContextMenu = True
            Me.MyTextBox2.Size = New System.Drawing.Size(114, 21)
            Me.MyTextBox2.TabIndex = 3
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(251, 47)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(29, 12)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = "时间"
            '
            'MyTextBox1
            '
            Me.MyTextBox1.Location = New System.Drawing.Point(56, 43)
            Me.MyTextBox1.MaxLength = 50
            Me.MyTextBox1.Name = "MyTextBox1"
            Me.MyTextBox1.HintText = ""
            Me.MyTextBox1.ShowContextMenu = True
            Me.MyTextBox1.Size = New System.Drawing.Size(172, 21)
            Me.MyTextBox1.TabIndex = 1
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(19, 47)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(29, 12)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "区域"
            '
            'Splitter1
            '
            Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
            Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Splitter1.Enabled = False
            Me.Splitter1.Location = New System.Drawing.Point(0, 156)
            Me.Splitter1.Name = "Splitter1"
            Me.Splitter1.Size = New System.Drawing.Size(616, 2)
            Me.Splitter1.TabIndex = 27
            Me.Splitter1.TabStop = False
            '
            'MyPanel2
            '
            Me.MyPanel2.Controls.Add(Me.DataGridView1)
            Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.MyPanel2.Location = New System.Drawing.Point(0, 158)
            Me.MyPanel2.Name = "MyPanel2"
            Me.MyPanel2.Size = New System.Drawing.Size(616, 297)
            Me.MyPanel2.TabIndex = 28
            '
            'DataGridView1
            '
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.AllowUserToResizeColumns = False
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
            DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
            Me.DataGridView1.ColumnHeadersHeight = 30
            Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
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
            Me.DataGridView1.Name = "DataGridView1"
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
            DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
            DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
            Me.DataGridView1.RowHeadersWidth = 50
            Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DataGridView1.Size = New System.Drawing.Size(616, 297)
            Me.DataGridView1.TabIndex = 16
            '
            'GridForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(616, 455)
            Me.Controls.Add(Me.MyPanel2)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.MyPanel1)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Name = "放入回收站-新"
            Me.Text = Localization.ResourceStrings.GetString(35708)
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.MyPanel1.ResumeLayout(False)
            Me.MyPanel1.PerformLayout()
            Me.MyPanel2.ResumeLayout(False)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripButton
        Friend WithEvents MyPanel1 As Global.FormControls.HoverTrackingPanel
        Friend WithEvents MyTextBox2 As Global.InputControls.CustomTextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents MyTextBox1 As Global.InputControls.CustomTextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
        Friend WithEvents MyPanel2 As Global.FormControls.HoverTrackingPanel
        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    End Class
End Namespace
