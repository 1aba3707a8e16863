Namespace ExportTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportForm
    Inherits System.Windows.Forms.Form

    Private components As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                DirectCast(components, IDisposable).Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MyPanel3 = New FormControls.HoverTrackingPanel()
        Me.MyPanel5 = New FormControls.HoverTrackingPanel()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.MyPanel4 = New FormControls.HoverTrackingPanel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.MyPanel1 = New FormControls.HoverTrackingPanel()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel5.SuspendLayout()
        Me.MyPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.MyPanel5)
        Me.MyPanel3.Controls.Add(Me.MyPanel4)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel3.Location = New System.Drawing.Point(73, 0)
        Me.MyPanel3.Name = Localization.ResourceStrings.agff(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(428, 312)
        Me.MyPanel3.TabIndex = 51
        '
        'MyPanel5
        '
        Me.MyPanel5.Controls.Add(Me.CrystalButton1)
        Me.MyPanel5.Controls.Add(Me.Splitter1)
        Me.MyPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel5.Location = New System.Drawing.Point(0, 133)
        Me.MyPanel5.Name = Localization.ResourceStrings.agff(49250)
        Me.MyPanel5.Size = New System.Drawing.Size(428, 179)
        Me.MyPanel5.TabIndex = 52
        '
        'CrystalButton1
        '
        Me.CrystalButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = Localization.ResourceStrings.agff(52328)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(Localization.ResourceStrings.agff(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(288, 121)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = Localization.ResourceStrings.agff(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(138, 40)
        Me.CrystalButton1.TabIndex = 5
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(242, 242, 242)
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = Localization.ResourceStrings.agff(24158)
        Me.Splitter1.Size = New System.Drawing.Size(428, 3)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'MyPanel4
        '
        Me.MyPanel4.Controls.Add(Me.CheckBox2)
        Me.MyPanel4.Controls.Add(Me.Label1)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel4.Name = Localization.ResourceStrings.agff(27324)
        Me.MyPanel4.Size = New System.Drawing.Size(428, 133)
        Me.MyPanel4.TabIndex = 51
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(3, 47)
        Me.CheckBox2.Name = Localization.ResourceStrings.agff(26908)
        Me.CheckBox2.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox2.TabIndex = 46
        Me.CheckBox2.Text = Localization.ResourceStrings.agff(52340)
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Location = New System.Drawing.Point(0, 81)
        Me.Label1.Name = Localization.ResourceStrings.agff(3482)
        Me.Label1.Size = New System.Drawing.Size(428, 52)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = Localization.ResourceStrings.agff(52366)
        '
        'MyPanel2
        '
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.MyPanel2.Location = New System.Drawing.Point(501, 0)
        Me.MyPanel2.Name = Localization.ResourceStrings.agff(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(73, 312)
        Me.MyPanel2.TabIndex = 50
        '
        'MyPanel1
        '
        Me.MyPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.MyPanel1.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel1.Name = Localization.ResourceStrings.agff(24194)
        Me.MyPanel1.Size = New System.Drawing.Size(73, 312)
        Me.MyPanel1.TabIndex = 49
        '
        'ExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(574, 312)
        Me.Controls.Add(Me.MyPanel3)
        Me.Controls.Add(Me.MyPanel2)
        Me.Controls.Add(Me.MyPanel1)
        Me.Name = Localization.ResourceStrings.agff(52512)
        Me.Text = Localization.ResourceStrings.agff(52512)
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel5.ResumeLayout(False)
        Me.MyPanel4.ResumeLayout(False)
        Me.MyPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel5 As FormControls.HoverTrackingPanel
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel4 As FormControls.HoverTrackingPanel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
End Class
End Namespace
