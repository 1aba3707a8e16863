Namespace TextEditor
    Partial Friend Class RichTextEditor
        Inherits System.Windows.Forms.UserControl

        Private components As System.ComponentModel.IContainer

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        ''' <summary>
        ''' The tool strip over the editor (UpdateLayout places both) and the editor's context
        ''' menu, each item named after the handler it runs.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.FontNameComboBox = New System.Windows.Forms.ToolStripComboBox()
            Me.FontSizeComboBox = New System.Windows.Forms.ToolStripComboBox()
            Me.BoldButton = New System.Windows.Forms.ToolStripButton("B")
            Me.ItalicButton = New System.Windows.Forms.ToolStripButton("I")
            Me.UnderlineButton = New System.Windows.Forms.ToolStripButton("U")
            Me.LeftAlignButton = New System.Windows.Forms.ToolStripButton("左对齐")
            Me.CenterAlignButton = New System.Windows.Forms.ToolStripButton("居中")
            Me.RightAlignButton = New System.Windows.Forms.ToolStripButton("右对齐")
            Me.BulletsButton = New System.Windows.Forms.ToolStripButton("项目符号")
            Me.FontButton = New System.Windows.Forms.ToolStripButton("字体")
            Me.ColorButton = New System.Windows.Forms.ToolStripButton("文字颜色")
            Me.BackColorButton = New System.Windows.Forms.ToolStripButton("背景颜色")
            Me.ImageButton = New System.Windows.Forms.ToolStripButton("图片")
            Me.FindButton = New System.Windows.Forms.ToolStripButton("查找")
            Me.FindNextButton = New System.Windows.Forms.ToolStripButton("查找下一个")
            Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem("撤消")
            Me.RedoMenuItem = New System.Windows.Forms.ToolStripMenuItem("重做")
            Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem("剪切")
            Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem("复制")
            Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem("粘贴")
            Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem("全选")
            Me.FontMenuItem = New System.Windows.Forms.ToolStripMenuItem("字体...")
            Me.BoldMenuItem = New System.Windows.Forms.ToolStripMenuItem("粗体")
            Me.ItalicMenuItem = New System.Windows.Forms.ToolStripMenuItem("斜体")
            Me.UnderlineMenuItem = New System.Windows.Forms.ToolStripMenuItem("下划线")
            Me.LeftAlignMenuItem = New System.Windows.Forms.ToolStripMenuItem("左对齐")
            Me.CenterAlignMenuItem = New System.Windows.Forms.ToolStripMenuItem("居中")
            Me.RightAlignMenuItem = New System.Windows.Forms.ToolStripMenuItem("右对齐")
            Me.BulletsMenuItem = New System.Windows.Forms.ToolStripMenuItem("项目符号")
            Me.ImageMenuItem = New System.Windows.Forms.ToolStripMenuItem("插入图片...")
            Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem("查找")
            Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem("查找...")
            Me.FindNextMenuItem = New System.Windows.Forms.ToolStripMenuItem("查找下一个")
            Me.FontDialog1 = New System.Windows.Forms.FontDialog()
            Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
            Me.ToolStrip1.SuspendLayout()
            Me.ContextMenuStrip1.SuspendLayout()
            Me.SuspendLayout()
            Me.ToolStrip1.AutoSize = False
            Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
            Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontNameComboBox, Me.FontSizeComboBox, New System.Windows.Forms.ToolStripSeparator(), Me.BoldButton, Me.ItalicButton, Me.UnderlineButton, New System.Windows.Forms.ToolStripSeparator(), Me.LeftAlignButton, Me.CenterAlignButton, Me.RightAlignButton, Me.BulletsButton, New System.Windows.Forms.ToolStripSeparator(), Me.FontButton, Me.ColorButton, Me.BackColorButton, Me.ImageButton, New System.Windows.Forms.ToolStripSeparator(), Me.FindButton, Me.FindNextButton})
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(500, 25)
            Me.ToolStrip1.TabIndex = 0
            Me.FontNameComboBox.Name = "FontNameComboBox"
            Me.FontNameComboBox.Size = New System.Drawing.Size(120, 25)
            Me.FontSizeComboBox.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
            Me.FontSizeComboBox.Name = "FontSizeComboBox"
            Me.FontSizeComboBox.Size = New System.Drawing.Size(50, 25)
            Me.BoldButton.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
            Me.ItalicButton.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Italic)
            Me.UnderlineButton.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Underline)
            Me.RichTextBox1.ContextMenuStrip = Me.ContextMenuStrip1
            Me.RichTextBox1.HideSelection = False
            Me.RichTextBox1.Name = "RichTextBox1"
            Me.RichTextBox1.TabIndex = 1
            Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoMenuItem, Me.RedoMenuItem, New System.Windows.Forms.ToolStripSeparator(), Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.SelectAllMenuItem, New System.Windows.Forms.ToolStripSeparator(), Me.FontMenuItem, Me.BoldMenuItem, Me.ItalicMenuItem, Me.UnderlineMenuItem, Me.LeftAlignMenuItem, Me.CenterAlignMenuItem, Me.RightAlignMenuItem, Me.BulletsMenuItem, Me.ImageMenuItem, New System.Windows.Forms.ToolStripSeparator(), Me.SearchMenuItem})
            Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
            Me.SearchMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindMenuItem, Me.FindNextMenuItem})
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.RichTextBox1)
            Me.Controls.Add(Me.ToolStrip1)
            Me.Name = "RichTextEditor"
            Me.Size = New System.Drawing.Size(500, 300)
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.ContextMenuStrip1.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
        Friend WithEvents FontNameComboBox As System.Windows.Forms.ToolStripComboBox
        Friend WithEvents FontSizeComboBox As System.Windows.Forms.ToolStripComboBox
        Friend WithEvents BoldButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ItalicButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents UnderlineButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents LeftAlignButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents CenterAlignButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents RightAlignButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents BulletsButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents FontButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ColorButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents BackColorButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ImageButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents FindButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents FindNextButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
        Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents UndoMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents RedoMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents FontMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents BoldMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ItalicMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents UnderlineMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents LeftAlignMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents CenterAlignMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents RightAlignMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents BulletsMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ImageMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents SearchMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents FindMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents FindNextMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
        Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    End Class
End Namespace
