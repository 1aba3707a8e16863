Namespace App.Browser2
    Partial Friend Class DashboardControl
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' The grid over the pager bar (Panel2), whose buttons sit in Panel1, which a load locks;
        ''' the busy panel (Panel5) with its indicator and stop link floats over the grid.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me._resource = New System.ComponentModel.Container()
            Me.DataGridView1 = New System.Windows.Forms.DataGridView()
            Me.Panel2 = New System.Windows.Forms.Panel()
            Me.Panel1 = New System.Windows.Forms.Panel()
            Me.Button6 = New System.Windows.Forms.Button()
            Me.Button5 = New System.Windows.Forms.Button()
            Me.Button4 = New System.Windows.Forms.Button()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Panel5 = New System.Windows.Forms.Panel()
            Me.ProgressIndicator1 = New ProgressControls.ProgressIndicator()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
            Me.Timer1 = New System.Windows.Forms.Timer(CType(Me._resource, System.ComponentModel.IContainer))
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel2.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.Panel5.SuspendLayout()
            Me.SuspendLayout()
            Me.DataGridView1.AllowUserToAddRows = False
            Me.DataGridView1.AllowUserToDeleteRows = False
            Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
            Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DataGridView1.Name = "DataGridView1"
            Me.DataGridView1.ReadOnly = True
            Me.DataGridView1.RowHeadersWidth = 50
            Me.DataGridView1.RowTemplate.Height = 23
            Me.DataGridView1.TabIndex = 0
            Me.Panel2.Controls.Add(Me.Panel1)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel2.Name = "Panel2"
            Me.Panel2.Size = New System.Drawing.Size(600, 32)
            Me.Panel2.TabIndex = 1
            Me.Panel1.BackColor = System.Drawing.Color.Transparent
            Me.Panel1.Controls.Add(Me.Button6)
            Me.Panel1.Controls.Add(Me.Button5)
            Me.Panel1.Controls.Add(Me.Button4)
            Me.Panel1.Controls.Add(Me.Label4)
            Me.Panel1.Controls.Add(Me.Button1)
            Me.Panel1.Controls.Add(Me.Button2)
            Me.Panel1.Controls.Add(Me.Button3)
            Me.Panel1.Controls.Add(Me.Label7)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Panel1.Name = "Panel1"
            Me.Panel1.TabIndex = 0
            Me.Button6.Location = New System.Drawing.Point(4, 4)
            Me.Button6.Name = "Button6"
            Me.Button6.Size = New System.Drawing.Size(60, 24)
            Me.Button6.Text = "首页"
            Me.Button5.Location = New System.Drawing.Point(66, 4)
            Me.Button5.Name = "Button5"
            Me.Button5.Size = New System.Drawing.Size(60, 24)
            Me.Button5.Text = "前三页"
            Me.Button4.Location = New System.Drawing.Point(128, 4)
            Me.Button4.Name = "Button4"
            Me.Button4.Size = New System.Drawing.Size(60, 24)
            Me.Button4.Text = "上一页"
            Me.Label4.Location = New System.Drawing.Point(190, 9)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(80, 14)
            Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.Button1.Location = New System.Drawing.Point(272, 4)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(60, 24)
            Me.Button1.Text = "下一页"
            Me.Button2.Location = New System.Drawing.Point(334, 4)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(60, 24)
            Me.Button2.Text = "后三页"
            Me.Button3.Location = New System.Drawing.Point(396, 4)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(60, 24)
            Me.Button3.Text = "尾页"
            Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
            Me.Label7.Location = New System.Drawing.Point(466, 9)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(130, 14)
            Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.Panel5.Controls.Add(Me.ProgressIndicator1)
            Me.Panel5.Controls.Add(Me.Label5)
            Me.Panel5.Controls.Add(Me.Label6)
            Me.Panel5.Name = "Panel5"
            Me.Panel5.Size = New System.Drawing.Size(200, 60)
            Me.Panel5.TabIndex = 2
            Me.Panel5.Visible = False
            Me.ProgressIndicator1.Location = New System.Drawing.Point(8, 14)
            Me.ProgressIndicator1.Name = "ProgressIndicator1"
            Me.ProgressIndicator1.Size = New System.Drawing.Size(32, 32)
            Me.Label5.BackColor = System.Drawing.Color.Transparent
            Me.Label5.Location = New System.Drawing.Point(46, 14)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(146, 14)
            Me.Label5.Text = "正在加载数据，请稍候…"
            Me.Label6.BackColor = System.Drawing.Color.Transparent
            Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
            Me.Label6.ForeColor = System.Drawing.Color.Blue
            Me.Label6.Location = New System.Drawing.Point(46, 34)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(40, 14)
            Me.Label6.Text = "停止"
            Me.Timer1.Interval = 1000
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.Panel5)
            Me.Controls.Add(Me.DataGridView1)
            Me.Controls.Add(Me.Panel2)
            Me.Name = "DashboardControl"
            Me.Size = New System.Drawing.Size(600, 400)
            CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel2.ResumeLayout(False)
            Me.Panel1.ResumeLayout(False)
            Me.Panel5.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub

        Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents Button4 As System.Windows.Forms.Button
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents Panel5 As System.Windows.Forms.Panel
        Friend WithEvents ProgressIndicator1 As ProgressControls.ProgressIndicator
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
    End Class
End Namespace
