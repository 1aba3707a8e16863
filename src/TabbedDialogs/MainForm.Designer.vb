Namespace TabbedDialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits App.Ui.TitleBarForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            If e AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub
    Friend WithEvents TabControl1 As i.TabControlHost

    '必需的设计器变量。
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.TabControl1 = New i.TabControlHost()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.Transparent
        Me.TabControl1.HeaderColor = System.Drawing.Color.Transparent
        Me.TabControl1.InactiveTabColor = System.Drawing.Color.Transparent
        Me.TabControl1.BorderColor = System.Drawing.Color.Transparent
        Me.TabControl1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ShowCloseButton = False
        Me.TabControl1.Multiline = False
        Me.TabControl1.AllowDrag = False
        Me.TabControl1.Location = New System.Drawing.Point(0, 30)
        Me.TabControl1.Renderer = Nothing
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(553, 331)
        Me.TabControl1.Smoothing = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.TabControl1.TextColor = System.Drawing.Color.White
        Me.TabControl1.DisabledColor = System.Drawing.Color.White
        Me.TabControl1.ShadowColor = System.Drawing.Color.White
        Me.TabControl1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.TabControl1.TabBackgroundImage = Nothing
        Me.TabControl1.NormalImage = Nothing
        Me.TabControl1.HoverImage = Nothing
        Me.TabControl1.ShowFocus = False
        Me.TabControl1.ItemHeight = 22
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 0)
        Me.TabControl1.TabIndex = 10
        Me.TabControl1.TabWidth = 105
        Me.TabControl1.TabPadding = 220
        Me.TabControl1.TabMargin = -2
        Me.TabControl1.Spacing = 15
        Me.TabControl1.ColumnCount = 1
        Me.TabControl1.AllowReorder = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(553, 361)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "登录"
        Me.Opacity = 0R
        Me.ShowIcon = False
        Me.Movable = False
        Me.Text = "登录"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
