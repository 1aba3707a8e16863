' Runs a login window that checks its environment and connections first, then takes a user entry,
' phone number and captcha and opens the main form on success. Startup is a chain: Load enables
' Timer1, whose one-shot tick settles Settings2.Slot01 and starts BackgroundWorker1, and that
' worker's completion exits, offers a retry, or starts the reveal animation and BackgroundWorker3.
' DoLogin starts BackgroundWorker2, whose completion handler runs the account, license and shop
' checks on the UI thread. Workers hand results to their completion handlers through form fields,
' and every failed login draws a new captcha and re-enables the button.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports AppCore

Namespace aq
Friend Class QuickLoginForm
    ''' <summary>
    ''' Step counter for Timer2: values 0 to 3 each reveal one row of the form, and any higher value
    ''' stops the timer.
    ''' </summary>
    Dim x_Scan As Integer = 0
    ''' <summary>
    ''' Set by BackgroundWorker1 from opening the shared connector; read in its completion handler,
    ''' which runs only after DoWork has finished.
    ''' </summary>
    Dim shopDbConnected As Boolean
    Dim identityForm As Object
    ''' <summary>
    ''' Set by BackgroundWorker2 and read in its completion handler to choose between the full check
    ''' and an immediate failure tip.
    ''' </summary>
    Dim loginDbConnected As Boolean
    Dim checkCode As String
    Dim passWord As Object
    Dim resultoks As Object
    ''' <summary>
    ''' Keeps its earlier value, IntPtr.Zero at first, if HearID32 throws in Timer1_Tick.
    ''' </summary>
    Dim machineIdPtr As IntPtr
    ''' <summary>
    ''' Shared connection used by BackgroundWorker1; Load applies Settings2.Slot13 to it, and
    ''' BackgroundWorker1 applies it again if the title changes.
    ''' </summary>
    Dim connector As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
    Dim serverDbConnected As Boolean
    ''' <summary>
    ''' Filled by BackgroundWorker3; stays Nothing if the read throws, which makes its completion
    ''' handler return at once.
    ''' </summary>
    Dim shopTable As DataTable
    ''' <summary>
    ''' Decrypted credentials from DoLogin, reused by BackgroundWorker2 and its completion handler,
    ''' so DoLogin must set them before starting the worker.
    ''' </summary>
    Dim userNameText As String
    Dim passwordText As String
    ''' <summary>
    ''' Current captcha text, replaced each time a new image is drawn, so the user always checks
    ''' against the picture on screen.
    ''' </summary>
    Public Shared CaptchaCode As String = ""

    Private Sub QuickLoginForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The form stays unmovable until BackgroundWorker1 reports a working connection, when the
        ' completion handler sets Movable to True.
        HiddenBorderStyle = FormBorderStyle.FixedSingle
        connector._mySqlSession.ApplyInfo(Settings2.Slot13)
        Movable = False
        BsProgressBar1.Start()
        CaptchaCode = CreateCaptcha(4)
        DrawCaptcha(CaptchaCode)
        Label1.Text = ""
        Settings2.SyncConfigFiles()
        ' Timer1 disables itself on its first tick, so it runs the startup checks only once.
        Timer1.Enabled = True
    End Sub

    Private Sub StartLoginAnimation()
        LinkLabel1.Enabled = True
        LinkLabel2.Enabled = True
        ' Moves the panel 90 pixels left and swaps the progress bar for the login controls; the
        ' rows start hidden and Timer2 shows them.
        Panel1.Left = Panel1.Left - 90
        PngButton1.Visible = True
        BsProgressBar1.Stop()
        BsProgressBar1.Visible = False
        Label1.Visible = False
        Timer2.Enabled = True
        Timer2.Interval = 150
        Timer3.Enabled = True
        Timer3.Interval = 10
        ' The administrator entry is added first, so index 0 selects it; BackgroundWorker3 appends
        ' shop entries after it.
        ImagedComboBox1.Items.AddThumbnail(New Thumbnails.Thumbnail("管理员", AppResources.ImageResources.管理员))
        ImagedComboBox1.SelectedIndex = 0
        BackgroundWorker3.WorkerReportsProgress = True
        BackgroundWorker3.WorkerSupportsCancellation = True
        ' The IsBusy guard stops a second run if this method is reached while the worker is still
        ' loading.
        If Not BackgroundWorker3.IsBusy Then
            BackgroundWorker3.RunWorkerAsync()
        End If
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' At a 150 ms interval the four rows appear over about 600 ms; the fifth tick hits Case
        ' Else and stops the timer.
        Dim s As Integer = x_Scan

        Select Case s
            Case 0
                Label4.Visible = True
                ImagedComboBox1.Visible = True
            Case 1
                Label5.Visible = True
                MyTextBox1.Visible = True
            Case 2
                pictureBox2.Visible = True
                Label6.Visible = True
                MyTextBox2.Visible = True
            Case 3
                CrystalButton1.Visible = True
            Case Else
                Timer2.Enabled = False
        End Select
        x_Scan = x_Scan + 1
    End Sub

    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        ' Each 10 ms tick slides every visible row 10 pixels left until its main control is at 300
        ' or less; a control at 400 needs 10 ticks.
        If ImagedComboBox1.Left > 300 And ImagedComboBox1.Visible Then
            Label4.Left = Label4.Left - 10
            ImagedComboBox1.Left = ImagedComboBox1.Left - 10
        End If
        If MyTextBox1.Left > 300 And MyTextBox1.Visible Then
            Label5.Left = Label5.Left - 10
            MyTextBox1.Left = MyTextBox1.Left - 10
        End If
        If MyTextBox2.Left > 300 And MyTextBox2.Visible Then
            pictureBox2.Left = pictureBox2.Left - 10
            Label6.Left = Label6.Left - 10
            MyTextBox2.Left = MyTextBox2.Left - 10
        End If
        If CrystalButton1.Left > 300 And CrystalButton1.Visible Then
            CrystalButton1.Left = CrystalButton1.Left - 10
        End If
        ' Timer3 stops once the button, which is revealed last, has arrived.
        If CrystalButton1.Left <= 300 And CrystalButton1.Visible Then
            Timer3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The loop bound of 4 sets the code length. Index is rnd.Next(61) + 1, so it is 1 to 61 and
    ''' element 0 of the split list is never picked; a list with fewer elements clamps to its last
    ''' one.
    ''' </summary>
    Private Function CreateCaptcha(ByVal length As Integer) As String
        Dim allChars As String = CaptchaForms.CaptchaForm.CaptchaChars
        Dim chars() As String = allChars.Split(","c)
        Dim code As String = ""
        Dim lastIndex As Integer = -1
        Dim rnd As New Random()
        Dim count As Integer = 0
        Do While count < 4
            If lastIndex <> -1 Then
                ' Each pass after the first reseeds from the clock; passes within the same tick
                ' get the same seed and the same index, which the repeat rule below turns into a
                ' retry.
                Dim seed As Integer = CInt(DateTime.Now.Ticks Mod 2147483647L)
                rnd = New Random(seed)
            End If
            Dim index As Integer = rnd.Next(61) + 1
            If index > chars.Length - 1 Then
                index = chars.Length - 1
            End If
            ' Repeat rule: with code "aB" and B drawn again, count drops to 1, code becomes "a",
            ' then B is appended and count returns to 2. The string is unchanged and the loop
            ' draws again, so no character appears twice in a row.
            If lastIndex = index Then
                count = count - 1
                code = Strings.Left(code, count)
            End If
            lastIndex = index
            code = code & chars(index)
            count = count + 1
        Loop
        Return code
    End Function

    Private Sub DrawCaptcha(ByVal code As String)
        ' Each character is given 14 pixels of width; four characters give a 56 by 21 bitmap,
        ' drawn at x = 3, 15, 27 and 39.
        Dim imageWidth As Integer = code.Length * 14
        Dim bmp As New Bitmap(imageWidth, 21)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim captchaFont As New Font("", 10.0F)
        Dim blackBrush As Brush = New SolidBrush(Color.Black)
        Dim redBrush As Brush = New SolidBrush(Color.FromArgb(166, 8, 8))
        g.Clear(ColorTranslator.FromHtml(""))
        Dim chars() As Char = code.ToCharArray()
        For i As Integer = 0 To chars.Length - 1
            ' Digits are drawn with the red brush and every other character with black.
            If chars(i) >= "0"c AndAlso chars(i) <= "9"c Then
                g.DrawString(chars(i).ToString(), captchaFont, redBrush, 3 + i * 12, 3)
            Else
                g.DrawString(chars(i).ToString(), captchaFont, blackBrush, 3 + i * 12, 3)
            End If
        Next
        Dim ms As New System.IO.MemoryStream()
        bmp.Save(ms, ImageFormat.Jpeg)
        ms.Dispose()
        g.Dispose()
        captchaFont.Dispose()
        blackBrush.Dispose()
        redBrush.Dispose()
        ' The new bitmap goes into the PictureBox before the old one is disposed, so the control
        ' never shows a disposed image.
        Dim oldImage As Image = pictureBox2.Image
        pictureBox2.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking the image draws a fresh code.
    ''' </summary>
    Private Sub pictureBox2_Click(sender As Object, e As System.EventArgs) Handles pictureBox2.Click
        CaptchaCode = CreateCaptcha(4)
        DrawCaptcha(CaptchaCode)
    End Sub

    Private Sub ShowTip(ByVal message As String)
        Dim tipPanel As New App.Controls2.CaptionPanel()
        tipPanel.WriteCaption(message)
        Dim tipDropDown As New Dropdowns.ControlHostDropDown(tipPanel)
        ' Places the tip about 35 pixels above the user combo box, with form and control positions
        ' added to get screen coordinates.
        tipDropDown.Show(New Point(Me.Location.X + ImagedComboBox1.Location.X, Me.Location.Y + ImagedComboBox1.Location.Y - 35))
    End Sub

    Private Sub CrystalButton1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        DoLogin()
    End Sub

    ''' <summary>
    ''' Checks run in order: validator, selected user, phone number, stored credentials, captcha.
    ''' The first failure shows a tip or dialog and stops.
    ''' </summary>
    Private Sub DoLogin()
        If validator1.Validate() Then
            If ImagedComboBox1.Text.Trim() = "" Then
                ShowTip("")
                Return
            End If
            If MyTextBox1.Text.Trim() = "" Then
                ShowTip("手机号码不能为空")
                Return
            End If
            ' Both credential values come from the registry through DecryptValue and
            ' ReplaceTextInFile; both must be non-blank, otherwise the password dialog opens and
            ' the login stops.
            userNameText = Settings2.ReplaceTextInFile(Settings2.DecryptValue(Settings2.ReadRegistryStringC(), ""))
            passwordText = Settings2.ReplaceTextInFile(Settings2.DecryptValue(Settings2.ReadRegistryStringD(), ""))
            If userNameText.Trim() <> "" And passwordText.Trim() <> "" Then
                ' The captcha comparison ignores case and surrounding spaces.
                If CaptchaCode.ToLower() = MyTextBox2.Text.Trim().ToLower() Then
                    BackgroundWorker2.WorkerReportsProgress = True
                    BackgroundWorker2.WorkerSupportsCancellation = True
                    If Not BackgroundWorker2.IsBusy Then
                        ' The button stays disabled until BackgroundWorker2's completion handler
                        ' re-enables it on a failure, or the form closes on success.
                        CrystalButton1.Enabled = False
                        BackgroundWorker2.RunWorkerAsync()
                    End If
                Else
                    ShowTip("")
                    CaptchaCode = CreateCaptcha(4)
                    DrawCaptcha(CaptchaCode)
                End If
            Else
                Dim pwdForm As New PasswordDialogs.PasswordForm()
                pwdForm.TopMost = True
                pwdForm.ShowDialog()
                Return
            End If
        End If
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Close()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' The reply is split on '#', and Slot13 takes a new title only when there are exactly
            ' nine parts. If the call throws, Slot08 is cleared and the connection attempts below
            ' still run.
            Settings2.Slot08 = Servicephp.BSService.Module1.ws.add("", "")
            Dim parts As String() = Settings2.Slot08.Split("#"c)
            Try
                If parts.Length = 9 Then
                    Settings2.Slot13.SetTitle(parts(0))
                    connector._mySqlSession.ApplyInfo(Settings2.Slot13)
                End If
            Catch ex2 As Exception
            End Try
        Catch ex As Exception
            Settings2.Slot08 = ""
        End Try
        shopDbConnected = connector.TryOpen()
        ' The server date read through the shop connection becomes Settings2.StartTime, the
        ' reference time for the later license check.
        ReadServerDate(Settings2.StartTime, connector.GetMySqlConnection())
        serverDbConnected = Settings2.Slot12.TryOpen()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        connector.IsConnected()
        ' Without the Slot12 connection the process ends after the dialog, whatever the shop
        ' connection did.
        If Not serverDbConnected Then
            Dim tipForm As New Dialogs.TitleDragForm("", "")
            tipForm.StartPosition = FormStartPosition.CenterScreen
            tipForm.ShowDialog()
            End
        End If
        If shopDbConnected Then
            StartLoginAnimation()
            Focus()
            Movable = True
            TopMost = True
        Else
            Focus()
            Dim confirm As New App.Dialogs2.ConfirmDialog("", "")
            ' Confirming reruns BackgroundWorker1, and this handler runs again when it finishes,
            ' so the user can keep retrying until they decline and the process ends.
            If confirm.ShowDialog() = DialogResult.OK Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            Else
                End
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' A mismatch between the decoded file and checkCode hides the form and ends the process
        ' after the dialog.
        If aj.Encoder.DecodeFile(Application.StartupPath & "") <> checkCode Then
            Hide()
            Dim tipForm As New Dialogs.TitleDragForm("", "")
            tipForm.StartPosition = FormStartPosition.CenterScreen
            tipForm.ShowDialog()
            End
        End If
        Try
            machineIdPtr = HearID32()
        Catch ex As Exception
        End Try
        Dim machineId As String = Marshal.PtrToStringAnsi(machineIdPtr)
        Dim ids(0) As String
        ids = machineId.Split("|"c)
        ' Takes the first '|'-separated segment of exactly 17 characters as the machine
        ' identifier.
        For i As Integer = 0 To ids.Length - 1
            If ids(i) <> "" And Len(ids(i)) = 17 And ids(i) <> "" Then
                Settings2.Slot01 = ids(i)
                Exit For
            End If
        Next
        If Settings2.Slot01 <> "" Then
            ' When no such segment exists, the registry value is used instead; the value this
            ' method writes there has already passed through dtn, so both branches leave Slot01 in
            ' the same form.
            Settings2.Slot01 = Settings2.dtn(Settings2.Slot01, Settings2.Slot01)
        Else
            Settings2.Slot01 = Settings2.ReadRegistryStringE()
            If Settings2.Slot01.Trim() = "" Then
                Dim rnd As New Random()
                ' The upper bound of Random.Next is exclusive, so the fallback is a nine-digit
                ' number from 100000000 to 999999998.
                Dim number As Integer = rnd.Next(100000000, 999999999)
                Settings2.Slot01 = number.ToString()
                Settings2.WriteRegistryValueE(Settings2.dtn(Settings2.Slot01, Settings2.Slot01))
                Settings2.Slot01 = Settings2.ReadRegistryStringE()
                ' The value is read back after writing; if the registry still gives a blank, the
                ' process ends.
                If Settings2.Slot01.Trim() = "" Then
                    Hide()
                    Dim errorForm As New Dialogs.TitleDragForm("", "")
                    errorForm.StartPosition = FormStartPosition.CenterScreen
                    errorForm.ShowDialog()
                    End
                End If
            End If
        End If
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub ImagedComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ImagedComboBox1.KeyPress
        ' Enter moves focus along the fields: user, phone, captcha. On the captcha box it starts
        ' DoLogin, and Handled blocks the default key handling.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            MyTextBox1.Focus()
        End If
    End Sub

    Private Sub MyTextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            MyTextBox2.Focus()
        End If
    End Sub

    Private Sub MyTextBox2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox2.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            DoLogin()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim xin11 As New ba.LicenseForm()
        xin11.TopMost = True
        xin11.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the first column of row id '1'. On no row or any exception it returns False and leaves
    ''' serverDate unchanged; both callers ignore the result, so StartTime then keeps its earlier
    ''' value.
    ''' </summary>
    Private Function ReadServerDate(ByRef serverDate As Date, ByVal connection As MySqlConnection) As Boolean
        Try
            Dim sql As String = "SELECT riqi FROM san_riqi WHERE id = '1'"
            Dim cmd As New MySqlCommand(sql, connection)
            Dim reader As MySqlDataReader
            Dim cook As Boolean
            reader = cmd.ExecuteReader
            cook = reader.Read()
            If cook = True Then
                serverDate = reader.GetDateTime(0)
                reader.Close()
                Return True
            Else
                reader.Close()
                Return False
            End If
        Catch ex As System.Exception
            Return False
        End Try
    End Function

    Private Sub BackgroundWorker2_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Builds Slot14 from the stored credentials and opens a throwaway connection, only to
        ' learn whether they work; on success StartTime is taken from this database.
        Settings2.Slot14.BuildPath(Settings2.ReplaceTextInFile(userNameText.Trim()), Settings2.ReplaceTextInFile(passwordText.Trim()))
        Dim conn As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
        conn._mySqlSession.ApplyInfo(Settings2.Slot14)
        Dim opened As Boolean = conn.TryOpen()
        If opened Then
            loginDbConnected = True
            ReadServerDate(Settings2.StartTime, conn.GetMySqlConnection())
        Else
            loginDbConnected = False
        End If
        conn.IsConnected()
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If loginDbConnected Then
            ' Opens the Slot14 connection again on the UI thread, because the account, license and
            ' shop checks below use it together with form controls.
            Dim conn As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
            conn._mySqlSession.ApplyInfo(Settings2.Slot14)
            If conn.TryOpen() Then
                ' Slot04 and Slot05 hold the dtn form of the user name and password; the account
                ' record is looked up by Slot04, and its Password must equal Slot05.
                Settings2.Slot04 = Settings2.dtn(Settings2.ReplaceTextInFile(userNameText.Trim()), Settings2.ReplaceTextInFile(userNameText.Trim()))
                Settings2.Slot05 = Settings2.dtn(Settings2.ReplaceTextInFile(passwordText.Trim()), Settings2.ReplaceTextInFile(passwordText.Trim()))
                Settings2.Slot07 = Replace(aj.Encoder.EncodeText(Settings2.ReplaceTextInFile(userNameText.Trim())), Localization.ResourceStrings.agff(13752), "")
                Settings2.Slot03 = Settings2.ReplaceTextInFile(userNameText.Trim())
                Dim account As New UserAccounts.AccountInfo()
                account = CType(AccountData2.AccountRepository.MapRowToAccount(Settings2.Slot04, conn.GetMySqlConnection()), UserAccounts.AccountInfo)
                If account.ZhangHao <> "" And account.Password = Settings2.Slot05 Then
                    Dim license As New Licensing.LicenseInfo()
                    license = CType(App.Data.MySqlDataAccess.MapReaderToRecord(Settings2.Slot04, conn.GetMySqlConnection()), Licensing.LicenseInfo)
                    ' Only a record whose DianNaoShiBieMa is neither empty nor this machine's
                    ' Slot01 gets the time check. With a stored time of 10:00:00, a StartTime of
                    ' 10:00:20 is rejected, because 10:00:30 is not earlier; 10:00:40 passes.
                    If Not (license.DianNaoShiBieMa = Settings2.Slot01 Or license.DianNaoShiBieMa = "") Then
                        Dim lastLogin As DateTime = Nothing
                        lastLogin = CDate(Format(Convert.ToDateTime(license.DianNaoRiQi), ""))
                        If DateTime.Compare(lastLogin.AddSeconds(30), Settings2.StartTime) >= 0 Then
                            ShowTip("")
                            CaptchaCode = CreateCaptcha(4)
                            DrawCaptcha(CaptchaCode)
                            CrystalButton1.Enabled = True
                            conn.IsConnected()
                            Return
                        End If
                    End If
                    ' The shop check shows its own tip, so this path only redraws the captcha and
                    ' re-enables the button.
                    If Not CheckShopPassword() Then
                        CaptchaCode = CreateCaptcha(4)
                        DrawCaptcha(CaptchaCode)
                        CrystalButton1.Enabled = True
                        conn.IsConnected()
                        Return
                    End If
                    ' The license record is updated with this machine and StartTime if it exists,
                    ' otherwise inserted, before the main form opens.
                    If App.Data.MySqlDataAccess.ExistsInDatabase(Settings2.Slot04, conn.GetMySqlConnection()) Then
                        App.Data.MySqlDataAccess.SaveRecordWithDate(Settings2.Slot04, Settings2.Slot01, Settings2.StartTime, conn.GetMySqlConnection())
                    Else
                        Dim record As New Licensing.LicenseInfo()
                        record.ZhangHao = Settings2.Slot04
                        record.DianNaoShiBieMa = Settings2.Slot01
                        record.DianNaoRiQi = Format(Settings2.StartTime, "")
                        App.Data.MySqlDataAccess.AddParametersFromObject(record, conn.GetMySqlConnection())
                    End If
                    conn.IsConnected()
                    ' Shows the main form before closing this one.
                    My.Forms.BSForm.Show()
                    Close()
                Else
                    ShowTip("")
                    CaptchaCode = CreateCaptcha(4)
                    DrawCaptcha(CaptchaCode)
                    CrystalButton1.Enabled = True
                End If
            Else
                ShowTip("")
                CaptchaCode = CreateCaptcha(4)
                DrawCaptcha(CaptchaCode)
                CrystalButton1.Enabled = True
            End If
            conn.IsConnected()
        Else
            ShowTip("")
            CaptchaCode = CreateCaptcha(4)
            DrawCaptcha(CaptchaCode)
            CrystalButton1.Enabled = True
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim xin12 As New PasswordDialogs.PasswordForm()
        xin12.TopMost = True
        xin12.ShowDialog()
    End Sub

    Private Sub BackgroundWorker3_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Try
            ' Any exception leaves shopTable as Nothing, and the completion handler then adds no
            ' shop entries.
            shopTable = Database.OleDbRecordAccess.GetDataTable()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        Dim newRow As DataRow
        If shopTable Is Nothing Then Return
        ' Columns 0 to 8 fill gwd to gwl. The Try covers one row, so a row whose first column
        ' fails CLng is skipped and the rest are still listed.
        For i As Integer = 0 To shopTable.Rows.Count - 1
            newRow = shopTable.NewRow()
            Dim shop As New bi.AppSettings()
            Try
                shop.gwd = CLng(Convert.ToString(shopTable.Rows(i)(0).ToString()))
                shop.gwe = Convert.ToString(shopTable.Rows(i)(1).ToString())
                shop.gwf = Convert.ToString(shopTable.Rows(i)(2).ToString())
                shop.gwg = Convert.ToString(shopTable.Rows(i)(3).ToString())
                shop.gwh = Convert.ToString(shopTable.Rows(i)(4).ToString())
                shop.gwi = Convert.ToString(shopTable.Rows(i)(5).ToString())
                shop.gwj = Convert.ToString(shopTable.Rows(i)(6).ToString())
                shop.gwk = Convert.ToString(shopTable.Rows(i)(7).ToString())
                shop.gwl = Convert.ToString(shopTable.Rows(i)(8).ToString())
                ' Rows with an empty gwf are not listed; the icon depends on whether gwi is empty.
                If shop.gwf <> "" Then
                    If shop.gwi = "" Then
                        ImagedComboBox1.Items.AddThumbnail(New Thumbnails.Thumbnail("" & shop.gwf, AppResources.ImageResources.店长))
                    Else
                        ImagedComboBox1.Items.AddThumbnail(New Thumbnails.Thumbnail("" & shop.gwf, AppResources.ImageResources.店员))
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
        ' With no shop rows, the phone box is cleared when the stored administrator record has gwf
        ' "管理员" and an empty gwh.
        If shopTable.Rows.Count = 0 Then
            Dim admin As New bi.AppSettings()
            admin = CType(Database.OleDbRecordAccess.ReadRecord("管理员"), bi.AppSettings)
            If admin.gwf = "管理员" And admin.gwh = "" Then
                MyTextBox1.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread from BackgroundWorker2's completion handler. On success it stores the
    ''' matching local record in Slot09 and its gwh in Slot06; on failure it shows a tip and returns
    ''' False.
    ''' </summary>
    Private Function CheckShopPassword() As Boolean
        Label4.Visible = False
        If ImagedComboBox1.Text = "管理员" Then
            If MyTextBox1.Text = "" Then
                ShowTip("手机号码不能为空")
                Return False
            ElseIf Database.OleDbRecordAccess.QueryRecordExists("管理员", MyTextBox1.Text) Then
                Settings2.Slot09 = Database.OleDbRecordAccess.ReadRecord("管理员")
                Settings2.Slot06 = CType(Settings2.Slot09, bi.AppSettings).gwh
                Return True
            Else
                ShowTip("")
                Return False
            End If
        Else
            If MyTextBox1.Text = "" Then
                ShowTip("手机号码不能为空")
                Return False
            End If
            Dim shopName As String = ""
            ' A shop entry is listed as its shop name, so the whole text is the name. The
            ' administrator entry is matched in the branch above and never reaches this line.
            shopName = ImagedComboBox1.Text
            If Database.OleDbRecordAccess.QueryRecordExists(shopName, MyTextBox1.Text) Then
                Settings2.Slot09 = Database.OleDbRecordAccess.ReadRecord(shopName)
                Settings2.Slot06 = CType(Settings2.Slot09, bi.AppSettings).gwh
                Return True
            Else
                ShowTip("")
                Return False
            End If
        End If
    End Function
End Class
End Namespace
