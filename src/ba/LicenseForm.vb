Imports System.Security.Cryptography
Imports System.Text
Imports Localization

Namespace ba
Friend Class LicenseForm

    ''' <summary>
    ''' Ticks left before CommandLink1 is re-enabled. It is set to 60 when a request starts and
    ''' counted down by Timer1_Tick.
    ''' </summary>
    Private verifyCountdown As Long
    ''' <summary>
    ''' Ticks left before CommandLink2 is re-enabled. It is set to 5 on each submit attempt and
    ''' counted down by Timer2_Tick.
    ''' </summary>
    Private submitCountdown As Long
    ''' <summary>
    ''' Key built by AppCore.Settings2.dtn from the trimmed MyTextBox1 text. The background worker
    ''' fills it, or CommandLink2_Click does when accountText is still blank. CheckDuplicate and
    ''' SaveRecord use it as the account argument.
    ''' </summary>
    Private accountKey As Object
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so the DirectCast and Trim in
    ''' CommandLink2_Click work before any request has run. A non-blank value means the account has
    ''' already been captured.
    ''' </summary>
    Private accountText As Object = ""

    Private Sub LicenseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        Me.ComboBox1.Text = ResourceStrings.agff(19610)
        Me.ComboBox2.Text = ResourceStrings.agff(19644)
    End Sub

    ''' <summary>
    ''' Submit path. After validation and a six-character code check, it opens MySQL and checks the
    ''' code's MD5 hex through CheckDuplicate. A True result leads to CheckRecord and then
    ''' SaveRecord; a False result shows resource message 13538.
    ''' </summary>
    Private Sub CommandLink2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLink2.Click
        If Me.validator1.Validate() Then
            ' Both operands of "And" are evaluated, and the length test already rules out blanks.
            ' For example, " 12345 " trims to 5 characters and reaches the length message.
            If Me.MyTextBox2.Text.Trim() <> "" And Me.MyTextBox2.Text.Trim().Length = 6 Then
                ' Once captured, accountKey and accountText stay fixed for later clicks, even if
                ' MyTextBox1 is edited. The CheckRecord call below recomputes its key from the
                ' current text instead.
                If DirectCast(accountText, String).Trim() = "" Then
                    accountText = Me.MyTextBox1.Text.Trim()
                    accountKey = AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim())
                End If
                ' The five-tick cooldown starts before connecting, so the button is disabled even
                ' when TryOpen fails.
                Timer2.Enabled = True
                Me.CommandLink2.Enabled = False
                submitCountdown = 5
                Dim connector As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
                connector._mySqlSession.ApplyInfo(AppCore.Settings2.Slot13)
                If connector.TryOpen() Then
                    If Registration.RecordGateway.CheckDuplicate(accountKey, ComputeMd5Hex(Me.MyTextBox2.Text.Trim()), AppCore.Settings2.Slot01, connector.GetMySqlConnection()) Then
                        If AccountData.AccountDataAccess.CheckRecord(AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim()), connector.GetMySqlConnection()) Then
                            Dim registeredMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(19886), ResourceStrings.agff(4188))
                            registeredMsg.TopMost = True
                            registeredMsg.ShowDialog()
                            Exit Sub
                        End If
                        Dim startTime As DateTime
                        ' The saved time is 15 minutes before StartTime. That is the same offset
                        ' CommandLink1_Click uses for its 15-minute window.
                        startTime = AppCore.Settings2.StartTime.AddMinutes(-15)
                        If Not Registration.RecordGateway.SaveRecord(accountKey, ComputeMd5Hex(Me.MyTextBox2.Text.Trim()), AppCore.Settings2.Slot01, startTime, connector.GetMySqlConnection()) Then
                            Dim saveFailedMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(19908), ResourceStrings.agff(4188))
                            saveFailedMsg.TopMost = True
                            saveFailedMsg.ShowDialog()
                            connector.IsConnected()
                            Exit Sub
                        End If
                        connector.IsConnected()
                        Timer1.Enabled = False
                        Timer2.Enabled = False
                        ' The report receives the captured account text and the code's MD5 hex.
                        ' ShowDialog blocks, so this form closes only after the report is
                        ' dismissed.
                        Dim report As New bb.ReportContext(DirectCast(accountText, String), ComputeMd5Hex(Me.MyTextBox2.Text.Trim()), Me)
                        report.TopMost = True
                        report.ShowDialog()
                        Me.Close()
                    Else
                        Dim codeMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(13538), ResourceStrings.agff(4188))
                        codeMsg.TopMost = True
                        codeMsg.ShowDialog()
                    End If
                End If
                ' Reached after the CheckDuplicate branch finishes. The successful save path
                ' closes the form and leaves through the earlier IsConnected call.
                connector.IsConnected()
            Else
                Dim lengthMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(19862), ResourceStrings.agff(4188))
                lengthMsg.TopMost = True
                lengthMsg.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Request path with three gates before background work starts. It stops if the account is
    ''' already recorded, if GetCountSinceDate finds 5 or more entries since 5 days before
    ''' StartTime, or if it finds at least 1 entry in the last 15 minutes. For example, 4 entries in
    ''' 5 days with none in 15 minutes passes all three gates.
    ''' </summary>
    Private Sub CommandLink1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLink1.Click
        If Me.validator1.Validate() Then
            Dim connector As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
            connector._mySqlSession.ApplyInfo(AppCore.Settings2.Slot13)
            If connector.TryOpen() Then
                ' The 60-tick cooldown starts only after a successful TryOpen, and it stays
                ' running even when a gate below exits early.
                Timer1.Enabled = True
                Me.CommandLink1.Enabled = False
                verifyCountdown = 60
                If AccountData.AccountDataAccess.CheckRecord(AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim()), connector.GetMySqlConnection()) Then
                    Dim registeredMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(19886), ResourceStrings.agff(4188))
                    registeredMsg.TopMost = True
                    registeredMsg.ShowDialog()
                    Exit Sub
                End If
                Dim sinceDate As DateTime
                sinceDate = AppCore.Settings2.StartTime.AddDays(-5)
                If Registration.RecordGateway.GetCountSinceDate(AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim()), AppCore.Settings2.Slot01, sinceDate, connector.GetMySqlConnection()) >= 5 Then
                    Dim dailyLimitMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(19926), ResourceStrings.agff(4188))
                    dailyLimitMsg.TopMost = True
                    dailyLimitMsg.ShowDialog()
                    Exit Sub
                End If
                sinceDate = AppCore.Settings2.StartTime.AddMinutes(-15)
                If Registration.RecordGateway.GetCountSinceDate(AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim()), AppCore.Settings2.Slot01, sinceDate, connector.GetMySqlConnection()) >= 1 Then
                    Dim waitMsg As New Dialogs.TitleDragForm(ResourceStrings.agff(19958), ResourceStrings.agff(4188))
                    waitMsg.TopMost = True
                    waitMsg.ShowDialog()
                    Exit Sub
                End If
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                ' RunWorkerAsync throws InvalidOperationException if the worker is already
                ' running, so a repeat click while busy is ignored.
                If Not BackgroundWorker1.IsBusy Then
                    Me.LoadingCircle1.Visible = True
                    Me.LoadingCircle1.Active = True
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
            connector.IsConnected()
        End If
    End Sub

    ''' <summary>
    ''' Converts the string to bytes with Encoding.Default, which is the system code page, so the
    ''' bytes for non-ASCII text depend on machine settings. It then hashes them with MD5 and
    ''' appends each byte formatted with resource format 19974. Bytes below 16 get an extra resource
    ''' prefix first. A non-string argument fails at DirectCast with InvalidCastException.
    ''' </summary>
    Public Shared Function ComputeMd5Hex(ByVal e As Object) As String
        Dim bytes As Byte() = Encoding.Default.GetBytes(DirectCast(e, String))
        Try
            Dim md5 As New MD5CryptoServiceProvider()
            Dim hash As Byte() = md5.ComputeHash(bytes)
            Dim result As String = ""
            For Each b As Byte In hash
                If b < 16 Then
                    result = result & ResourceStrings.agff(7612) & b.ToString(ResourceStrings.agff(19974))
                Else
                    result = result & b.ToString(ResourceStrings.agff(19974))
                End If
            Next
            Return result
        Catch ex As Exception
            ' The exception is rethrown unchanged, so callers see the original stack trace.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Each tick decrements the count and shows it in the note text. When it reaches zero, the
    ''' timer stops, the button is re-enabled and the idle note is restored. Starting from 60, this
    ''' takes 60 ticks.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        verifyCountdown = verifyCountdown - 1
        Me.CommandLink1.NoteText = ResourceStrings.agff(19980) & verifyCountdown.ToString() & ResourceStrings.agff(15272)
        If verifyCountdown = 0 Then
            Timer1.Enabled = False
            Me.CommandLink1.Enabled = True
            Me.CommandLink1.NoteText = ResourceStrings.agff(19794)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Timer1_Tick for the submit button: from 5 it re-enables after 5 ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        submitCountdown = submitCountdown - 1
        Me.CommandLink2.NoteText = ResourceStrings.agff(19996) & submitCountdown.ToString() & ResourceStrings.agff(15272)
        If submitCountdown = 0 Then
            Timer2.Enabled = False
            Me.CommandLink2.Enabled = True
            Me.CommandLink2.NoteText = ResourceStrings.agff(19808)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It sends ws.add one string made of the account text, the dtn key
    ''' and Slot01, joined by resource separator 20008, along with resource 20014. Only afterwards
    ''' does it store accountKey and accountText for CommandLink2_Click, so a throw in ws.add leaves
    ''' them unchanged.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Servicephp.BSService.Module1.ws.add(Me.MyTextBox1.Text.Trim() & ResourceStrings.agff(20008) & AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim()) & ResourceStrings.agff(20008) & AppCore.Settings2.Slot01, ResourceStrings.agff(20014))
        accountKey = AppCore.Settings2.dtn(Me.MyTextBox1.Text.Trim(), Me.MyTextBox1.Text.Trim())
        accountText = Me.MyTextBox1.Text.Trim()
    End Sub

    ''' <summary>
    ''' Runs after DoWork ends, whether or not it threw. e.Error is not read, so only the spinner is
    ''' reset.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.LoadingCircle1.Visible = False
        Me.LoadingCircle1.Active = False
    End Sub
End Class
End Namespace
