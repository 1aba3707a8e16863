Imports System.Reflection

Public Class ControlsTests
    Private Class ControlsForm
        Inherits Form
        Friend WithEvents CrystalButton1 As New Handlers.StyledButton With {.ButtonText = "登录", .Size = New Size(120, 36)}
        Friend CommandLink1 As New fq.CommandLinkButton With {.NoteText = "获取验证码", .Location = New Point(130, 0), .Size = New Size(120, 30)}
        Friend LoadingCircle1 As New eu.LoadingCircle With {.Location = New Point(260, 0), .Size = New Size(30, 30), .Active = True}
        Friend MyTextBox1 As New InputControls.CustomTextBox With {.Location = New Point(300, 0)}
        Friend TabControl1 As New i.TabControlHost With {.Location = New Point(0, 40), .Size = New Size(400, 200)}
        Friend validator1 As New Itboy.Components.Validator(New System.ComponentModel.Container())
        Friend Clicks As Integer

        Sub New()
            Controls.AddRange(New Control() {CrystalButton1, CommandLink1, LoadingCircle1, MyTextBox1, TabControl1})
            validator1.SetType(MyTextBox1, Itboy.Components.ValidationType.Required Or Itboy.Components.ValidationType.RegularExpression)
            validator1.SetRegularExpression(MyTextBox1, "1[0-9]{10}")
            ClientSize = New Size(420, 260)
        End Sub

        Private Sub CrystalButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
            Clicks += 1
        End Sub
    End Class

    <Fact>
    Public Sub FormWithTheControlsShowsItsTabPage()
        Using f As New ControlsForm()
            Dim page As k.BillingData = f.TabControl1.TabHost.AddPage(New Form With {.Text = "页一"})
            f.Show()
            Application.DoEvents()
            Assert.True(f.CrystalButton1.Visible AndAlso f.CommandLink1.Visible AndAlso f.LoadingCircle1.Visible)
            Assert.True(page.Visible AndAlso page.Form.Visible)
            Assert.Equal(f.TabControl1.DisplayRectangle, page.Bounds)
            page.Form.Close()
            Assert.Empty(f.TabControl1.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub ValidatorRefusesEmptyOrMismatchedAndAcceptsGoodText()
        Using f As New ControlsForm()
            Dim again As New TextBox()
            f.Controls.Add(again)
            f.validator1.SetType(again, Itboy.Components.ValidationType.Compare)
            f.validator1.SetComparedControl(again, f.MyTextBox1)
            f.validator1.SetCompareOperator(again, Itboy.Components.ValidationCompareOperator.Equal)
            f.Show()
            Assert.False(f.validator1.Validate())
            f.MyTextBox1.Text = "1380000000x"
            again.Text = f.MyTextBox1.Text
            Assert.False(f.validator1.Validate())
            f.MyTextBox1.Text = "13800000000"
            Assert.False(f.validator1.Validate())
            again.Text = "13800000000"
            Assert.True(f.validator1.Validate())
        End Using
    End Sub

    <Fact>
    Public Sub StyledButtonClickReachesMouseClickHandler()
        Using f As New ControlsForm()
            f.Show()
            Application.DoEvents()
            Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim at As New IntPtr((10 << 16) Or 10)
            For Each msg As Integer In {&H201, &H202}
                Dim m As Message = Message.Create(f.CrystalButton1.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), at)
                wndProc.Invoke(f.CrystalButton1, New Object() {m})
            Next
            Assert.Equal(1, f.Clicks)
        End Using
    End Sub
End Class
