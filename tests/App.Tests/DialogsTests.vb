Imports Localization

Public Class DialogsTests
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
