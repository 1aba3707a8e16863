' Loads a table through an OleDb connection on a background worker and shows it in DataGridView1,
' with Panel5 as a centred, gradient-painted overlay. BackgroundWorker2's DoWork builds a command
' string from resource text, SourcePath, TableName and TargetPath. It reads that string through
' ReadTable and FillTable and hands the result to BindGridData on the UI thread. On completion,
' Label7 shows the row count, CurrentJob is raised and SetEnabled2 gets True, while the Label6
' click handler passes False, stops ProgressIndicator1 and hides Panel5. Timer1 refreshes the same
' row count while AutoSumCount is set.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb 'ACCESS读取
Imports System.Drawing.Text
Namespace App.Browser2
Partial Friend Class DashboardControl
    Inherits System.Windows.Forms.UserControl

    Private Sub HandleStopClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        SetEnabled2(GetComponentState(Me), False)
        ProgressIndicator1.Stop()
        Panel5.Visible = False
    End Sub
    Private Sub OnLayoutResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '重新定位 Panel5
        Panel5.Left = CInt((DataGridView1.Width - Panel5.Width) / 2)
        Panel5.Top = CInt((DataGridView1.Height - Panel5.Height) / 2 + DataGridView1.Top)
        Call Panel1.Refresh()
        Call Panel2.Refresh()
    End Sub
    Private Sub OnPaintPanel(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint
        Dim Graphics1 As Global.System.Drawing.Graphics
        Dim Pen1 As Pen
        Dim r As Rectangle
        Dim LinearGradientBrush1 As LinearGradientBrush
        Dim Button3p As Global.System.Drawing.Graphics
        Graphics1 = e.Graphics
        Pen1 = New Pen(BorderColor, 1)
        r = New Rectangle(0, 0, Panel5.Width - 1, Panel5.Height - 1)
        '设置渐变过度模式  
        LinearGradientBrush1 = New LinearGradientBrush(r, TopGradientRightColor, TopGradientLeftColor, LinearGradientMode.Horizontal) '定义渐变色刷
        Button3p = Graphics1
        Button3p.Clear(Color.FromArgb(250, 250, 250))
        '设置图形与背景过渡的模式
        Button3p.CompositingMode = Drawing2D.CompositingMode.SourceOver
        '设定绘制图形的质量
        Button3p.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        Button3p.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        '设定图形的PixelOffsetMode为HighSpeed
        Button3p.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighSpeed
        '设定图形的SmoothingMode为HighQuality
        Button3p.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        '设定图形的TextRenderingHint使用ClearTypeGridFit
        Button3p.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Button3p.FillRectangle(LinearGradientBrush1, r)
        ' 画出矩形边界
        Button3p.DrawRectangle(Pen1, r)
        ' Only the reference is dropped, because the Graphics belongs to the paint event; the
        ' brush and pen created in this handler are disposed instead.
        Button3p = Nothing
        LinearGradientBrush1.Dispose()
        Pen1.Dispose()
    End Sub
    Private Sub OnDoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' ReadTable runs here on the worker thread, and only BindGridData is marshalled to the UI
        ' thread, receiving the DataTable as its sender and EventArgs.Empty as e.
        Me.Invoke(New EventHandler(AddressOf BindGridData), New Object() {ReadTable(Localization.ResourceStrings.GetString(60160) & CStr(SourcePath) & Localization.ResourceStrings.GetString(60178) & TableName & Localization.ResourceStrings.GetString(7978) & CStr(TargetPath)), EventArgs.Empty})
    End Sub
    Private Sub OnWorkCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Label7.Text = Localization.ResourceStrings.GetString(59748) & DataGridView1.Rows.Count.ToString
        RaiseEvent CurrentJob()
        SetEnabled2(GetComponentState(Me), True)
    End Sub
    Public Function ReadTable(ByVal NodeText As String) As DataTable
        Dim OpenFileName As String
        Dim Conn2 As OleDbConnection
        Conn2 = CType(_connection, OleDbConnection)
        OpenFileName = Localization.ResourceStrings.GetString(14320)
        ' The built string becomes FillTable's command text, and the resource text names the
        ' DataSet table that is filled and returned.
        ReadTable = FillTable(NodeText, OpenFileName, Conn2)
    End Function
    Public Function FillTable(ByVal sqlstr As String, ByVal NodeText As String, ByVal myConnstr As OleDbConnection) As DataTable
        Dim myAdapter As New OleDbDataAdapter '创建Adapter控件
        Dim MyDs As New DataSet() '创建数据集控件
        Dim Data_Query As DataTable
        Dim Datebasename As String
        Dim myQuery As OleDbCommand
        Data_Query = New DataTable
        Datebasename = sqlstr
        myQuery = New OleDbCommand(Datebasename, myConnstr) '读取数据库的语句SQL语法
        Try
            myAdapter.SelectCommand = myQuery '查询命令
            myAdapter.Fill(MyDs, NodeText)
            Data_Query = DirectCast(MyDs.Tables(NodeText), DataTable)
            Return Data_Query
        Catch ex As Exception
            ' Any exception from the command or Fill ends here and returns the empty DataTable
            ' made before the Try, so callers never see the error, only a table with no rows.
            Return Data_Query
        End Try
    End Function
    Private Sub OnStatusTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Button3Enabled As Boolean
        Button3Enabled = AutoSumCount
        ' When AutoSumCount is False the tick leaves Label7 as it is.
        If Not Button3Enabled Then
            Return
        End If
        Label7.Text = Localization.ResourceStrings.GetString(59748) & DataGridView1.Rows.Count.ToString
    End Sub
End Class
End Namespace
