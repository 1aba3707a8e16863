Namespace Editing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ImageToolbar
    Inherits System.Windows.Forms.UserControl

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MyTextBox1 = New Global.InputControls.CustomTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PngButton1 = New Global.App.Ui4.ImageButton()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = Global.AppResources.ImageResources.GetImage083()
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(197, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(30, 30)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = Global.AppResources.ImageResources.GetImage084()
        Me.Panel3.Controls.Add(Me.MyTextBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(30, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(167, 30)
        Me.Panel3.TabIndex = 2
        '
        'MyTextBox1
        '
        Me.MyTextBox1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.MyTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyTextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MyTextBox1.ForeColor = System.Drawing.Color.Black
        Me.MyTextBox1.Location = New System.Drawing.Point(3, 6)
        Me.MyTextBox1.Name = "MyTextBox1"
        Me.MyTextBox1.HintText = ""
        Me.MyTextBox1.ShowHint = True
        Me.MyTextBox1.ShowContextMenu = True
        Me.MyTextBox1.Size = New System.Drawing.Size(160, 19)
        Me.MyTextBox1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.AppResources.ImageResources.GetImage082()
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Controls.Add(Me.PngButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 30)
        Me.Panel1.TabIndex = 0
        '
        'PngButton1
        '
        Me.PngButton1.BackColor = System.Drawing.Color.Transparent
        Me.PngButton1.BackgroundImage = Global.AppResources.ImageResources.GetImage085()
        Me.PngButton1.DownImage = Global.AppResources.ImageResources.GetImage085()
        Me.PngButton1.Caption = ""
        Me.PngButton1.EnterImage = Global.AppResources.ImageResources.GetImage086()
        Me.PngButton1.Opacity = 255
        Me.PngButton1.TintColor = System.Drawing.Color.White
        Me.PngButton1.LeaveImage = Global.AppResources.ImageResources.GetImage085()
        Me.PngButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PngButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PngButton1.Location = New System.Drawing.Point(0, 0)
        Me.PngButton1.Name = "PngButton1"
        Me.PngButton1.Size = New System.Drawing.Size(30, 30)
        Me.PngButton1.TabIndex = 1
        Me.HelpToolTip.SetToolTip(Me.PngButton1, "全局搜索功能，可以搜索所有选项的相关信息和设置")
        '
        'ImageToolbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Name = "ImageToolbar"
        Me.Size = New System.Drawing.Size(227, 30)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents MyTextBox1 As Global.InputControls.CustomTextBox
    Friend WithEvents PngButton1 As Global.App.Ui4.ImageButton
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
