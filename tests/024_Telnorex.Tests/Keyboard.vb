Imports System.Windows.Forms

' Keys typed into a box as a keyboard-wedge card reader does: key down, character, key up for each
' digit and then Enter, through the box's own message handling (Mono's TextBox makes Enter LF).
Public Module Keyboard
    Public Sub TypeLine(box As TextBox, text As String)
        Dim wndproc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each ch In text & vbCr
            Dim vk = If(ch = vbCr, 13, AscW(ch))
            For Each m In {Message.Create(box.Handle, &H100, New IntPtr(vk), IntPtr.Zero), Message.Create(box.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero), Message.Create(box.Handle, &H101, New IntPtr(vk), IntPtr.Zero)}
                wndproc.Invoke(box, {m})
            Next
        Next
        Application.DoEvents()
    End Sub
End Module
