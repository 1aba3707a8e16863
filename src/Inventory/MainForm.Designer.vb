Namespace Inventory
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.MyPanel2 = New Global.FormControls.HoverTrackingPanel()
        Me.MyPanel4 = New Global.FormControls.HoverTrackingPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MyComboBox1 = New Global.SelectionControls.SearchComboBox()
        Me.Tbz = New Global.InputControls.CustomTextBox()
        Me.Tmc = New Global.InputControls.CustomTextBox()
        Me.Tbh = New Global.InputControls.CustomTextBox()
        Me.Txh = New Global.InputControls.CustomTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.MyPanel3 = New Global.FormControls.HoverTrackingPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Tsjmc = New Global.InputControls.CustomTextBox()
        Me.Tsjbh = New Global.InputControls.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel1 = New Global.FormControls.HoverTrackingPanel()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ToolStrip1.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MyPanel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MyPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.ToolStripSeparator2, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(620, 40)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Image = Global.AppResources.ImageResources.GetImage013()
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripLabel1.Text = Localization.ResourceStrings.GetString(24526)
        Me.ToolStripLabel1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripLabel1.ToolTipText = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Image = Global.AppResources.ImageResources.GetImage014()
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripLabel2.Text = Localization.ResourceStrings.GetString(24584)
        Me.ToolStripLabel2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripLabel2.ToolTipText = "新建"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.AppResources.ImageResources.GetImage010()
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton2.Text = Localization.ResourceStrings.GetString(24608)
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "撤销"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Image = Global.AppResources.ImageResources.GetImage003()
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton1.Text = Localization.ResourceStrings.GetString(24674)
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "退出"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Enabled = False
        Me.ToolStripButton3.Image = Global.AppResources.ImageResources.GetImage001()
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 37)
        Me.ToolStripButton3.Text = Localization.ResourceStrings.GetString(24740)
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = "打印"
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.MyPanel4)
        Me.MyPanel2.Controls.Add(Me.Splitter1)
        Me.MyPanel2.Controls.Add(Me.MyPanel3)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(206, 40)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(414, 429)
        Me.MyPanel2.TabIndex = 8
        '
        'MyPanel4
        '
        Me.MyPanel4.Controls.Add(Me.GroupBox1)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel4.Location = New System.Drawing.Point(0, 126)
        Me.MyPanel4.Name = "MyPanel4"
        Me.MyPanel4.Size = New System.Drawing.Size(414, 303)
        Me.MyPanel4.TabIndex = 27
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.MyComboBox1)
        Me.GroupBox1.Controls.Add(Me.Tbz)
        Me.GroupBox1.Controls.Add(Me.Tmc)
        Me.GroupBox1.Controls.Add(Me.Tbh)
        Me.GroupBox1.Controls.Add(Me.Txh)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(364, 246)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "收货单位"
        '
        'MyComboBox1
        '
        Me.MyComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(99, 135)
        Me.MyComboBox1.Name = "MyComboBox1"
        Me.MyComboBox1.PlaceholderText = ""
        Me.MyComboBox1.ShowContextMenu = True
        Me.MyComboBox1.Size = New System.Drawing.Size(232, 20)
        Me.MyComboBox1.TabIndex = 17
        '
        'Tbz
        '
        Me.Tbz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tbz.Location = New System.Drawing.Point(99, 171)
        Me.Tbz.Multiline = True
        Me.Tbz.Name = "Tbz"
        Me.Tbz.ReadOnly = True
        Me.Tbz.HintText = ""
        Me.Tbz.ShowContextMenu = True
        Me.Tbz.Size = New System.Drawing.Size(232, 51)
        Me.Tbz.TabIndex = 16
        '
        'Tmc
        '
        Me.Tmc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tmc.Location = New System.Drawing.Point(99, 101)
        Me.Tmc.Name = "Tmc"
        Me.Tmc.HintText = ""
        Me.Tmc.ShowContextMenu = True
        Me.Tmc.Size = New System.Drawing.Size(232, 21)
        Me.Tmc.TabIndex = 15
        '
        'Tbh
        '
        Me.Tbh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tbh.Location = New System.Drawing.Point(99, 65)
        Me.Tbh.Name = "Tbh"
        Me.Tbh.ReadOnly = True
        Me.Tbh.HintText = ""
        Me.Tbh.ShowContextMenu = True
        Me.Tbh.Size = New System.Drawing.Size(232, 21)
        Me.Tbh.TabIndex = 14
        '
        'Txh
        '
        Me.Txh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txh.Location = New System.Drawing.Point(99, 28)
        Me.Txh.Name = "Txh"
        Me.Txh.ReadOnly = True
        Me.Txh.HintText = ""
        Me.Txh.ShowContextMenu = True
        Me.Txh.Size = New System.Drawing.Size(232, 21)
        Me.Txh.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "负责人(Charge)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "联系人(C.P)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "联系电话(T)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "供应商名称(Name)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "供应商编号"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 124)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(414, 2)
        Me.Splitter1.TabIndex = 26
        Me.Splitter1.TabStop = False
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.GroupBox2)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel3.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel3.Name = "MyPanel3"
        Me.MyPanel3.Size = New System.Drawing.Size(414, 124)
        Me.MyPanel3.TabIndex = 25
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Tsjmc)
        Me.GroupBox2.Controls.Add(Me.Tsjbh)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(364, 89)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "退货单位"
        '
        'Tsjmc
        '
        Me.Tsjmc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tsjmc.Location = New System.Drawing.Point(122, 52)
        Me.Tsjmc.Name = "Tsjmc"
        Me.Tsjmc.ReadOnly = True
        Me.Tsjmc.HintText = ""
        Me.Tsjmc.ShowContextMenu = True
        Me.Tsjmc.Size = New System.Drawing.Size(209, 21)
        Me.Tsjmc.TabIndex = 21
        '
        'Tsjbh
        '
        Me.Tsjbh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tsjbh.Location = New System.Drawing.Point(121, 20)
        Me.Tsjbh.Name = "Tsjbh"
        Me.Tsjbh.ReadOnly = True
        Me.Tsjbh.HintText = ""
        Me.Tsjbh.ShowContextMenu = True
        Me.Tsjbh.Size = New System.Drawing.Size(210, 21)
        Me.Tsjbh.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "客户编号(Number)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "客户名称(Name)"
        '
        'MyPanel1
        '
        Me.MyPanel1.Controls.Add(Me.TreeView1)
        Me.MyPanel1.Controls.Add(Me.Splitter2)
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 40)
        Me.MyPanel1.Name = "MyPanel1"
        Me.MyPanel1.Size = New System.Drawing.Size(206, 429)
        Me.MyPanel1.TabIndex = 7
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HotTracking = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 18)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(206, 411)
        Me.TreeView1.TabIndex = 8
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.White
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(0, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(206, 18)
        Me.Splitter2.TabIndex = 7
        Me.Splitter2.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(620, 469)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "其它出库单"
        Me.Text = Localization.ResourceStrings.GetString(28888)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MyPanel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MyPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MyPanel1 As Global.FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel2 As Global.FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel4 As Global.FormControls.HoverTrackingPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel3 As Global.FormControls.HoverTrackingPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents MyComboBox1 As Global.SelectionControls.SearchComboBox
    Friend WithEvents Tbz As Global.InputControls.CustomTextBox
    Friend WithEvents Tmc As Global.InputControls.CustomTextBox
    Friend WithEvents Tbh As Global.InputControls.CustomTextBox
    Friend WithEvents Txh As Global.InputControls.CustomTextBox
    Friend WithEvents Tsjmc As Global.InputControls.CustomTextBox
    Friend WithEvents Tsjbh As Global.InputControls.CustomTextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
End Class
End Namespace
