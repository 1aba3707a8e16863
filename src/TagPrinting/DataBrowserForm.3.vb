' On form load, fills the tree and data views, enables progress reporting and cancellation on the
' worker state, then starts the worker unless it is already busy.
Namespace TagPrinting
Partial Friend Class DataBrowserForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleTreeNodeAction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateTree(GetTreeView1(Me))
        PopulateDataViews()
        SetWorkerReportsProgress(ReadDesignerState(Me), True)
        SetWorkerSupportsCancellation(ReadDesignerState(Me), True)
        ' Skips the run while busy, so a second run never overlaps the first.
        If Not IsWorkerBusy(ReadDesignerState(Me)) Then
            RunWorker(ReadDesignerState(Me))
        End If
        ApplyFlagsTrue()
    End Sub
End Class
End Namespace
