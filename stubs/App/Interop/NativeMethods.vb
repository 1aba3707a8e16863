' Stand-in for the program's user32/gdi32 declarations (App.Interop.NativeMethods), which
' App.Windows.BorderlessForm calls to paint its layered shadow window. Windows DLLs are not here:
' device contexts and window styles have no managed equivalent, so those members do nothing and
' return empty handles; UpdateLayeredWindow applies the blend's constant alpha as the form's
' Opacity, the part of it that managed code can do, and keeps a fully transparent window unshown.
Namespace App.Interop
    Friend NotInheritable Class NativeMethods
        Public Structure WindowSize
            Public cx As Integer
            Public cy As Integer
            Public Sub New(ByVal width As Integer, ByVal height As Integer)
                cx = width
                cy = height
            End Sub
        End Structure

        Public Structure WindowPoint
            Public x As Integer
            Public y As Integer
            Public Sub New(ByVal px As Integer, ByVal py As Integer)
                x = px
                y = py
            End Sub
        End Structure

        ''' <summary>BLENDFUNCTION.</summary>
        Public Structure NativeOptions
            Public BlendOp As Byte
            Public BlendFlags As Byte
            Public SourceConstantAlpha As Byte
            Public AlphaFormat As Byte
        End Structure

        Public Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
            Return 0
        End Function

        Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
            Return 0
        End Function

        Public Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
            Return IntPtr.Zero
        End Function

        Public Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
            Return 0
        End Function

        Public Shared Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr
            Return IntPtr.Zero
        End Function

        Public Shared Function DeleteDC(ByVal hdc As IntPtr) As Boolean
            Return True
        End Function

        Public Shared Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
            Return IntPtr.Zero
        End Function

        Public Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
            Return True
        End Function

        Public Shared Function UpdateLayeredWindow(ByVal hwnd As IntPtr, ByVal hdcDst As IntPtr, ByRef pptDst As WindowPoint, ByRef psize As WindowSize, ByVal hdcSrc As IntPtr, ByRef pprSrc As WindowPoint, ByVal crKey As Integer, ByRef pblend As NativeOptions, ByVal dwFlags As Integer) As Boolean
            Dim target As Form = TryCast(Control.FromHandle(hwnd), Form)
            If target Is Nothing Then Return False
            target.Opacity = pblend.SourceConstantAlpha / 255
            RemoveHandler target.VisibleChanged, AddressOf KeepTransparentUnshown
            AddHandler target.VisibleChanged, AddressOf KeepTransparentUnshown
            Return True
        End Function

        ' A layered window at alpha 0 shows nothing and lets every click through. Where the window
        ' system shows no transparency (X11 without a compositor) such a window would cover its
        ' owner, so it stays unshown while its opacity is 0.
        Private Shared Sub KeepTransparentUnshown(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Form = DirectCast(sender, Form)
            If target.Visible AndAlso target.Opacity = 0 Then target.BeginInvoke(New MethodInvoker(AddressOf target.Hide))
        End Sub
    End Class
End Namespace
