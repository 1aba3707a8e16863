Namespace App.Browser
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private _lastValue As Object
    Private _dataKey As Object = ""
    Private _filterText As Object = ""
    Private _searchText As Object = ""
    Private _isBusy As Boolean = False
    Private _viewState As Object = New dd.AppState()
    Private _pendingRow As Object = New dd.AppState()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _lastValue IsNot Nothing Then
                _lastValue.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
