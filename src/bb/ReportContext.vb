' Runs the second registration step. It shows the phone number from step 1 and draws a
' four-character image captcha. On submit it checks the form validator and the captcha, then uses
' a MySQL connection to refuse when three or more records match Settings2.Slot01 or when the
' phone's dtn value already exists. A request that passes goes to a BackgroundWorker: DoWork sends
' an "@"-joined payload to the web service and leaves the reply in r, which RunWorkerCompleted
' reads back on the UI thread. The captcha lives in the Shared field yanzhengm, so every instance
' of the form sees the latest one.
Imports MySql.Data.MySqlClient


Namespace bb
Partial Class ReportContext
    ''' <summary>
    ''' Holds either the web-service reply or the sentinel agff(20552). DoWork writes it and only
    ''' RunWorkerCompleted reads it, so the two never use it at the same time.
    ''' </summary>
    Dim r As String
    Public Shared yanzhengm As String = ""
    Dim num As String
    ''' <summary>
    ''' Holds the code hash passed to New, not a phone number; DoWork sends it unchanged as the
    ''' fourth payload field.
    ''' </summary>
    Dim tel As String
    Dim ownerForm As Form

    ''' <summary>
    ''' Step 2 of the registration, opened by step 1 (ba.LicenseForm) with the phone number, the
    ''' hash of the SMS code and step 1 itself, which Load hides.
    ''' </summary>
    Public Sub New(ByVal phone As String, ByVal codeHash As String, ByVal owner As Form)
        InitializeComponent()
        num = phone
        tel = codeHash
        ownerForm = owner
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        yanzhengm = yzm(4)
        creatingCodeImage(CStr(yanzhengm))
        Me.Show()
        ' Show runs before the owner is hidden, so one of the two windows stays on screen the
        ' whole time.
        ownerForm.Hide()
        MyTextBox1.Text = num
    End Sub

    Private Sub yzm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBox2.Click

        yanzhengm = yzm(4)
        creatingCodeImage(CStr(yanzhengm))
    End Sub

    ''' <summary>
    ''' 生成验证码
    ''' </summary>
    ''' <param name="codeNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function yzm(ByVal codeNum As Integer) As String
        Dim str As String = CaptchaForms.CaptchaForm.CaptchaChars
        ' The captcha alphabet is a comma-separated list; each pick is one list entry.
        Dim arrstr() As String = str.Split(New Char() {","c})
        Dim output As String = ""
        Dim temp As Integer = -1
        Dim rnd As New Random
        Dim i As Integer = 0
        Do While i < 4
            ' The first pass uses the default-seeded Random. Later passes reseed from the clock
            ' ticks, reduced modulo Int32.MaxValue so that CInt cannot overflow.
            If temp <> -1 Then
                Dim dt As DateTime = DateTime.Now
                Dim seed As Integer = CInt(dt.Ticks Mod 2147483647L)
                rnd = New Random(seed)
            End If
            ' Next(61) + 1 gives an index from 1 to 61, which the next check clamps to the last
            ' entry of the list.
            Dim num1 As Integer = rnd.Next(61) + 1
            If num1 > arrstr.Length - 1 Then
                num1 = arrstr.Length - 1
            End If
            ' A repeat of the previous pick replaces that pick rather than doubling it. With
            ' output "aB" and i = 2, drawing B again gives i = 1 and output "a", then "aB" and i =
            ' 2 again, so the loop runs once more.
            If temp = num1 Then
                i = i - 1
                output = Strings.Left(output, i)
            End If
            temp = num1
            output = output & arrstr(num1)
            i = i + 1
        Loop
        Return output
    End Function
    ''' <summary>
    ''' 验证码加载
    ''' </summary>
    ''' <param name="codeText"></param>
    ''' <remarks></remarks>
    Private Sub creatingCodeImage(ByVal codeText As String)
        ' The bitmap is 14 px wide per character, and glyphs are placed every 12 px from x = 3.
        ' Four characters give a 56 x 21 bitmap with the last glyph at x = 39.
        Dim Width As Integer = codeText.Length * 14

        Dim Height As Integer = 21
        Dim image As New Bitmap(Width, Height)

        Dim g As Graphics = Graphics.FromImage(image)
        Dim f As New Font("Arial", 10)

        Dim b As Brush = New SolidBrush(Color.Black)
        Dim red As Brush = New SolidBrush(Color.FromArgb(CType(166, Byte), CType(8, Byte), CType(8, Byte)))

        g.Clear(ColorTranslator.FromHtml("#FFFFFF"))
        Dim a, s As Integer

        Dim c = codeText.ToCharArray
        a = c.Length - 1
        For s = 0 To a
            ' Digits are drawn in dark red (166, 8, 8) and all other characters in black.
            If c(s) >= "0"c AndAlso c(s) <= "9"c Then

                g.DrawString(CStr(c(s).ToString), f, red, 3 + (s * 12), 3)
            Else

                g.DrawString(CStr(c(s).ToString), f, b, 3 + (s * 12), 3)
            End If
        Next
        Dim ms As New System.IO.MemoryStream()
        image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        ms.Dispose()
        g.Dispose()
        f.Dispose()
        b.Dispose()
        red.Dispose()

        ' The new bitmap is assigned before the old one is disposed, so the PictureBox never shows
        ' a disposed image.
        Dim oldImage As Image = pictureBox2.Image
        pictureBox2.Image = image
        If oldImage IsNot Nothing Then oldImage.Dispose()

    End Sub
    ''' <summary>
    ''' 提交事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CommandLink1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommandLink1.Click
        Dim result As Boolean
        result = validator1.Validate
        If result Then
            ' The comparison trims the input and ignores case, so " AB3X " matches "aB3x".
            If yanzhengm.ToLower = MyTextBox5.Text.Trim.ToLower Then
                Dim conn As New DataAccess9.DatabaseConnector(DataAccess9.DatabaseConnector.ConnectionMode.Mysql)
                ' The connector takes its settings from Slot13 before TryOpen is called.
                conn._mySqlSession.ApplyInfo(AppCore.Settings2.Slot13)
                Try
                If conn.TryOpen() Then
                    Dim count As Long = 0
                    count = AccountData.AccountDataAccess.CountByIdentifier(AppCore.Settings2.Slot01, conn.GetMySqlConnection())
                    ' Three or more records for Slot01 end the submission with a message and a
                    ' fresh captcha.
                    If count >= 3 Then
                        Dim msg As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(20444), "错误")
                        msg.TopMost = True
                        msg.ShowDialog()
                        yanzhengm = yzm(4)
                        creatingCodeImage(CStr(yanzhengm))
                        ' IsConnected is called on each exit from the Try block, including the
                        ' rethrow in Catch.
                        conn.IsConnected()
                        Exit Sub
                    End If
                    ' The lookup key is dtn of the trimmed phone number, passed as both arguments.
                    If AccountData.AccountDataAccess.CheckRecord(AppCore.Settings2.dtn(MyTextBox1.Text.Trim, MyTextBox1.Text.Trim), conn.GetMySqlConnection()) Then
                        Dim msg As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(20468), "错误")
                        msg.TopMost = True
                        msg.ShowDialog()
                        yanzhengm = yzm(4)
                        creatingCodeImage(CStr(yanzhengm))
                        conn.IsConnected()
                        Exit Sub
                    End If
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True

                    ' The IsBusy guard stops a second start while a submission is still running.
                    ' The inputs stay disabled until RunWorkerCompleted enables them again.
                    If BackgroundWorker1.IsBusy <> True Then
                        LoadingCircle1.Visible = True
                        LoadingCircle1.Active = True
                        CommandLink1.Enabled = False
                        MyTextBox3.Enabled = False
                        MyTextBox4.Enabled = False
                        MyTextBox5.Enabled = False
                        CommandLink1.NoteText = ho.ResourceStrings.agff(20488)

                        BackgroundWorker1.RunWorkerAsync()
                    End If
                Else
                    Dim msg As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(20512), "错误")
                    msg.TopMost = True
                    msg.ShowDialog()
                    yanzhengm = yzm(4)
                    creatingCodeImage(CStr(yanzhengm))
                End If
                Catch
                    conn.IsConnected()
                    Throw
                End Try
                conn.IsConnected()
            Else
                Dim msg As New Dialogs.TitleDragForm("验证码错误!", "错误")
                msg.TopMost = True
                msg.ShowDialog()
                yanzhengm = yzm(4)
                creatingCodeImage(CStr(yanzhengm))
            End If
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(
    ByVal sender As Object,
    ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            Dim result As String


            Dim encodedName As String = aj.Encoder.EncodeText(MyTextBox1.Text)
            encodedName = encodedName.Replace(ho.ResourceStrings.agff(13752), "")
            ' The payload fields, in order, are: phone, encoded phone, dtn(phone), code hash,
            ' trimmed MyTextBox3 text, dtn of that text, Slot01, and dtn(phone, agff(13504)).
            result = Servicephp.BSService.Module1.ws.add(MyTextBox1.Text & "@" & encodedName & "@" & AppCore.Settings2.dtn(MyTextBox1.Text, MyTextBox1.Text) & "@" & tel & "@" & MyTextBox3.Text.Trim & "@" & AppCore.Settings2.dtn(MyTextBox3.Text, MyTextBox3.Text) & "@" & AppCore.Settings2.Slot01 & "@" & AppCore.Settings2.dtn(MyTextBox1.Text, ho.ResourceStrings.agff(13504)), ho.ResourceStrings.agff(20524))
            r = result

        Catch ex As Exception
            ' Any exception, including one from the encoder, becomes the sentinel, which makes
            ' RunWorkerCompleted close the form.
            r = ho.ResourceStrings.agff(20552)
        End Try
    End Sub

    Private Sub BackgroundWorker1_RunFinish(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        LoadingCircle1.Visible = False
        LoadingCircle1.Active = False
        CommandLink1.Enabled = True
        MyTextBox3.Enabled = True
        MyTextBox4.Enabled = True
        MyTextBox5.Enabled = True
        CommandLink1.NoteText = "提交"
        ' The sentinel reply shows its message and closes the form without drawing a new captcha.
        If r = ho.ResourceStrings.agff(20552) Then
            Dim msg As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(20552), "错误")
            msg.TopMost = True
            msg.ShowDialog()
            Me.Close()
        Else
            ' Any other reply is shown as the message text and is followed by a new captcha.
            Dim msg As New Dialogs.TitleDragForm(r, "错误")
            msg.TopMost = True
            msg.ShowDialog()
            yanzhengm = yzm(4)
            creatingCodeImage(CStr(yanzhengm))
            ' Only the agff(20564) reply closes the form; any other reply leaves it open for
            ' another attempt.
            If r = ho.ResourceStrings.agff(20564) Then
                Me.Close()
            End If
        End If
    End Sub


End Class
End Namespace
