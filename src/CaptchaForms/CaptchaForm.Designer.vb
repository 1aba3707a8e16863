Namespace CaptchaForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptchaForm
    Inherits App.Ui.TitleBarForm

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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.validator1 = New Itboy.Components.Validator(Me.components)
        Me.MyTextBox4 = New InputControls.CustomTextBox()
        Me.MyTextBox3 = New InputControls.CustomTextBox()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CommandLink1 = New fq.CommandLinkButton()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MyTextBox5 = New InputControls.CustomTextBox()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MyTextBox4
        '
        Me.validator1.SetComparedControl(Me.MyTextBox4, Me.MyTextBox3)
        Me.validator1.SetCompareMessage(Me.MyTextBox4, ho.ResourceStrings.agff(20234))
        Me.validator1.SetCompareOperator(Me.MyTextBox4, Itboy.Components.ValidationCompareOperator.Equal)
        Me.MyTextBox4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox4.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox4.Location = New System.Drawing.Point(121, 181)
        Me.MyTextBox4.MaxLength = 15
        Me.MyTextBox4.Name = "MyTextBox4"
        Me.MyTextBox4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.validator1.SetRequiredMessage(Me.MyTextBox4, ho.ResourceStrings.agff(20278))
        Me.MyTextBox4.HintText = ""
        Me.MyTextBox4.ShowContextMenu = True
        Me.MyTextBox4.Size = New System.Drawing.Size(243, 33)
        Me.MyTextBox4.TabIndex = 2
        Me.validator1.SetType(Me.MyTextBox4, Itboy.Components.ValidationType.Compare)
        '
        'MyTextBox3
        '
        Me.MyTextBox3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox3.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox3.Location = New System.Drawing.Point(121, 121)
        Me.MyTextBox3.MaxLength = 15
        Me.MyTextBox3.Name = "MyTextBox3"
        Me.MyTextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.validator1.SetRegularExpression(Me.MyTextBox3, ho.ResourceStrings.agff(20054))
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox3, ho.ResourceStrings.agff(20188))
        Me.validator1.SetRequiredMessage(Me.MyTextBox3, ho.ResourceStrings.agff(13050))
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(243, 33)
        Me.MyTextBox3.TabIndex = 1
        Me.validator1.SetType(Me.MyTextBox3, Itboy.Components.ValidationType.RegularExpression)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox1.Location = New System.Drawing.Point(121, 62)
        Me.MyTextBox1.MaxLength = 15
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.validator1.SetRegularExpression(Me.MyTextBox1, ho.ResourceStrings.agff(20054))
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox1, ho.ResourceStrings.agff(20188))
        Me.validator1.SetRequiredMessage(Me.MyTextBox1, ho.ResourceStrings.agff(13050))
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(243, 33)
        Me.MyTextBox1.TabIndex = 0
        Me.validator1.SetType(Me.MyTextBox1, Itboy.Components.ValidationType.RegularExpression)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(121, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(233, 12)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = ho.ResourceStrings.agff(20188)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 185)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 25)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "确认密码"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 25)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "新密码"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 25)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "旧密码"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(121, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(233, 12)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = ho.ResourceStrings.agff(20188)
        '
        'CommandLink1
        '
        Me.CommandLink1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CommandLink1.IconEnabled = True
        Me.CommandLink1.CommandText = ""
        Me.CommandLink1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink1.NoteText = "提交"
        Me.CommandLink1.IconImage = Nothing
        Me.CommandLink1.Location = New System.Drawing.Point(121, 278)
        Me.CommandLink1.Name = "CommandLink1"
        Me.CommandLink1.Size = New System.Drawing.Size(243, 39)
        Me.CommandLink1.TabIndex = 4
        '
        'pictureBox2
        '
        Me.pictureBox2.BackColor = System.Drawing.Color.White
        Me.pictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictureBox2.Location = New System.Drawing.Point(303, 231)
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.Size = New System.Drawing.Size(55, 25)
        Me.pictureBox2.TabIndex = 113
        Me.pictureBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(60, 60, 60)
        Me.Label6.Location = New System.Drawing.Point(121, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 22)
        Me.Label6.TabIndex = 112
        Me.Label6.Text = "验证码"
        '
        'MyTextBox5
        '
        Me.MyTextBox5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox5.Location = New System.Drawing.Point(185, 229)
        Me.MyTextBox5.MaxLength = 4
        Me.MyTextBox5.Name = "MyTextBox5"
        Me.MyTextBox5.HintText = ""
        Me.MyTextBox5.ShowContextMenu = True
        Me.MyTextBox5.Size = New System.Drawing.Size(111, 29)
        Me.MyTextBox5.TabIndex = 3
        '
        'CaptchaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 342)
        Me.Controls.Add(Me.pictureBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MyTextBox5)
        Me.Controls.Add(Me.CommandLink1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MyTextBox4)
        Me.Controls.Add(Me.MyTextBox3)
        Me.Name = "重置密码"
        Me.ShowIcon = False
        Me.Movable = False
        Me.Text = "重置密码"
        Me.Controls.SetChildIndex(Me.MyTextBox3, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox4, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox1, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.CommandLink1, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.pictureBox2, 0)
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents validator1 As Itboy.Components.Validator
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CommandLink1 As fq.CommandLinkButton
    Private WithEvents pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As InputControls.CustomTextBox
End Class
End Namespace
