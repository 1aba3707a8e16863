Namespace App.Calculator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalculatorForm
    Inherits App.Ui.TitleBarForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.Container

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PngButton1 = New App.Ui4.ImageButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.MyTextBox9 = New InputControls.CustomTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CrystalButton2 = New Handlers.StyledButton()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.MyTextBox8 = New InputControls.CustomTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MyTextBox7 = New InputControls.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MyTextBox6 = New InputControls.CustomTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MyTextBox5 = New InputControls.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MyTextBox4 = New InputControls.CustomTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextBox3 = New InputControls.CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New InputControls.CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.PngButton1.Location = New System.Drawing.Point(438, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 7
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 30)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(483, 2)
        Me.Splitter1.TabIndex = 46
        Me.Splitter1.TabStop = False
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.MyTextBox9)
        Me.MyPanel2.Controls.Add(Me.Label10)
        Me.MyPanel2.Controls.Add(Me.CrystalButton2)
        Me.MyPanel2.Controls.Add(Me.CrystalButton1)
        Me.MyPanel2.Controls.Add(Me.MyTextBox8)
        Me.MyPanel2.Controls.Add(Me.Label9)
        Me.MyPanel2.Controls.Add(Me.MyTextBox7)
        Me.MyPanel2.Controls.Add(Me.Label8)
        Me.MyPanel2.Controls.Add(Me.MyTextBox6)
        Me.MyPanel2.Controls.Add(Me.Label7)
        Me.MyPanel2.Controls.Add(Me.MyTextBox5)
        Me.MyPanel2.Controls.Add(Me.Label5)
        Me.MyPanel2.Controls.Add(Me.MyTextBox4)
        Me.MyPanel2.Controls.Add(Me.Label4)
        Me.MyPanel2.Controls.Add(Me.MyTextBox3)
        Me.MyPanel2.Controls.Add(Me.Label3)
        Me.MyPanel2.Controls.Add(Me.MyTextBox2)
        Me.MyPanel2.Controls.Add(Me.Label2)
        Me.MyPanel2.Controls.Add(Me.MyTextBox1)
        Me.MyPanel2.Controls.Add(Me.Label1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 32)
        Me.MyPanel2.Name = "MyPanel2"
        Me.MyPanel2.Size = New System.Drawing.Size(483, 283)
        Me.MyPanel2.TabIndex = 47
        '
        'MyTextBox9
        '
        Me.MyTextBox9.Location = New System.Drawing.Point(306, 65)
        Me.MyTextBox9.MaxLength = 100
        Me.MyTextBox9.Name = "MyTextBox9"
        Me.MyTextBox9.ReadOnly = True
        Me.MyTextBox9.HintText = ""
        Me.MyTextBox9.ShowContextMenu = True
        Me.MyTextBox9.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox9.TabIndex = 19
        Me.MyTextBox9.DataType = InputControls.CustomTextBox.TextDataType.金额
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(247, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "优    惠"
        '
        'CrystalButton2
        '
        Me.CrystalButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton2.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton2.ButtonText = "关闭"
        Me.CrystalButton2.CoverAlpha = 192
        Me.CrystalButton2.DownAlpha = 255
        Me.CrystalButton2.EnterAlpha = 255
        Me.CrystalButton2.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(249, 229)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton2.Name = "CrystalButton2"
        Me.CrystalButton2.Size = New System.Drawing.Size(92, 32)
        Me.CrystalButton2.TabIndex = 17
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = "确定"
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(143, 229)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = "CrystalButton1"
        Me.CrystalButton1.Size = New System.Drawing.Size(92, 32)
        Me.CrystalButton1.TabIndex = 16
        '
        'MyTextBox8
        '
        Me.MyTextBox8.Location = New System.Drawing.Point(92, 194)
        Me.MyTextBox8.MaxLength = 100
        Me.MyTextBox8.Name = "MyTextBox8"
        Me.MyTextBox8.HintText = ""
        Me.MyTextBox8.ShowContextMenu = True
        Me.MyTextBox8.Size = New System.Drawing.Size(357, 21)
        Me.MyTextBox8.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(33, 198)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "应收高度"
        '
        'MyTextBox7
        '
        Me.MyTextBox7.Location = New System.Drawing.Point(306, 150)
        Me.MyTextBox7.MaxLength = 100
        Me.MyTextBox7.Name = "MyTextBox7"
        Me.MyTextBox7.HintText = ""
        Me.MyTextBox7.ShowContextMenu = True
        Me.MyTextBox7.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox7.TabIndex = 13
        Me.MyTextBox7.DataType = InputControls.CustomTextBox.TextDataType.金额
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(247, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "实际收款"
        '
        'MyTextBox6
        '
        Me.MyTextBox6.Location = New System.Drawing.Point(92, 150)
        Me.MyTextBox6.MaxLength = 100
        Me.MyTextBox6.Name = "MyTextBox6"
        Me.MyTextBox6.HintText = ""
        Me.MyTextBox6.ShowContextMenu = True
        Me.MyTextBox6.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox6.TabIndex = 11
        Me.MyTextBox6.DataType = InputControls.CustomTextBox.TextDataType.金额
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "单    价"
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Location = New System.Drawing.Point(306, 106)
        Me.MyTextBox5.MaxLength = 100
        Me.MyTextBox5.Name = "MyTextBox5"
        Me.MyTextBox5.HintText = ""
        Me.MyTextBox5.ShowContextMenu = True
        Me.MyTextBox5.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox5.TabIndex = 9
        Me.MyTextBox5.DataType = InputControls.CustomTextBox.TextDataType.金额
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(247, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "应收金额"
        '
        'MyTextBox4
        '
        Me.MyTextBox4.Location = New System.Drawing.Point(92, 106)
        Me.MyTextBox4.MaxLength = 100
        Me.MyTextBox4.Name = "MyTextBox4"
        Me.MyTextBox4.HintText = ""
        Me.MyTextBox4.ShowContextMenu = True
        Me.MyTextBox4.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox4.TabIndex = 7
        Me.MyTextBox4.DataType = InputControls.CustomTextBox.TextDataType.数量
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "可进仓库"
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Location = New System.Drawing.Point(92, 65)
        Me.MyTextBox3.MaxLength = 100
        Me.MyTextBox3.Name = "MyTextBox3"
        Me.MyTextBox3.ReadOnly = True
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "数    量"
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Location = New System.Drawing.Point(306, 25)
        Me.MyTextBox2.MaxLength = 100
        Me.MyTextBox2.Name = "MyTextBox2"
        Me.MyTextBox2.ReadOnly = True
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(247, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "可退仓库"
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(92, 25)
        Me.MyTextBox1.MaxLength = 200
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(143, 21)
        Me.MyTextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "金    额"
        '
        'CalculatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(483, 315)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Name = "付款"
        Me.Movable = False
        Me.Text = "付款"
        Me.Controls.SetChildIndex(Me.Splitter1, 0)
        Me.Controls.SetChildIndex(Me.MyPanel2, 0)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox8 As InputControls.CustomTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox7 As InputControls.CustomTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox6 As InputControls.CustomTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As InputControls.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CrystalButton2 As Handlers.StyledButton
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents MyTextBox9 As InputControls.CustomTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As App.Ui4.ImageButton
End Class
End Namespace
