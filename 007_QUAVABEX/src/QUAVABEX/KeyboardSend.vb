Option Strict Off

Namespace QUAVABEX
Public Module KeyboardSend

    ' ********************************************************************************************
    ' Routine:          KeyboardSend                               (Module)
    ' Description:      This module contains routines for programmatically 
    '                   sending keyboard keys.
    ' ********************************************************************************************

    ' ********************************************************************************************
    '   Module Constants
    ' ********************************************************************************************
    Private Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Private Const KEYEVENTF_KEYUP As Integer = &H2

    ' ********************************************************************************************
    '   Module API Calls
    ' ********************************************************************************************
    Private Declare Sub keybd_event Lib "user32" _
        (ByVal bVk As Byte, _
        ByVal bScan As Byte, _
        ByVal dwFlags As Integer, _
        ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' Presses the key through keybd_event. Keys values above 255, such as the modifier flags
    ''' Keys.Shift or Keys.Control, do not fit the Byte parameter and raise an overflow.
    ''' </summary>
    Public Sub KeyDown(ByVal vKey As Keys)

        ' Routine:      KeyDown                            (Module KeyboardSend)
        ' Description:  Sends the "Key Down" keystroke.

        keybd_event(vKey, 0, KEYEVENTF_EXTENDEDKEY, 0)

    End Sub

    Public Sub KeyUp(ByVal vKey As Keys)

        ' Routine:      KeyUp                              (Module KeyboardSend)
        ' Description:  Sends the "Key Up" keystroke.

        keybd_event(vKey, 0, KEYEVENTF_EXTENDEDKEY Or KEYEVENTF_KEYUP, 0)

    End Sub

    ''' <summary>
    ''' Does nothing with a single screen. Shift+Win+Left is the Windows shortcut that moves the
    ''' active window to the monitor on its left.
    ''' </summary>
    Public Sub SwitchScreens()
        'pcs 21251

        If Screen.AllScreens.Count > 1 Then
            'SHIFT+WIN+ARROW
            KeyDown(Keys.LShiftKey)
            KeyDown(Keys.LWin)
            ' The modifiers must already be down when the arrow goes down for the combination to
            ' count. Keys are released in the reverse order.
            KeyDown(Keys.Left)
            KeyUp(Keys.Left)
            KeyUp(Keys.LWin)
            KeyUp(Keys.LShiftKey)
        End If

    End Sub

End Module
End Namespace
