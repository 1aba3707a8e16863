Namespace PrinterSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrinterSettingsForm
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
        Me.components = New System.ComponentModel.Container()
        Me.MyPanel3 = New FormControls.HoverTrackingPanel()
        Me.MyTextBox6 = New InputControls.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.MyComboBox1 = New SelectionControls.SearchComboBox()
        Me.MyTextBox5 = New InputControls.CustomTextBox()
        Me.MyTextBox4 = New InputControls.CustomTextBox()
        Me.MyTextBox3 = New InputControls.CustomTextBox()
        Me.MyTextBox2 = New InputControls.CustomTextBox()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.MyPanel1 = New FormControls.HoverTrackingPanel()
        Me.MyPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.MyTextBox6)
        Me.MyPanel3.Controls.Add(Me.Label8)
        Me.MyPanel3.Controls.Add(Me.CrystalButton1)
        Me.MyPanel3.Controls.Add(Me.MyComboBox1)
        Me.MyPanel3.Controls.Add(Me.MyTextBox5)
        Me.MyPanel3.Controls.Add(Me.MyTextBox4)
        Me.MyPanel3.Controls.Add(Me.MyTextBox3)
        Me.MyPanel3.Controls.Add(Me.MyTextBox2)
        Me.MyPanel3.Controls.Add(Me.MyTextBox1)
        Me.MyPanel3.Controls.Add(Me.Label6)
        Me.MyPanel3.Controls.Add(Me.Label5)
        Me.MyPanel3.Controls.Add(Me.Label4)
        Me.MyPanel3.Controls.Add(Me.Label3)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(23, 0)
        Me.MyPanel3.Name = Localization.ResourceStrings.GetString(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(545, 276)
        Me.MyPanel3.TabIndex = 51
        '
        'MyTextBox6
        '
        Me.MyTextBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox6.Location = New System.Drawing.Point(359, 19)
        Me.MyTextBox6.MaxLength = 50
        Me.MyTextBox6.Name = Localization.ResourceStrings.GetString(24328)
        Me.MyTextBox6.HintText = ""
        Me.MyTextBox6.ShowContextMenu = True
        Me.MyTextBox6.Size = New System.Drawing.Size(166, 21)
        Me.MyTextBox6.TabIndex = 27
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(300, 23)
        Me.Label8.Name = Localization.ResourceStrings.GetString(20416)
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = Localization.ResourceStrings.GetString(37634)
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = Localization.ResourceStrings.GetString(24756)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(Localization.ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(387, 223)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = Localization.ResourceStrings.GetString(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(138, 40)
        Me.CrystalButton1.TabIndex = 24
        '
        'MyComboBox1
        '
        Me.MyComboBox1.FormattingEnabled = True
        Me.MyComboBox1.Location = New System.Drawing.Point(83, 238)
        Me.MyComboBox1.Name = Localization.ResourceStrings.GetString(27760)
        Me.MyComboBox1.PlaceholderText = ""
        Me.MyComboBox1.Size = New System.Drawing.Size(205, 20)
        Me.MyComboBox1.TabIndex = 23
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox5.Location = New System.Drawing.Point(83, 159)
        Me.MyTextBox5.MaxLength = 500
        Me.MyTextBox5.Multiline = True
        Me.MyTextBox5.Name = Localization.ResourceStrings.GetString(20340)
        Me.MyTextBox5.HintText = ""
        Me.MyTextBox5.ShowContextMenu = True
        Me.MyTextBox5.Size = New System.Drawing.Size(442, 55)
        Me.MyTextBox5.TabIndex = 22
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyTextBox4.Location = New System.Drawing.Point(83, 124)
        Me.MyTextBox4.MaxLength = 100
        Me.MyTextBox4.Name = Localization.ResourceStrings.GetString(20254)
        Me.MyTextBox4.HintText = ""
        Me.MyTextBox4.ShowContextMenu = True
        Me.MyTextBox4.Size = New System.Drawing.Size(442, 21)
        Me.MyTextBox4.TabIndex = 21
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(83, 89)
        Me.MyTextBox3.MaxLength = 50
        Me.MyTextBox3.Name = Localization.ResourceStrings.GetString(20164)
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(122, 21)
        Me.MyTextBox3.TabIndex = 20
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(83, 54)
        Me.MyTextBox2.MaxLength = 50
        Me.MyTextBox2.Name = Localization.ResourceStrings.GetString(13110)
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(122, 21)
        Me.MyTextBox2.TabIndex = 19
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(83, 19)
        Me.MyTextBox1.MaxLength = 50
        Me.MyTextBox1.Name = Localization.ResourceStrings.GetString(12916)
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(205, 21)
        Me.MyTextBox1.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(15, 242)
        Me.Label6.Name = Localization.ResourceStrings.GetString(13084)
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = Localization.ResourceStrings.GetString(37646)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(15, 164)
        Me.Label5.Name = Localization.ResourceStrings.GetString(3596)
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = Localization.ResourceStrings.GetString(36640)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(15, 129)
        Me.Label4.Name = Localization.ResourceStrings.GetString(3538)
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = Localization.ResourceStrings.GetString(37660)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 94)
        Me.Label3.Name = Localization.ResourceStrings.GetString(3414)
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = Localization.ResourceStrings.GetString(36708)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(15, 59)
        Me.Label2.Name = Localization.ResourceStrings.GetString(3612)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = Localization.ResourceStrings.GetString(37672)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = Localization.ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = Localization.ResourceStrings.GetString(37686)
        '
        'MyPanel2
        '
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.MyPanel2.Location = New System.Drawing.Point(568, 0)
        Me.MyPanel2.Name = Localization.ResourceStrings.GetString(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(23, 276)
        Me.MyPanel2.TabIndex = 50
        '
        'MyPanel1
        '
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = Localization.ResourceStrings.GetString(24194)
        Me.MyPanel1.Size = New System.Drawing.Size(23, 276)
        Me.MyPanel1.TabIndex = 49
        '
        'PrinterSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(591, 276)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = Localization.ResourceStrings.GetString(37698)
        Me.Text = Localization.ResourceStrings.GetString(37698)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents MyTextBox5 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyComboBox1 As SelectionControls.SearchComboBox
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As InputControls.CustomTextBox
End Class
End Namespace
