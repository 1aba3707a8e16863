Namespace App.Forms2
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New Global.InputControls.CustomTextBox()
        Me.CrystalButton2 = New Global.Handlers.StyledButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 41)
        Me.Label1.Name = Global.Localization.ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = Global.Localization.ResourceStrings.GetString(27592)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Location = New System.Drawing.Point(93, 37)
        Me.MyTextBox1.MaxLength = 20
        Me.MyTextBox1.Name = Global.Localization.ResourceStrings.GetString(12916)
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.Size = New System.Drawing.Size(201, 21)
        Me.MyTextBox1.TabIndex = 1
        Me.MyTextBox1.DataType = Global.InputControls.CustomTextBox.TextDataType.filename
        '
        'CrystalButton2
        '
        Me.CrystalButton2.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton2.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton2.ButtonText = Global.Localization.ResourceStrings.GetString(37726)
        Me.CrystalButton2.CoverAlpha = 192
        Me.CrystalButton2.DownAlpha = 255
        Me.CrystalButton2.EnterAlpha = 255
        Me.CrystalButton2.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton2.Font = New System.Drawing.Font(Global.Localization.ResourceStrings.GetString(12432), 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton2.Location = New System.Drawing.Point(304, 37)
        Me.CrystalButton2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CrystalButton2.Name = Global.Localization.ResourceStrings.GetString(37734)
        Me.CrystalButton2.Size = New System.Drawing.Size(43, 21)
        Me.CrystalButton2.TabIndex = 31
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(93, 88)
        Me.CheckBox1.Name = Global.Localization.ResourceStrings.GetString(27150)
        Me.CheckBox1.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = Global.Localization.ResourceStrings.GetString(37766)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(592, 344)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CrystalButton2)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = Global.Localization.ResourceStrings.GetString(37786)
        Me.Text = Global.Localization.ResourceStrings.GetString(37786)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As Global.InputControls.CustomTextBox
    Friend WithEvents CrystalButton2 As Global.Handlers.StyledButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
End Namespace
