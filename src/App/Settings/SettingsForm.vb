' A discount dialog for a sale total: the user either types a target amount, turned into a ratio
' of the total, or types a ratio directly. The result goes into a fresh Services.StartupTask held
' in AppCore.Settings2.Slot28, which is created on load and then filled by the OK handler.
Namespace App.Settings
Partial Class SettingsForm
    Dim dsum As Double
    Dim money As Integer

    ''' <summary>
    ''' The sale total that the whole-order discount applies to.
    ''' </summary>
    Public Sub New(ByVal total As Double)
        InitializeComponent()
        dsum = total
    End Sub

    Private Sub AddForm_disc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        AppCore.Settings2.Slot28 = New Services.StartupTask()
        ' money is never assigned, so it stays 0 and the total is shown as a whole number, e.g.
        ' 123.6 shows as "124".
        Label2.Text = Format(Math.Round(dsum, money), "0") & ""
    End Sub
    ''' <summary>
    ''' Setting DialogResult closes a modally shown form without an explicit Close.
    ''' </summary>
    Private Sub CrystalButton2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim rc As Boolean = RadioButton1.Checked
        If rc Then
            ' Val gives 0 for non-numeric text, so blank or bad input is rejected here.
            If Val(MyTextBox1.Text) > 0 Then
                CType(AppCore.Settings2.Slot28, Services.StartupTask).Counter = 1
                ' Counter 1 marks amount mode, and the ratio is the amount over the total; e.g.
                ' 150 on a 200 total gives 0.75.
                CType(AppCore.Settings2.Slot28, Services.StartupTask).Ratio = Math.Round(Val(MyTextBox1.Text) / dsum, 5)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
            Else
                Dim msgnew As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm("请正确填写折扣率！", "")
                msgnew.ShowDialog()
            End If
        Else
            ' Both bounds are inclusive, so 0 and 1 are accepted as they are; Counter 2 marks
            ' direct-ratio mode.
            Dim MO As Boolean = (Val(MyTextBox2.Text) >= 0 And Val(MyTextBox2.Text) <= 1)
            If MO Then
                CType(AppCore.Settings2.Slot28, Services.StartupTask).Counter = 2
                CType(AppCore.Settings2.Slot28, Services.StartupTask).Ratio = Val(MyTextBox2.Text)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
            Else
                Dim msgnew As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm("手动编辑的折扣率不能低于0；不能高于1！", "")
                msgnew.ShowDialog()
            End If
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            MyTextBox1.ReadOnly = False
            MyTextBox2.ReadOnly = True
        Else
            MyTextBox2.ReadOnly = True
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            MyTextBox1.ReadOnly = True
            MyTextBox2.ReadOnly = False
        Else
            MyTextBox2.ReadOnly = False
        End If
    End Sub
    ''' <summary>
    ''' KeyPreview, set on load, lets Escape reach this handler even while a text box has focus.
    ''' </summary>
    Private Sub FrmPriceModify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.DialogResult = System.Windows.Forms.DialogResult.No
            Close()
        End If
    End Sub
End Class
End Namespace
