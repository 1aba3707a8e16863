Imports System.Reflection

' Drives the program's forms as a user would under Xvfb: pumps their messages, clicks, and
' answers or stops at the modal windows they open. The base class of the login, account and
' main-window tests.
Public MustInherit Class ScreenDriver
    Implements IDisposable

    ''' <summary>What reached Application.OnThreadException: under Mono, a screen's Load that throws.</summary>
    Protected Shared ReadOnly ThreadFailures As New List(Of Exception)

    Shared Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) ThreadFailures.Add(e.Exception)
    End Sub

    ''' <summary>
    ''' The forms leave fonts and drawings to their finalizers; Mono's libgdiplus is not safe to
    ''' finalize them while another test draws, so each test's are finalized as it ends.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
    End Sub
    ''' <summary>Thrown at a window that would end the program, to stop the test there.</summary>
    Protected Class StopHere
        Inherits Exception
    End Class

    ''' <summary>
    ''' While it lives, each window of type T that opens is handed to answer (which closes it, or
    ''' throws StopHere) and kept in Seen.
    ''' </summary>
    Protected Class Watcher(Of T As Form)
        Implements IDisposable
        Friend ReadOnly Seen As New List(Of T)
        Private WithEvents _timer As New Timer With {.Interval = 50, .Enabled = True}
        Private ReadOnly _answer As Action(Of T)

        Friend Sub New(ByVal answer As Action(Of T))
            _answer = answer
        End Sub

        Private Sub Look(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            For Each open As T In Application.OpenForms.OfType(Of T)().ToList()
                If open.Visible AndAlso Not Seen.Contains(open) Then
                    Seen.Add(open)
                    _answer(open)
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Closes a modal window whose loop StopHere unwound. Closing it posts the end of a modal
    ''' loop that no longer runs, so one short modal loop spends it here rather than the next
    ''' window's. Mono keeps the unwound loop's window as its thread's main form (drop-downs
    ''' take it as their owner), so it is closed but not disposed.
    ''' </summary>
    Protected Shared Sub CloseUnwound(ByVal dialog As Form)
        dialog.Close()
        Using spend As New Form()
            Using fallback As New Timer With {.Interval = 500, .Enabled = True}
                AddHandler fallback.Tick, Sub() spend.Close()
                spend.ShowDialog()
            End Using
        End Using
    End Sub

    Protected Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Protected Shared Function PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000) As Boolean
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    ''' <summary>A left click: Click, then MouseClick, as a mouse press and release raise them.</summary>
    Protected Shared Sub Click(ByVal target As Control)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(Control).GetMethod("OnClick", flags).Invoke(target, New Object() {EventArgs.Empty})
        GetType(Control).GetMethod("OnMouseClick", flags).Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Friend Shared Function NewOperator(ByVal role As String, ByVal rights As String) As bi.AppSettings
        Dim row As New bi.AppSettings()
        row.gwf = "操作员"
        row.gwi = role
        row.gwk = rights
        Return row
    End Function
End Class
