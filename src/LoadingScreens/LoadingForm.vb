' On load, starts the spinner and the timer. The first tick replaces today's archive text file
' with a copy of the template, deletes archive files dated 30 to 40 days back, then closes the
' form.
Namespace LoadingScreens
Class LoadingForm
    Private Sub LoadingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadingCircle1.Active = True
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled first so the cleanup runs only once.
        Timer1.Enabled = False
        Dim datenow As Date = Now
        ' Year, month and day are joined without zero padding, so month 3, day 5 ends in "35.txt".
        Dim biller As String = Application.StartupPath + "\打印存档\" + datenow.Year.ToString + datenow.Month.ToString + datenow.Day.ToString + ".txt"
        Dim medelpath As String = Application.StartupPath + "\打印存档\模板\" + "ModelBill" + ".txt"
        Try
            ' Errors, such as a missing file, are ignored so the template copy still runs.
            Kill(biller)
        Catch ex As Exception
        End Try
        Try
            AppCore.Settings2.CopyFileSafely(medelpath, biller)
        Catch ex As Exception
        End Try

        ' Only dates 30 to 40 days back are checked.
        For i As Integer = 30 To 40
            Dim datekk As Date = Now.AddDays(-i)
            Dim Datess As String = Application.StartupPath + "\打印存档\" + datekk.Year.ToString + datekk.Month.ToString + datekk.Day.ToString + ".txt"
            Try
                Kill(Datess)
            Catch ex As Exception
            End Try
        Next
        LoadingCircle1.Active = False
        Me.Close()
    End Sub
End Class
End Namespace
