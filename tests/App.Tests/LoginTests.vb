Imports System.Reflection
Imports AppCore

' The start: the login window aq.QuickLoginForm as My.Application opens it.
Public Class LoginTests
    <Fact>
    Public Sub StartSequenceRunsToTheCodesOwnRefusal()
        Settings2.Slot01 = ""
        Using service = SignInServer.SignInService.Open(SignInServer.SignInService.Address)
            Using refusals As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) Throw New StopHere())
                Using login As New aq.QuickLoginForm()
                    login.Show()
                    ' The local database's name is hidden, so the sequence ends at its refusal,
                    ' whose OK would end the program: the test stops there.
                    Assert.True(PumpUntil(Function() refusals.Seen.Count > 0, 60000))
                    CloseUnwound(refusals.Seen(0))
                    Assert.NotEqual("", Settings2.Slot01)
                    Assert.Equal(SignInServer.SignInService.Refusal, Settings2.Slot08)
                    Assert.False(login.ImagedComboBox1.Visible)
                    Assert.False(login.LinkLabel1.Enabled)
                End Using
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
    Public Sub WrongCaptchaIsRefusedBeforeAnySignInAndTheRightOneTriesTheServer()
        ' The server account stored as the password window stores it.
        Settings2.WriteRegistryValueC(Settings2.EncryptValue("13800000000", ""))
        Settings2.WriteRegistryValueD(Settings2.EncryptValue("secret", ""))
        Try
            Using login As aq.QuickLoginForm = LoginWindow("13800000000")
                Dim attempts As Integer = 0
                AddHandler login.BackgroundWorker2.RunWorkerCompleted, Sub() attempts += 1
                Dim shown As String = aq.QuickLoginForm.CaptchaCode
                login.MyTextBox2.Text = "#" & shown
                Click(login.CrystalButton1)
                Pump(300)
                Assert.Equal(0, attempts)
                Assert.NotEqual(shown, aq.QuickLoginForm.CaptchaCode)
                login.MyTextBox2.Text = aq.QuickLoginForm.CaptchaCode.ToLower()
                shown = aq.QuickLoginForm.CaptchaCode
                Click(login.CrystalButton1)
                Assert.False(login.CrystalButton1.Enabled)
                ' No server takes the account, so the login is refused and may be tried again.
                Assert.True(PumpUntil(Function() login.CrystalButton1.Enabled))
                Assert.Equal(1, attempts)
                Assert.NotEqual(shown, aq.QuickLoginForm.CaptchaCode)
            End Using
        Finally
            Settings2.WriteRegistryValueC("")
            Settings2.WriteRegistryValueD("")
        End Try
    End Sub

    <Fact>
    Public Sub EmptyPhoneGetsTheCodesOwnMessageAndNothingStarts()
        Using login As aq.QuickLoginForm = LoginWindow("")
            Dim attempts As Integer = 0
            AddHandler login.BackgroundWorker2.DoWork, Sub() attempts += 1
            Click(login.CrystalButton1)
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
            Dim validator As Object = GetType(aq.QuickLoginForm).GetProperty("validator1", flags).GetValue(login)
            Dim errors As ErrorProvider = CType(validator.GetType().GetField("_errors", flags).GetValue(validator), ErrorProvider)
            Assert.Equal("手机号码不能为空", errors.GetError(login.MyTextBox1))
            Assert.Equal(0, attempts)
        End Using
    End Sub
End Class
