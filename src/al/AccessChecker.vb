Imports Localization

Namespace al
''' <summary>
''' The per-operator permission check that every screen makes before a job. Callers pass the
''' job's permission code and the logged-in operator's pair from Settings2.Slot09: gwk, the codes
''' ControlPanel.OptionsForm ticked for that operator, joined by the agff(15006) separator that it
''' splits them on again; and gwi, the operator's role. The administrator's role (agff(3330), the
''' role ControlPanel keeps for the administrator, who alone grants rights) passes every check.
''' </summary>
Friend NotInheritable Class AccessChecker
    Friend Shared Function edk(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
        If role = ResourceStrings.agff(3330) Then Return True
        Return Array.IndexOf(Split(rights, ResourceStrings.agff(15006)), code) >= 0
    End Function

    Friend Shared Function HasPermission(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
        Return edk(code, rights, role)
    End Function

    Friend Shared Function CheckPermission(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
        Return edk(code, rights, role)
    End Function

    Friend Shared Function CheckAccess(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
        Return edk(code, rights, role)
    End Function
End Class
End Namespace
