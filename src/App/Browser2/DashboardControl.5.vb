' Small shared helpers that take loosely typed Object arguments, cast them to the type each one
' expects and forward to a single framework member. They cover OleDb readers and adapter fills,
' BackgroundWorker settings and start, progress indicators, control position and enablement, and
' string work. No helper keeps state. Callers own the objects and choose the order of calls, for
' example positioning a reader with AdvanceReader before ReadInt. A wrong runtime type raises
' InvalidCastException, and a Nothing target fails on the member call.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices

Namespace App.Browser2
    Partial Friend Class DashboardControl
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' NoInlining keeps each helper as a real call of its own, so the JIT does not merge it
        ''' into its callers and it shows in stack traces.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function FormatText(e As Object, n As Object) As Object
            ' n must be an Object() with an item for every placeholder index, so "{0} of {1}"
            ' needs two items; otherwise String.Format throws FormatException.
            Return String.Format(DirectCast(e, String), DirectCast(n, Object()))
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function FillTable(e As Object, n As Object) As Integer
            ' Returns the count of rows added or refreshed; the adapter opens a closed connection
            ' for the fill and closes it again.
            Return DirectCast(e, System.Data.Common.DbDataAdapter).Fill(DirectCast(n, DataTable))
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function ExecuteCommandReader(e As Object) As Object
            ' The reader stays open, and the caller must close it.
            Return DirectCast(e, OleDbCommand).ExecuteReader()
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function ReadInt(e As Object, n As Integer) As Integer
            ' GetInt32 does not convert, so the column must hold a 32-bit integer and not DBNull.
            Return DirectCast(e, OleDbDataReader).GetInt32(n)
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function AdvanceReader(e As Object) As Boolean
            ' A new reader sits before the first row, so one call is needed before reading
            ' anything; the call returns False once no rows remain.
            Return DirectCast(e, OleDbDataReader).Read()
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function SubstringFrom(e As Object, n As Integer) As Object
            ' For "abcdef" with n = 2 this gives "cdef"; n equal to the length gives an empty
            ' string, and a larger n throws.
            Return DirectCast(e, String).Substring(n)
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub RaiseHandler(e As Object, n As Object, o As Object)
            DirectCast(e, EventHandler).Invoke(n, DirectCast(o, EventArgs))
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function ReadInstanceValue(e As Object) As Object
            Return DirectCast(e, DashboardControl).BackgroundWorker1
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub SetReportsProgress(e As Object, n As Boolean)
            ' Unless this is True, ReportProgress throws InvalidOperationException.
            DirectCast(e, BackgroundWorker).WorkerReportsProgress = n
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub SetWorkerCancellable(e As Object, n As Boolean)
            ' Unless this is True, CancelAsync throws InvalidOperationException.
            DirectCast(e, BackgroundWorker).WorkerSupportsCancellation = n
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function IsWorkerBusy(e As Object) As Boolean
            Return DirectCast(e, BackgroundWorker).IsBusy
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub StartProgress(e As Object)
            DirectCast(e, ProgressControls.ProgressIndicator).Start()
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub StartWorkerAsync(e As Object)
            ' Throws InvalidOperationException while IsWorkerBusy would return True.
            DirectCast(e, BackgroundWorker).RunWorkerAsync()
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function ReadGeneratedValue(e As Object) As Object
            Return DirectCast(e, DashboardControl).BackgroundWorker2
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function SelectValue(e As Boolean, n As Object, o As Object) As Object
            ' IIf evaluates both n and o before it chooses one, unlike the If operator.
            Return IIf(e, n, o)
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function ToInt(e As Object) As Integer
            ' CInt rounds halves to even, so 2.5 gives 2 and 3.5 gives 4; out-of-range values
            ' throw OverflowException.
            Return CInt(e)
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub StopProgress(e As Object)
            DirectCast(e, ProgressControls.ProgressIndicator).Stop()
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function RoundValue(e As Double) As Double
            ' The default rounding sends halves to the even neighbour, so 0.5 gives 0 and 1.5
            ' gives 2.
            Return Math.Round(e)
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub SetLeft(e As Object, n As Integer)
            ' The position is in pixels, measured within the parent's client area, as with SetTop
            ' and GetTop.
            DirectCast(e, Control).Left = n
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function GetTop(e As Object) As Integer
            Return DirectCast(e, Control).Top
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub SetTop(e As Object, n As Integer)
            DirectCast(e, Control).Top = n
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function ConcatStrings(e As Object) As Object
            ' Nothing entries are joined as empty strings.
            Return String.Concat(DirectCast(e, String()))
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function GetRowCount2(e As Object) As Integer
            Return DirectCast(e, DataGridView).RowCount
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Sub SetSelectCommand(e As Object, n As Object)
            ' Replaces any earlier command; each later Fill runs this one.
            DirectCast(e, OleDbDataAdapter).SelectCommand = DirectCast(n, OleDbCommand)
        End Sub

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function FillDataSet(e As Object, n As Object, o As Object) As Integer
            ' Rows go into the table named by o, which is created if the DataSet lacks it and can
            ' be read back through GetTables and GetTableByName.
            Return DirectCast(e, System.Data.Common.DbDataAdapter).Fill(DirectCast(n, DataSet), DirectCast(o, String))
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function GetTables(e As Object) As Object
            Return DirectCast(e, DataSet).Tables
        End Function

        <MethodImpl(MethodImplOptions.NoInlining)>
        Friend Shared Function GetTableByName(e As Object, n As Object) As Object
            ' Returns Nothing for an unknown name; the match ignores case unless two tables differ
            ' only by case.
            Return DirectCast(e, DataTableCollection)(DirectCast(n, String))
        End Function

        ''' <summary>
        ''' The busy panel's stop link, which Stop disables and the end of an unpaged load enables.
        ''' </summary>
        Friend Shared Function GetComponentState(e As Object) As Object
            Return DirectCast(e, DashboardControl).Label6
        End Function

        Friend Shared Sub SetEnabled2(e As Object, n As Boolean)
            ' Disabling a container also disables every child control inside it.
            DirectCast(e, Control).Enabled = n
        End Sub

        ''' <summary>
        ''' A parameterless Sub delegate lets a unit of work be passed around and invoked later.
        ''' </summary>
        Friend Delegate Sub ImportJob()

    End Class
End Namespace
