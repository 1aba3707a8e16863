Namespace PasswordDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordForm
    Inherits App.Ui.TitleBarForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            If e AndAlso components IsNot Nothing Then
                CType(components, System.IDisposable).Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Friend WithEvents validator1 As Itboy.Components.Validator
    Friend WithEvents ImagedComboBox1 As InputControls.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.validator1 = New Itboy.Components.Validator(Me.components)
        Me.ImagedComboBox1 = New InputControls.CustomTextBox
        Me.MyTextBox1 = New InputControls.CustomTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.CrystalButton1 = New Handlers.StyledButton
        Me.SuspendLayout()
        '
        'ImagedComboBox1
        '
        Me.ImagedComboBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ImagedComboBox1.Location = New System.Drawing.Point(126, 58)
        Me.ImagedComboBox1.MaxLength = 11
        Me.ImagedComboBox1.Name = "ImagedComboBox1"
        Me.validator1.SetRegularExpression(Me.ImagedComboBox1, "")
        Me.validator1.SetRegularExpressionMessage(Me.ImagedComboBox1, "")
        Me.validator1.SetRequiredMessage(Me.ImagedComboBox1, "")
        Me.ImagedComboBox1.HintText = ""
        Me.ImagedComboBox1.ShowContextMenu = True
        Me.ImagedComboBox1.Size = New System.Drawing.Size(194, 29)
        Me.ImagedComboBox1.TabIndex = 87
        Me.validator1.SetType(Me.ImagedComboBox1, Itboy.Components.ValidationType.Required Or Itboy.Components.ValidationType.RegularExpression)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.Location = New System.Drawing.Point(126, 105)
        Me.MyTextBox1.MaxLength = 15
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.validator1.SetRegularExpression(Me.MyTextBox1, "")
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox1, "")
        Me.validator1.SetRequiredMessage(Me.MyTextBox1, "")
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(194, 29)
        Me.MyTextBox1.TabIndex = 88
        Me.validator1.SetType(Me.MyTextBox1, Itboy.Components.ValidationType.Required Or Itboy.Components.ValidationType.RegularExpression)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(71, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 22)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "密码"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(39, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 22)
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "用户账号"
        '
        'CrystalButton1
        '
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.CrystalButton1.ButtonText = ""
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.CrystalButton1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(126, 166)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = "CrystalButton1"
        Me.CrystalButton1.Size = New System.Drawing.Size(194, 40)
        Me.CrystalButton1.TabIndex = 91
        '
        'LoginFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 234)
        Me.Controls.Add(Me.CrystalButton1)
        Me.Controls.Add(Me.ImagedComboBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Name = "LoginFrame"
        Me.ShowIcon = False
        Me.Movable = False
        Me.Text = "LoginFrame"
        Me.Controls.SetChildIndex(Me.MyTextBox1, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.ImagedComboBox1, 0)
        Me.Controls.SetChildIndex(Me.CrystalButton1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
