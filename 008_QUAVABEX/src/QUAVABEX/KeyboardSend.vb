' Synthesizes key presses through the user32 keybd_event call so the program can send a key chord,
' used here to switch screens when more than one is attached.
Namespace QUAVABEX
Public Module KeyboardSend

    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    Private Const KEYEVENTF_EXTENDEDKEY = &H1
    Private Const KEYEVENTF_KEYUP = &H2

    ''' <summary>
    ''' Both helpers set the extended-key flag, and KeyUp adds the key-up flag.
    ''' </summary>
    Public Sub KeyDown(ByVal vKey As Keys)
        keybd_event(vKey, 0, KEYEVENTF_EXTENDEDKEY, 0)
    End Sub

    Public Sub KeyUp(ByVal vKey As Keys)
        keybd_event(vKey, 0, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)
    End Sub

    Public Sub SwitchScreens()
        'send win+left to switch to other screen
        If Screen.AllScreens.Count > 1 Then
            ' Keys are released in reverse order, so the modifiers stay held while Left goes down
            ' and up.
            KeyDown(Keys.LShiftKey)
            KeyDown(Keys.LWin)
            KeyDown(Keys.Left)
            KeyUp(Keys.Left)
            KeyUp(Keys.LWin)
            KeyUp(Keys.LShiftKey)
        End If
    End Sub

End Module
End Namespace
