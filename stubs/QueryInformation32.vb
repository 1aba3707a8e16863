' Stand-in for QueryInformation32.dll, an outside Windows library whose HearID32 reads this
' machine's hardware ids and gives them as one ANSI string of '|'-separated parts. The stand-in
' reads no hardware: it gives an empty string, so the login finds no id and makes one in the
' registry instead.
Friend Module QueryInformation32
    Private ReadOnly NoId As IntPtr = Runtime.InteropServices.Marshal.StringToHGlobalAnsi("")

    Friend Function HearID32() As IntPtr
        Return NoId
    End Function
End Module
