' Stand-in for the Windows user32 GetDC call, which Mono does not have: the visualisation plugins
' that draw on the device context are renderer stand-ins, so the window's handle stands for it.
Module User32
    Public Function GetDC(ByVal hwnd As IntPtr) As IntPtr
        Return hwnd
    End Function
End Module
