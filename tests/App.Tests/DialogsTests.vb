Imports System.Reflection
Imports AppCore
Imports Localization

' Mono's Windows Forms is not safe for forms on several test threads at once (a modal dialog's
' loop disturbed another class's form), so the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DialogsTests
    ' Shows the dialog modally, as its callers do, and answers it once it is on screen.
    Private Shared Function Answer(ByVal dialog As Form, ByVal act As Action) As DialogResult
        AddHandler dialog.Shown, Sub() dialog.BeginInvoke(act)
        Using dialog
            Return dialog.ShowDialog()
        End Using
    End Function

    Private Shared Sub MouseClick(ByVal target As Control)
        Dim onMouseClick As MethodInfo = GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        onMouseClick.Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub TitleBarDialogAnswersOkWithItsDiscountAndCancelFromTheTitleBar()
        Dim discount As New App.Settings.SettingsForm(200)
        Assert.Equal(DialogResult.OK, Answer(discount, Sub()
                                                           discount.MyTextBox1.Text = "20"
                                                           MouseClick(discount.CrystalButton1)
                                                       End Sub))
        Assert.Equal(1, CType(Settings2.Slot28, Services.StartupTask).Counter)
        Assert.Equal(0.1, CType(Settings2.Slot28, Services.StartupTask).Ratio)
        Dim closed As New App.Settings.SettingsForm(200)
        Dim titleBar As App.Ui.TitleBarForm = closed
        Assert.Equal(DialogResult.Cancel, Answer(closed, Sub() MouseClick(titleBar.PngButton1)))
    End Sub

    <Fact>
    Public Sub ConfirmDialogShowsItsQuestionAndAnswersOkOrNo()
        Dim confirm As New App.Dialogs2.ConfirmDialog("删除这条记录？", "确认")
        Assert.Equal("删除这条记录？", confirm.Label1.Text)
        Assert.Equal(DialogResult.OK, Answer(confirm, Sub() confirm.CommandLink1.PerformClick()))
        Dim refused As New App.Dialogs2.ConfirmDialog("删除这条记录？", "确认")
        Assert.Equal(DialogResult.No, Answer(refused, Sub() refused.CommandLink2.PerformClick()))
    End Sub

    <Fact>
    Public Sub TitleDragFormAnswersOkAndAnyOtherCloseIsNotOk()
        Dim notice As New Dialogs.TitleDragForm("保存成功！", "提示")
        Assert.Equal(DialogResult.OK, Answer(notice, Sub() notice.CommandLink1.PerformClick()))
        Dim dismissed As New Dialogs.TitleDragForm("保存成功！", "提示")
        Assert.Equal(DialogResult.No, Answer(dismissed, Sub() dismissed.Close()))
    End Sub

    <Fact>
    Public Sub PermissionFollowsTheOperatorsCodesAndTheAdministratorPasses()
        ' The operator record as the login leaves it in Settings2.Slot09: gwk the ticked codes,
        ' gwi the role.
        Dim clerk As New bi.AppSettings()
        clerk.gwf = "店员甲"
        clerk.gwk = "商品资料"
        clerk.gwi = "店员"
        Assert.True(al.AccessChecker.edk("商品资料", clerk.gwk, clerk.gwi))
        Assert.False(al.AccessChecker.HasPermission("会员管理", clerk.gwk, clerk.gwi))
        Assert.True(al.AccessChecker.CheckPermission("会员管理", "", ResourceStrings.agff(3330)))
    End Sub
End Class
