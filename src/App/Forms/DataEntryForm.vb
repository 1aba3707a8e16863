' Windows Forms dialog whose constructor builds the designer layout and whose Dispose releases
' _resource before the base form cleans up.
Namespace App.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DataEntryForm
    Inherits System.Windows.Forms.Form

    Private _cachedSettings As Object = New App.Timing.SessionState()
    Private _hasChanges As Boolean
    Private _pendingData As Object
    Private _hasPending As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call, where disposing is True, releases _resource;
            ' finalizer calls skip it.
            If disposing AndAlso _resource IsNot Nothing Then
                CType(_resource, IDisposable).Dispose()
            End If
        Finally
            ' Runs in Finally so the base cleanup still happens if disposing _resource throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
