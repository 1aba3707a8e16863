' Stand-in for the program's user32 declarations (Interop.NativeMethods), which Skin.SkinnedForm
' calls. Windows DLLs are not here: these members do what managed code can and nothing where
' there is no equivalent (the window class style and the window manager's move loop).
Namespace Interop
    Friend NotInheritable Class NativeMethods
        ''' <summary>SetClassLong: the class style has no managed equivalent; returns 0.</summary>
        Public Shared Function SetClassLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
            Return 0
        End Function

        ''' <summary>ReleaseCapture: releases the mouse capture of the control that holds it.</summary>
        Public Shared Function ReleaseCapture() As Boolean
            For Each f As Form In Application.OpenForms
                If f.Capture Then f.Capture = False
            Next
            Return True
        End Function

        ''' <summary>SendMessage: the only message sent is WM_SYSCOMMAND with SC_MOVE, the window
        ''' manager's move loop, which has no managed equivalent; returns 0.</summary>
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            Return 0
        End Function
    End Class
End Namespace
