' A designer-generated partial user control that holds a dashboard's state: colors for border,
' idle, active, highlight and the bottom gradient, plus scan flags, a retry count, paging counters
' and several Object-typed fields. Dispose releases one held resource and then hands off to the
' base control. Four EventHandler events report scan completion, progress, cancellation and
' selection changes.
Namespace App.Browser2
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Friend Class DashboardControl
        Inherits System.Windows.Forms.UserControl

        'UserControl 重写 Dispose，以清理组件列表。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Finally block makes MyBase.Dispose run even when disposing the resource throws,
            ' so the base control is always torn down.
            Try
                ' Only an explicit Dispose call (disposing True) releases the resource, and a
                ' Nothing value is skipped; the call is late-bound because the field is typed
                ' Object.
                If disposing AndAlso _resource IsNot Nothing Then
                    _resource.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows 窗体设计器所必需的
        Private _resource As Object

        Private _connection As Object
        Private BorderColor As System.Drawing.Color
        Private _borderColor As System.Drawing.Color
        Private _idleColor As System.Drawing.Color
        Private _activeColor As System.Drawing.Color
        Private _bottomGradientLeftColor As System.Drawing.Color
        Private _bottomGradientRightColor As System.Drawing.Color
        Private _isScanning As Boolean
        Private _isCancelled As Boolean
        Private _retryCount As Integer
        Private _bottomGradientHeight As Integer
        Private _cachedItems As Object
        Private _displayFont As Object
        Private _highlightColor As System.Drawing.Color
        Private _elapsedTicks As Long
        Private _isPaused As Boolean
        Private _pendingItem As Object
        Private _itemCount As Integer
        Private _currentPage As Integer
        Private _numberOfPages As Integer
        Private _pageSize As Integer
        Private _autoSumCount As Boolean
        Private _cookie As Object
        Private SourcePath As Object
        Private TargetPath As Object
        Private _filter As Object
        Private _displayOptions As ControlState
        Private _autoNumber As Boolean

        Public Event ScanCompleted As System.EventHandler
        Public Event ScanProgressed As System.EventHandler
        Public Event ScanCancelled As System.EventHandler
        Public Event SelectionChanged As System.EventHandler
    End Class
End Namespace
