' Stand-in for the Windows user32 GetDC and ReleaseDC calls, which Mono does not have: the
' visualisation plugins that draw on the device context are renderer stand-ins, so the window's
' handle stands for it, and there is nothing to release.
Module User32
    Public Function GetDC(ByVal hwnd As IntPtr) As IntPtr
        Return hwnd
    End Function

    Public Function ReleaseDC(ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer
        Return 1
    End Function
End Module
