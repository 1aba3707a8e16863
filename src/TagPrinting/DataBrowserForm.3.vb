Namespace TagPrinting
Partial Friend Class DataBrowserForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TagWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PrintWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents 打印吊牌ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Sub HandleTreeNodeAction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PopulateTree(GetTreeView1(Me))
        PopulateDataViews()
        ' Progress reporting and cancellation are switched on every time, before the busy check,
        ' so they are set before any run this handler starts.
        SetWorkerReportsProgress(ReadDesignerState(Me), True)
        SetWorkerSupportsCancellation(ReadDesignerState(Me), True)
        ' If the worker is still busy, no new run starts and none is queued. The tree and views
        ' above are still repopulated on every call.
        If Not IsWorkerBusy(ReadDesignerState(Me)) Then
            RunWorker(ReadDesignerState(Me))
        End If
        ' Runs whether or not a new run was started.
        ApplyFlagsTrue()
    End Sub
End Class
End Namespace
