Namespace BarcodePrinting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarcodePrintForm
    Inherits App.Ui.TitleBarForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyPanel4 As FormControls.HoverTrackingPanel
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel7 As FormControls.HoverTrackingPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CrystalButton1 As Handlers.StyledButton
    Friend WithEvents Print_BarCode As System.Drawing.Printing.PrintDocument

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel4 = New FormControls.HoverTrackingPanel()
        Me.Panel7 = New FormControls.HoverTrackingPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.MyPanel3 = New FormControls.HoverTrackingPanel()
        Me.CrystalButton1 = New Handlers.StyledButton()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.MyPanel2 = New FormControls.HoverTrackingPanel()
        Me.Print_BarCode = New System.Drawing.Printing.PrintDocument()
        Me.MyPanel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyPanel3.SuspendLayout()
        Me.MyPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanel4
        '
        Me.MyPanel4.Controls.Add(Me.Panel7)
        Me.MyPanel4.Controls.Add(Me.Panel3)
        Me.MyPanel4.Controls.Add(Me.Panel2)
        Me.MyPanel4.Controls.Add(Me.Splitter1)
        Me.MyPanel4.Controls.Add(Me.MyPanel3)
        Me.MyPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel4.Location = New System.Drawing.Point(0, 0)
        Me.MyPanel4.Name = Localization.ResourceStrings.agff(27324)
        Me.MyPanel4.Size = New System.Drawing.Size(467, 401)
        Me.MyPanel4.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.Controls.Add(Me.PictureBox1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(44, 0)
        Me.Panel7.Name = Localization.ResourceStrings.agff(37398)
        Me.Panel7.Size = New System.Drawing.Size(379, 343)
        Me.Panel7.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(52, 27)
        Me.PictureBox1.Name = Localization.ResourceStrings.agff(37414)
        Me.PictureBox1.Size = New System.Drawing.Size(275, 290)
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(423, 0)
        Me.Panel3.Name = Localization.ResourceStrings.agff(37440)
        Me.Panel3.Size = New System.Drawing.Size(44, 343)
        Me.Panel3.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = Localization.ResourceStrings.agff(12416)
        Me.Panel2.Size = New System.Drawing.Size(44, 343)
        Me.Panel2.TabIndex = 2
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(0, 343)
        Me.Splitter1.Name = Localization.ResourceStrings.agff(24158)
        Me.Splitter1.Size = New System.Drawing.Size(467, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'MyPanel3
        '
        Me.MyPanel3.Controls.Add(Me.CrystalButton1)
        Me.MyPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MyPanel3.Location = New System.Drawing.Point(0, 346)
        Me.MyPanel3.Name = Localization.ResourceStrings.agff(27450)
        Me.MyPanel3.Size = New System.Drawing.Size(467, 55)
        Me.MyPanel3.TabIndex = 0
        '
        'CrystalButton1
        '
        Me.CrystalButton1.BackColor = System.Drawing.Color.Transparent
        Me.CrystalButton1.BaseColor = System.Drawing.Color.MediumAquamarine
        Me.CrystalButton1.ButtonText = Localization.ResourceStrings.agff(37456)
        Me.CrystalButton1.CoverAlpha = 192
        Me.CrystalButton1.DownAlpha = 255
        Me.CrystalButton1.EnterAlpha = 255
        Me.CrystalButton1.FocusTextColor = System.Drawing.Color.Black
        Me.CrystalButton1.Font = New System.Drawing.Font(Localization.ResourceStrings.agff(12432), 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CrystalButton1.Location = New System.Drawing.Point(148, 7)
        Me.CrystalButton1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.CrystalButton1.Name = Localization.ResourceStrings.agff(12884)
        Me.CrystalButton1.Size = New System.Drawing.Size(172, 37)
        Me.CrystalButton1.TabIndex = 153
        '
        'MyPanel2
        '
        Me.MyPanel2.Controls.Add(Me.MyPanel4)
        Me.MyPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanel2.Location = New System.Drawing.Point(0, 30)
        Me.MyPanel2.Name = Localization.ResourceStrings.agff(24968)
        Me.MyPanel2.Size = New System.Drawing.Size(467, 401)
        Me.MyPanel2.TabIndex = 43
        '
        'Print_BarCode
        '
        Me.Print_BarCode.DocumentName = Localization.ResourceStrings.agff(37466)
        '
        'BarcodePrintForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(252, 252, 252)
        Me.ClientSize = New System.Drawing.Size(467, 431)
        Me.Controls.Add(Me.MyPanel2)
        Me.Name = Localization.ResourceStrings.agff(26896)
        Me.Movable = False
        Me.Text = Localization.ResourceStrings.agff(26896)
        Me.Controls.SetChildIndex(Me.MyPanel2, 0)
        Me.MyPanel4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyPanel3.ResumeLayout(False)
        Me.MyPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
