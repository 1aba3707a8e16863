Imports System.Reflection
Imports AppCore

' The start: the login window aq.QuickLoginForm as My.Application opens it.
Public Class LoginTests
    Inherits ScreenDriver

    <Fact>
    Public Sub StartStopsAtTheIntegrityGateItsHiddenFileCannotPass()
        Settings2.Slot01 = ""
        Settings2.Slot08 = ""
        Using login As New aq.QuickLoginForm()
            login.Show()
            ' The licence file's name is hidden, so the gate reads the program folder and fails
            ' there: no machine id is made and no server is asked.
            Dim failure As Exception = Nothing
            Try
                PumpUntil(Function() Not login.Timer1.Enabled, 10000)
            Catch ex As Exception
                failure = ex
            End Try
            Assert.IsType(Of UnauthorizedAccessException)(failure)
            Assert.Contains("aj.Encoder.DecodeFile", failure.StackTrace)
            Assert.Equal("", Settings2.Slot01)
            Assert.Equal("", Settings2.Slot08)
        End Using
    End Sub

    <Fact>
    Public Sub BehindTheGateTheHandshakeIsRefusedAndTheStartEndsAtItsOwnRefusal()
        Settings2.Slot01 = "123456789"
        Using service = SignInServer.SignInService.Open(SignInServer.SignInService.Address)
            Using refusals As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) Throw New StopHere())
                Using login As New aq.QuickLoginForm()
                    login.Show()
                    login.Timer1.Enabled = False
                    login.BackgroundWorker1.RunWorkerAsync()
                    ' The local database's name is hidden, so the sequence ends at its refusal,
                    ' whose OK would end the program: the test stops there.
                    Assert.True(PumpUntil(Function() refusals.Seen.Count > 0, 60000))
                    CloseUnwound(refusals.Seen(0))
                    Assert.Equal(SignInServer.SignInService.Refusal, Settings2.Slot08)
                    Assert.False(login.ImagedComboBox1.Visible)
                    Assert.False(login.LinkLabel1.Enabled)
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ShopBoxPaintsItsItemsWithTheirBlankPreviews()
        UseDatabase()
        Using login As New aq.QuickLoginForm()
            login.Show()
            login.Timer1.Enabled = False
            ' Where the start ends behind the gate: the administrator entry, then the shop list,
            ' whose query is hidden (its reader shows the error, answered here); its rows are
            ' handed to the list's completion as the query would give them, a manager and a clerk.
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
            GetType(aq.QuickLoginForm).GetMethod("StartLoginAnimation", flags).Invoke(login, Nothing)
            Answering(Sub() PumpUntil(Function() Not login.BackgroundWorker3.IsBusy))
            Pump(100)
            Dim shops As New DataTable()
            For i As Integer = 0 To 8
                shops.Columns.Add()
            Next
            shops.Rows.Add("1", "", "一店", "", "", "", "", "", "")
            shops.Rows.Add("2", "", "二店", "", "", "店员", "", "", "")
            GetType(aq.QuickLoginForm).GetField("shopTable", flags).SetValue(login, shops)
            GetType(aq.QuickLoginForm).GetMethod("BackgroundWorker3_RunWorkerCompleted", flags).Invoke(login, {login.BackgroundWorker3, New ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False)})
            Dim box As ComboBox = login.ImagedComboBox1
            Assert.Equal({"管理员", "一店", "二店"}, box.Items.Cast(Of Object).Select(Function(item) item.ToString()))
            Using canvas As New Bitmap(200, 100), g As Graphics = Graphics.FromImage(canvas)
                For index As Integer = 0 To box.Items.Count - 1
                    GetType(ComboBox).GetMethod("OnDrawItem", flags).Invoke(box, {New DrawItemEventArgs(g, box.Font, New Rectangle(0, 0, 200, box.ItemHeight), index, DrawItemState.None)})
                Next
            End Using
        End Using
    End Sub

    ' The login fields as the start leaves them revealed: the administrator entry chosen, a phone.
    Private Shared Function LoginWindow(ByVal phone As String) As aq.QuickLoginForm
        Dim login As New aq.QuickLoginForm()
        login.ImagedComboBox1.Items.AddThumbnail(New Thumbnails.Thumbnail("管理员", Nothing))
        login.ImagedComboBox1.SelectedIndex = 0
        login.MyTextBox1.Text = phone
        Return login
    End Function

    <Fact>
    Public Sub CaptchaIsDrawnFromTheOneListAndAClickMakesANewOne()
        Using login As aq.QuickLoginForm = LoginWindow("")
            Dim picture As PictureBox = CType(GetType(aq.QuickLoginForm).GetProperty("pictureBox2", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(login), PictureBox)
            Dim shown As String = aq.QuickLoginForm.CaptchaCode
            Click(picture)
            Dim code As String = aq.QuickLoginForm.CaptchaCode
            Assert.NotEqual(shown, code)
            Assert.Equal(4, code.Length)
            Assert.All(code, Sub(c) Assert.Contains(c.ToString(), CaptchaForms.CaptchaForm.CaptchaChars.Split(","c)))
            Assert.Equal(New Size(56, 21), picture.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub PhoneGetsTheCodesOwnMessageWhenEmptyOrWrongAndNothingStarts()
        Using login As aq.QuickLoginForm = LoginWindow("")
            Dim attempts As Integer = 0
            AddHandler login.BackgroundWorker2.DoWork, Sub() attempts += 1
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
            Dim validator As Object = GetType(aq.QuickLoginForm).GetProperty("validator1", flags).GetValue(login)
            Dim errors As ErrorProvider = CType(validator.GetType().GetField("_errors", flags).GetValue(validator), ErrorProvider)
            Click(login.CrystalButton1)
            Assert.Equal("手机号码不能为空", errors.GetError(login.MyTextBox1))
            ' The phone pattern was emptied in the source, so every number is refused by it.
            login.MyTextBox1.Text = "13800000000"
            Click(login.CrystalButton1)
            Assert.Equal("手机号码不符合国家规定，请输入11位数手机号码", errors.GetError(login.MyTextBox1))
            Assert.Equal(0, attempts)
            Assert.Empty(Application.OpenForms.OfType(Of PasswordDialogs.PasswordForm)())
        End Using
    End Sub
End Class
