Imports App.Ui4
Imports AppResources
Imports FormControls
Imports InputControls
Imports Localization

Namespace App.Updater
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class UpdateForm
    Inherits System.Windows.Forms.Form

    '窗体重写 Dispose，以清理组件列表。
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
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel3 = New HoverTrackingPanel()
        Me.MyTextBox1 = New CustomTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MyPanel4 = New HoverTrackingPanel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PngButton1 = New ImageButton()
        Me.MyPanel2 = New HoverTrackingPanel()
        Me.CommandLink1 = New fq.CommandLinkButton()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel3
        '
        Me.MyPanel3.BackColor = System.Drawing.Color.FromArgb(250, 250, 250)
        Me.MyPanel3.Controls.Add(Me.MyTextBox1)
        Me.MyPanel3.Controls.Add(Me.Label2)
        Me.MyPanel3.Controls.Add(Me.MyPanel4)
        Me.MyPanel3.Controls.Add(Me.ProgressBar1)
        Me.MyPanel3.Controls.Add(Me.Label1)
        Me.MyPanel3.Controls.Add(Me.PngButton1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel3.Name = ResourceStrings.GetString(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(429, 191)
        Me.MyPanel3.TabIndex = 6
        '
        'MyTextBox1
        '
        Me.MyTextBox1.BackColor = System.Drawing.Color.White
        Me.MyTextBox1.Location = New System.Drawing.Point(131, 38)
        Me.MyTextBox1.Multiline = True
        Me.MyTextBox1.Name = ResourceStrings.GetString(12916)
        Me.MyTextBox1.ReadOnly = True
        Me.MyTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MyTextBox1.ShortcutsEnabled = False
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.Size = New System.Drawing.Size(286, 86)
        Me.MyTextBox1.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(129, 17)
        Me.Label2.Name = ResourceStrings.GetString(3612)
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = ResourceStrings.GetString(52706)
        '
        'MyPanel4
        '
        Me.MyPanel4.BackgroundImage = ImageResources.GetImage122()
        Me.MyPanel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MyPanel4.Location = New System.Drawing.Point(17, 23)
        Me.MyPanel4.Name = ResourceStrings.GetString(27324)
        Me.MyPanel4.Size = New System.Drawing.Size(93, 94)
        Me.MyPanel4.TabIndex = 16
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 153)
        Me.ProgressBar1.Minimum = 1
        Me.ProgressBar1.Name = ResourceStrings.GetString(52718)
        Me.ProgressBar1.Size = New System.Drawing.Size(405, 17)
        Me.ProgressBar1.TabIndex = 15
        Me.ProgressBar1.Value = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Label1.Location = New System.Drawing.Point(12, 132)
        Me.Label1.Name = ResourceStrings.GetString(3482)
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = ResourceStrings.GetString(52746)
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
        Me.PngButton1.Location = New System.Drawing.Point(386, 0)
        Me.PngButton1.Name = ResourceStrings.GetString(12266)
        Me.PngButton1.Size = New System.Drawing.Size(43, 23)
        Me.PngButton1.TabIndex = 3
        '
        'MyPanel2
        '
        Me.MyPanel2.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.MyPanel2.Controls.Add(Me.CommandLink1)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel2.Location = New System.Drawing.Point(0, 191)
        Me.MyPanel2.Name = ResourceStrings.GetString(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(429, 39)
        Me.MyPanel2.TabIndex = 1
        '
        'CommandLink1
        '
        Me.CommandLink1.IconEnabled = True
        Me.CommandLink1.CommandText = ""
        Me.CommandLink1.Enabled = False
        Me.CommandLink1.Font = New System.Drawing.Font(ResourceStrings.GetString(12432), 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CommandLink1.NoteText = ResourceStrings.GetString(52766)
        Me.CommandLink1.IconImage = CType(ImageResources.GetImage044(), System.Drawing.Bitmap)
        Me.CommandLink1.IconSize = New System.Drawing.Size(16, 16)
        Me.CommandLink1.Location = New System.Drawing.Point(336, 6)
        Me.CommandLink1.Name = ResourceStrings.GetString(12448)
        Me.CommandLink1.Size = New System.Drawing.Size(81, 29)
        Me.CommandLink1.TabIndex = 83
        '
        'UpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.ClientSize = New System.Drawing.Size(429, 230)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.GetString(6250)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceStrings.GetString(6250)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel3.PerformLayout()
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyPanel2 As HoverTrackingPanel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyPanel3 As HoverTrackingPanel
    Friend WithEvents MyTextBox1 As CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyPanel4 As HoverTrackingPanel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PngButton1 As ImageButton
    Friend WithEvents CommandLink1 As fq.CommandLinkButton
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
End Class
End Namespace
