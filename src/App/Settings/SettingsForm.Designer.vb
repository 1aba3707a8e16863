Namespace App.Settings
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
    Inherits App.Ui.TitleBarForm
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
        Me.PngButton1 = New App.Ui4.ImageButton()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.MyTextBox2 = New InputControls.CustomTextBox()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.CrystalButton2 = New Handlers.StyledButton()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PngButton1
        '
        Me.PngButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.DownImage = Nothing
        Me.PngButton1.Caption = ""
        Me.PngButton1.EnterImage = Nothing
        Me.PngButton1.Opacity = 255
        Me.PngButton1.TintColor = System.Drawing.Color.White
        Me.PngButton1.LeaveImage = Nothing
        Me.PngButton1.Location = New System.Drawing.Point(312, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 7
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.MyTextBox2)
        Me.MyPanel2.Controls.Add(Me.MyTextBox1)
        Me.MyPanel2.Controls.Add(Me.Label2)
        Me.MyPanel2.Controls.Add(Me.Label1)
        Me.MyPanel2.Controls.Add(Me.RadioButton2)
        Me.MyPanel2.Controls.Add(Me.RadioButton1)
        Me.MyPanel2.Controls.Add(Me.CrystalButton2)
        Me.MyPanel2.Controls.Add(Me.CrystalButton1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 30)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(357, 264)
        Me.MyPanel2.TabIndex = 56
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox2.Location = New System.Drawing.Point(135, 137)
        Me.MyTextBox2.MaxLength = 50
        Me.MyTextBox2.Name = "MyTextBox2"
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(173, 35)
        Me.MyTextBox2.TabIndex = 10
        Me.MyTextBox2.DataType = InputControls.CustomTextBox.TextDataType.Number
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.Location = New System.Drawing.Point(135, 81)
        Me.MyTextBox1.MaxLength = 50
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(173, 35)
        Me.MyTextBox1.TabIndex = 9
        Me.MyTextBox1.DataType = InputControls.CustomTextBox.TextDataType.Number
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(183, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "应收数量："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "应收数量："
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(39, 146)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "含运费"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(39, 90)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "All Over 总价折扣金额"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CrystalButton2
        '
        Me.CrystalButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton2.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton2.ButtonText = "取消"
        Me.CrystalButton2.CoverAlpha = 192
        Me.CrystalButton2.DownAlpha = 255
        Me.CrystalButton2.EnterAlpha = 255
        Me.CrystalButton2.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton2.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(200, 192)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton2.Name = "CrystalButton2"
        Me.CrystalButton2.Size = New System.Drawing.Size(108, 42)
        Me.CrystalButton2.TabIndex = 4
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = "添加"
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font("微软雅黑", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(68, 192)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = "CrystalButton1"
        Me.CrystalButton1.Size = New System.Drawing.Size(108, 42)
        Me.CrystalButton1.TabIndex = 3
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(357, 294)
        Me.Controls.Add(Me.MyPanel2)
        Me.Name = "SettingsForm"
        Me.Movable = False
        Me.Text = "SettingsForm"
        Me.Controls.SetChildIndex(Me.MyPanel2, 0)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents CrystalButton2 As Handlers.StyledButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents PngButton1 As App.Ui4.ImageButton
End Class
End Namespace
