Imports AppCore

' Account, registration and updates: the forms the login and the main window open, with no
' central server reachable (its settings are hidden) and the sign-in stand-in refusing.
Public Class AccountTests
    Inherits ScreenDriver

    <Fact>
    Public Sub RegistrationStepOneRefusesEveryPhoneByItsHiddenPattern()
        Using register As New ba.LicenseForm()
            register.Show()
            register.MyTextBox1.Text = "13800000000"
            register.MyTextBox2.Text = "123456"
            register.MyTextBox2.Focus()
            register.CommandLink1.PerformClick()
            Assert.Same(register.MyTextBox1, register.ActiveControl)
            Assert.False(register.Timer1.Enabled)
            register.MyTextBox2.Focus()
            register.CommandLink2.PerformClick()
            Assert.Same(register.MyTextBox1, register.ActiveControl)
            Assert.False(register.Timer2.Enabled)
            Assert.True(register.CommandLink2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationStepTwoShowsThePhoneAndRefusesItsHiddenPatterns()
        Using stepOne As New ba.LicenseForm(), stepTwo As New bb.ReportContext("13800000000", ba.LicenseForm.ComputeMd5Hex("123456"), stepOne)
            stepOne.Show()
            stepTwo.Show()
            Assert.False(stepOne.Visible)
            Assert.Equal("13800000000", stepTwo.MyTextBox1.Text)
            stepTwo.MyTextBox3.Text = "abc123"
            stepTwo.MyTextBox4.Text = "abc123"
            stepTwo.MyTextBox5.Text = bb.ReportContext.yanzhengm
            Dim shown As String = bb.ReportContext.yanzhengm
            stepTwo.MyTextBox5.Focus()
            stepTwo.CommandLink1.PerformClick()
            Assert.Same(stepTwo.MyTextBox1, stepTwo.ActiveControl)
            Assert.Equal(shown, bb.ReportContext.yanzhengm)
            Assert.False(stepTwo.BackgroundWorker1.IsBusy)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordChangeIsRefusedByTheSignInService()
        Using service = SignInServer.SignInService.Open(SignInServer.SignInService.Address)
            Using notices As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) notice.Close())
                Using change As New CaptchaForms.CaptchaForm()
                    change.Show()
                    ' A password is refused by its hidden pattern, with the form's message.
                    change.MyTextBox1.Text = "old"
                    Dim shown As String = CStr(CaptchaForms.CaptchaForm.CaptchaText)
                    change.MyTextBox5.Text = shown
                    change.CommandLink1.PerformClick()
                    Assert.True(PumpUntil(Function() notices.Seen.Count = 1))
                    Assert.NotEqual(shown, CStr(CaptchaForms.CaptchaForm.CaptchaText))
                    ' Left empty, the boxes pass, and the change goes to the service, which refuses.
                    change.MyTextBox1.Text = ""
                    change.MyTextBox5.Text = CStr(CaptchaForms.CaptchaForm.CaptchaText)
                    change.CommandLink1.PerformClick()
                    Assert.True(PumpUntil(Function() notices.Seen.Count = 2))
                    Assert.Equal(SignInServer.SignInService.Refusal, notices.Seen(1).Label1.Text)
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
