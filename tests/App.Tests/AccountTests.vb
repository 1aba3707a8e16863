Imports AppCore

' Account, registration and updates: the forms the login and the main window open, with no
' central server reachable (its settings are hidden) and the sign-in stand-in refusing.
Public Class AccountTests
    <Fact>
    Public Sub RegistrationStepOneWantsSixDigitsAndStopsWithoutTheServer()
        Using notices As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) notice.Close())
            Using register As New ba.LicenseForm()
                register.Show()
                register.MyTextBox1.Text = "13800000000"
                register.CommandLink1.PerformClick()
                Assert.False(register.Timer1.Enabled)
                register.MyTextBox2.Text = "12345"
                register.CommandLink2.PerformClick()
                Assert.True(PumpUntil(Function() notices.Seen.Count = 1))
                register.MyTextBox2.Text = "123456"
                register.CommandLink2.PerformClick()
                ' The code's 5-second countdown runs; with no server the check goes no further.
                Assert.True(register.Timer2.Enabled)
                Assert.False(register.CommandLink2.Enabled)
                Assert.Equal(1, notices.Seen.Count)
                Assert.Empty(Application.OpenForms.OfType(Of bb.ReportContext)())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationStepTwoChecksTheCaptchaAndIsRefusedWithoutTheServer()
        Using notices As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) notice.Close())
            Using stepOne As New ba.LicenseForm(), stepTwo As New bb.ReportContext("13800000000", ba.LicenseForm.ComputeMd5Hex("123456"), stepOne)
                stepOne.Show()
                stepTwo.Show()
                Assert.False(stepOne.Visible)
                Assert.Equal("13800000000", stepTwo.MyTextBox1.Text)
                stepTwo.MyTextBox3.Text = "abc123"
                stepTwo.MyTextBox4.Text = "abc123"
                stepTwo.MyTextBox5.Text = "#"
                Dim shown As String = bb.ReportContext.yanzhengm
                stepTwo.CommandLink1.PerformClick()
                Assert.True(PumpUntil(Function() notices.Seen.Count = 1))
                Assert.Equal("验证码错误!", notices.Seen(0).Label1.Text)
                Assert.NotEqual(shown, bb.ReportContext.yanzhengm)
                stepTwo.MyTextBox5.Text = bb.ReportContext.yanzhengm
                stepTwo.CommandLink1.PerformClick()
                Assert.True(PumpUntil(Function() notices.Seen.Count = 2))
                Assert.Equal("错误", notices.Seen(1).Text)
                Assert.False(stepTwo.BackgroundWorker1.IsBusy)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PasswordChangeIsRefusedByTheSignInService()
        Using service = SignInServer.SignInService.Open(SignInServer.SignInService.Address)
            Using notices As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) notice.Close())
                Using change As New CaptchaForms.CaptchaForm()
                    change.Show()
                    change.MyTextBox1.Text = "old"
                    change.MyTextBox3.Text = "new"
                    change.MyTextBox4.Text = "new"
                    change.MyTextBox5.Text = CStr(CaptchaForms.CaptchaForm.CaptchaText)
                    change.CommandLink1.PerformClick()
                    Assert.True(PumpUntil(Function() notices.Seen.Count = 1))
                    Assert.Equal(SignInServer.SignInService.Refusal, notices.Seen(0).Label1.Text)
                    Assert.True(change.Visible)
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckFindsNoServerAndLeavesTheDownloadOff()
        Using updater As New App.Updater.UpdateForm()
            Dim checks As Integer = 0
            AddHandler updater.BackgroundWorker3.RunWorkerCompleted, Sub() checks += 1
            updater.Show()
            Assert.True(PumpUntil(Function() checks = 1))
            Assert.False(updater.CommandLink1.Enabled)
            Assert.False(updater.Timer3.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AboutWindowClosesFromBothItsButtons()
        Dim about As New cx.WelcomeForm()
        about.Show()
        Click(about.PngButton1)
        Assert.True(about.IsDisposed)
        about = New cx.WelcomeForm()
        about.Show()
        about.CommandLink1.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub
End Class
