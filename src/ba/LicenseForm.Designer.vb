Imports Localization

Namespace ba
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
    Inherits App.Ui.TitleBarForm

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextBox1 = New InputControls.CustomTextBox()
        Me.MyTextBox2 = New InputControls.CustomTextBox()
        Me.CommandLink1 = New fq.CommandLinkButton()
        Me.CommandLink2 = New fq.CommandLinkButton()
        Me.validator1 = New Itboy.Components.Validator(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LoadingCircle1 = New eu.LoadingCircle()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 56)
        Me.Label1.Name = ResourceStrings.agff(3482)
        Me.Label1.Size = New System.Drawing.Size(81, 21)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = ResourceStrings.agff(19596)
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {ResourceStrings.agff(19610)})
        Me.ComboBox1.Location = New System.Drawing.Point(121, 53)
        Me.ComboBox1.Name = ResourceStrings.agff(19622)
        Me.ComboBox1.Size = New System.Drawing.Size(121, 29)
        Me.ComboBox1.TabIndex = 88
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Enabled = False
        Me.ComboBox2.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {ResourceStrings.agff(19644)})
        Me.ComboBox2.Location = New System.Drawing.Point(121, 111)
        Me.ComboBox2.Name = ResourceStrings.agff(19654)
        Me.ComboBox2.Size = New System.Drawing.Size(121, 29)
        Me.ComboBox2.TabIndex = 90
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(57, 114)
        Me.Label2.Name = ResourceStrings.agff(3612)
        Me.Label2.Size = New System.Drawing.Size(58, 21)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = ResourceStrings.agff(15654)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 176)
        Me.Label3.Name = ResourceStrings.agff(3414)
        Me.Label3.Size = New System.Drawing.Size(90, 21)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = ResourceStrings.agff(19676)
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.Location = New System.Drawing.Point(248, 109)
        Me.MyTextBox1.MaxLength = 11
        Me.MyTextBox1.Name = ResourceStrings.agff(12916)
        Me.validator1.SetRegularExpression(Me.MyTextBox1, ResourceStrings.agff(19690))
        Me.validator1.SetRegularExpressionMessage(Me.MyTextBox1, ResourceStrings.agff(19738))
        Me.validator1.SetRequiredMessage(Me.MyTextBox1, ResourceStrings.agff(19772))
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(222, 33)
        Me.MyTextBox1.TabIndex = 92
        Me.MyTextBox1.DataType = InputControls.CustomTextBox.TextDataType.Number
        Me.validator1.SetType(Me.MyTextBox1, CType(3, Itboy.Components.ValidationType))
        '
        'MyTextBox2
        '
        Me.MyTextBox2.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox2.Location = New System.Drawing.Point(121, 173)
        Me.MyTextBox2.MaxLength = 6
        Me.MyTextBox2.Name = ResourceStrings.agff(13110)
        Me.MyTextBox2.HintText = ""
        Me.MyTextBox2.ShowContextMenu = True
        Me.MyTextBox2.Size = New System.Drawing.Size(121, 29)
        Me.MyTextBox2.TabIndex = 93
        Me.MyTextBox2.DataType = InputControls.CustomTextBox.TextDataType.Number
        '
        'CommandLink1
        '
        Me.CommandLink1.IconEnabled = True
        Me.CommandLink1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink1.CommandText = ""
        Me.CommandLink1.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink1.NoteText = ResourceStrings.agff(19794)
        Me.CommandLink1.IconImage = AppResources.ImageResources.GetImage061()
        Me.CommandLink1.Location = New System.Drawing.Point(248, 173)
        Me.CommandLink1.Name = ResourceStrings.agff(12448)
        Me.CommandLink1.Size = New System.Drawing.Size(160, 29)
        Me.CommandLink1.TabIndex = 94
        '
        'CommandLink2
        '
        Me.CommandLink2.IconEnabled = True
        Me.CommandLink2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommandLink2.CommandText = ""
        Me.CommandLink2.Font = New System.Drawing.Font(ResourceStrings.agff(3402), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandLink2.NoteText = ResourceStrings.agff(19808)
        Me.CommandLink2.IconImage = AppResources.ImageResources.GetImage044()
        Me.CommandLink2.Location = New System.Drawing.Point(121, 243)
        Me.CommandLink2.Name = ResourceStrings.agff(12484)
        Me.CommandLink2.Size = New System.Drawing.Size(121, 39)
        Me.CommandLink2.TabIndex = 95
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'LoadingCircle1
        '
        Me.LoadingCircle1.Active = False
        Me.LoadingCircle1.BackColor = System.Drawing.Color.Transparent
        Me.LoadingCircle1.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircle1.InnerCircleRadius = 5
        Me.LoadingCircle1.Location = New System.Drawing.Point(414, 173)
        Me.LoadingCircle1.Name = ResourceStrings.agff(19818)
        Me.LoadingCircle1.NumberSpoke = 12
        Me.LoadingCircle1.OuterCircleRadius = 11
        Me.LoadingCircle1.RotationSpeed = 100
        Me.LoadingCircle1.Size = New System.Drawing.Size(56, 29)
        Me.LoadingCircle1.SpokeThickness = 2
        Me.LoadingCircle1.StylePreset = eu.LoadingCircle.CircleStyle.Default
        Me.LoadingCircle1.TabIndex = 96
        Me.LoadingCircle1.Text = ResourceStrings.agff(19818)
        Me.LoadingCircle1.Visible = False
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 303)
        Me.Controls.Add(Me.LoadingCircle1)
        Me.Controls.Add(Me.CommandLink2)
        Me.Controls.Add(Me.CommandLink1)
        Me.Controls.Add(Me.MyTextBox2)
        Me.Controls.Add(Me.MyTextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = ResourceStrings.agff(19850)
        Me.ShowIcon = False
        Me.Movable = False
        Me.Text = ResourceStrings.agff(19850)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.ComboBox1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.ComboBox2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox1, 0)
        Me.Controls.SetChildIndex(Me.MyTextBox2, 0)
        Me.Controls.SetChildIndex(Me.CommandLink1, 0)
        Me.Controls.SetChildIndex(Me.CommandLink2, 0)
        Me.Controls.SetChildIndex(Me.LoadingCircle1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents CommandLink1 As fq.CommandLinkButton
    Friend WithEvents CommandLink2 As fq.CommandLinkButton
    Private WithEvents validator1 As Itboy.Components.Validator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LoadingCircle1 As eu.LoadingCircle
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
End Namespace
