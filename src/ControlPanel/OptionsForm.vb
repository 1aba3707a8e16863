' Designer-style partial form that declares two thumbnail combo boxes, a background worker and a
' set of check boxes as WithEvents fields, so event handlers can attach to them with Handles
' clauses. The constructor runs InitializeComponent, and Dispose releases the held _resource
' object before the base form cleans up.
Namespace ControlPanel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _resource As Object

    Friend WithEvents ImageComboBox2 As ThumbnailControls.ThumbnailComboBox
    Friend WithEvents ImageComboBox1 As ThumbnailControls.ThumbnailComboBox
    Friend WithEvents _backgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Declared As Object, so any member used on this AppSettings instance is resolved late, at run
    ''' time.
    ''' </summary>
    Dim _pendingRecord As Object = New bi.AppSettings
    ''' <summary>
    ''' Starts as False, the Boolean default.
    ''' </summary>
    Dim _initialized As Boolean

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still disposes even if releasing _resource
        ' throws.
        Try
            ' AndAlso skips the Nothing check when disposing is False, and never calls Dispose on
            ' Nothing.
            If disposing AndAlso _resource IsNot Nothing Then
                _resource.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
