Imports App.Ui
Imports App.Ui4
Imports FormControls
Imports Handlers
Imports InputControls
Imports Localization

Namespace App.Dialogs4
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDialog
    Inherits TitleBarForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            If e Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CrystalButton1 = New StyledButton()
        Me.MyTextBox3 = New CustomTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox2 = New CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.MyPanel2 = New HoverTrackingPanel()
        Me.PngButton1 = New ImageButton()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = ResourceStrings.GetString(80504)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(147, 232)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = ResourceStrings.GetString(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(208, 51)
        Me.CrystalButton1.TabIndex = 3
        '
        'MyTextBox3
        '
        Me.MyTextBox3.BackColor = System.Drawing.Color.White
        Me.MyTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MyTextBox3.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox3.Location = New System.Drawing.Point(147, 158)
        Me.MyTextBox3.MaxLength = 100
        Me.MyTextBox3.Name = ResourceStrings.GetString(20164)
        Me.MyTextBox3.ReadOnly = True
        Me.MyTextBox3.HintText = ""
        Me.MyTextBox3.ShowContextMenu = True
        Me.MyTextBox3.Size = New System.Drawing.Size(208, 41)
        Me.MyTextBox3.TabIndex = 2
        Me.MyTextBox3.Text = ResourceStrings.GetString(80514)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 164)
        Me.Label3.Name = ResourceStrings.GetString(3414)
        Me.Label3.Size = New System.Drawing.Size(105, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = ResourceStrings.GetString(80524)
        '
        'MyTextBox2
        '
        Me.MyTextBox2.BackColor = System.Drawing.Color.White
        Me.MyTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MyTextBox2.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox2.Location = New System.Drawing.Point(147, 94)
        Me.MyTextBox2.MaxLength = 100
        Me.MyTextBox2.Name = ResourceStrings.GetString(13110)
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(208, 41)
        Me.MyTextBox2.TabIndex = 1
        Me.MyTextBox2.Text = ResourceStrings.GetString(80514)
        Me.MyTextBox2.DataType = CustomTextBox.TextDataType.Decimal
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(38, 100)
        Me.Label2.Name = ResourceStrings.GetString(3612)
        Me.Label2.Size = New System.Drawing.Size(105, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = ResourceStrings.GetString(80536)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.BackColor = System.Drawing.Color.White
        Me.MyTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MyTextBox1.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.Location = New System.Drawing.Point(147, 34)
        Me.MyTextBox1.MaxLength = 200
        Me.MyTextBox1.Name = ResourceStrings.GetString(12916)
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(208, 41)
        Me.MyTextBox1.TabIndex = 1
        Me.MyTextBox1.Text = ResourceStrings.GetString(80514)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 40)
        Me.Label1.Name = ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(103, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ResourceStrings.GetString(80548)
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 30)
        Me.Splitter1.Name = ResourceStrings.GetString(24158)
        Me.Splitter1.Size = New System.Drawing.Size(406, 2)
        Me.Splitter1.TabIndex = 50
        Me.Splitter1.TabStop = False
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.CrystalButton1)
        Me.MyPanel2.Controls.Add(Me.MyTextBox3)
        Me.MyPanel2.Controls.Add(Me.Label3)
        Me.MyPanel2.Controls.Add(Me.MyTextBox2)
        Me.MyPanel2.Controls.Add(Me.Label2)
        Me.MyPanel2.Controls.Add(Me.MyTextBox1)
        Me.MyPanel2.Controls.Add(Me.Label1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 30)
        Me.MyPanel2.Name = ResourceStrings.GetString(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(406, 317)
        Me.MyPanel2.TabIndex = 51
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
        Me.PngButton1.Location = New System.Drawing.Point(361, 0)
        Me.PngButton1.Name = ResourceStrings.GetString(12266)
        Me.PngButton1.Size = New System.Drawing.Size(45, 30)
        Me.PngButton1.TabIndex = 7
        '
        'InputDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(406, 347)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.MyPanel2)
        Me.Name = ResourceStrings.GetString(80558)
        Me.Movable = False
        Me.Text = ResourceStrings.GetString(80558)
        Me.Controls.SetChildIndex(Me.MyPanel2, 0)
        Me.Controls.SetChildIndex(Me.Splitter1, 0)
        Me.MyPanel2.ResumeLayout(False)
        Me.MyPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CrystalButton1 As StyledButton
    Friend WithEvents MyTextBox3 As CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel2 As HoverTrackingPanel
    Friend WithEvents PngButton1 As ImageButton
End Class
End Namespace
