' Declares a form that keeps browsing and paging state in private fields and, when disposed,
' releases its component container before the base form cleans up.
Namespace TagPrinting
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class DataBrowserForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Released in Dispose, which first checks it against Nothing, so it may stay unset.
        ''' </summary>
        Private _resource As System.ComponentModel.IContainer

        Private _needsRefresh As Boolean
        ''' <summary>
        ''' These two fields each get their own new StartupState instance, so they never start out
        ''' sharing one object.
        ''' </summary>
        Private _dataSource As Object = New Startup.StartupState()
        Private _loadRequest As Object = New Startup.StartupState()
        Private _saveRequest As Object = ""
        Private _pageIndex As Integer = 0
        Private _stateValueOne As Object
        Private _stateFlagTwo As Boolean
        Private _stateValueTwo As Object
        Private _stateFlagThree As Boolean
        Private _stateValueThree As Object
        Private _stateFlagFour As Boolean
        Private _stateValueFour As Object
        Private _stateFlagFive As Boolean
        Private _stateValueFive As Object
        Private _stateFlagSix As Boolean
        Private _stateValueSix As Object
        Private _stateFlagSeven As Boolean
        Private _stateValueSeven As Object
        Private _stateFlagEight As Boolean
        Private _rowEntries As Object
        Private _isReadOnly As Boolean
        Private _isPrintingEnabled As Boolean = False

        Public Sub New()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Finally makes the base Dispose run even if releasing the container throws, and
            ' the container is released only when disposing is True.
            Try
                If disposing AndAlso _resource IsNot Nothing Then
                    _resource.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
End Namespace
