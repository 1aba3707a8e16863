Namespace ControlPanel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _resource As Object

    ''' <summary>
    ''' WithEvents lets Handles clauses attach; assigning a new object to one of these fields moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _toolStripLabel1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripLabel2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _panel1 As FormControls.HoverTrackingPanel
    Friend WithEvents _splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents _panel2 As FormControls.HoverTrackingPanel
    Friend WithEvents _panel3 As FormControls.HoverTrackingPanel
    Friend WithEvents _dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _textBox1 As InputControls.CustomTextBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _textBox2 As InputControls.CustomTextBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _textBox3 As InputControls.CustomTextBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _textBox5 As InputControls.CustomTextBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _textBox4 As InputControls.CustomTextBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _textBox8 As InputControls.CustomTextBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _imageComboBox2 As ThumbnailControls.ThumbnailComboBox
    Friend WithEvents _imageComboBox1 As ThumbnailControls.ThumbnailComboBox
    ''' <summary>
    ''' DoWork runs on a pool thread and must not touch the controls; work on the controls belongs
    ''' in the completion or progress handlers.
    ''' </summary>
    Friend WithEvents _backgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _checkBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _toolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _checkBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents _checkBox14 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Created before the constructor body runs, so InitializeComponent can already use it; being
    ''' typed Object, its members are reached only by late binding.
    ''' </summary>
    Dim _pendingRecord As Object = New bi.AppSettings
    Dim _initialized As Boolean

    ''' <summary>
    ''' Code that touches any control must come after InitializeComponent, which creates them.
    ''' </summary>
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form release its handle and controls even if disposing
        ' _resource throws.
        Try
            ' Disposing is False when the call comes from the finalizer, so other managed objects
            ' are left alone then.
            If disposing AndAlso _resource IsNot Nothing Then
                ' _resource is typed Object, so this Dispose call is late-bound and resolved at
                ' run time.
                _resource.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
