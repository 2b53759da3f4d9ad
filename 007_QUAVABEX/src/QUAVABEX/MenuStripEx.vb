' Subclasses MenuStrip and ToolStrip so that, while ClickThrough is on (the default), the first
' click on a strip in an inactive window both activates the window and reaches the item. Each
' WndProc lets the base class answer WM_MOUSEACTIVATE first. It then rewrites an MA_ACTIVATEANDEAT
' reply, which discards the click, to MA_ACTIVATE.
Namespace QUAVABEX

Public Class MenuStripEx
    Inherits MenuStrip

    Const WM_MOUSEACTIVATE As UInt32 = 33
    Const MA_ACTIVATE As UInt32 = 1
    Const MA_ACTIVATEANDEAT As UInt32 = 2

    Private _clickThrough As Boolean = True

    Public Property ClickThrough() As Boolean
        Get
            Return Me._clickThrough
        End Get
        Set(value As Boolean)
            Me._clickThrough = value
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' Only that exact reply is changed; other replies and messages pass through untouched.
        If Me._clickThrough AndAlso m.Msg = WM_MOUSEACTIVATE AndAlso m.Result = New IntPtr(MA_ACTIVATEANDEAT) Then
            m.Result = New IntPtr(MA_ACTIVATE)
        End If
    End Sub
End Class

Public Class ToolStripEx
    Inherits ToolStrip

    Const WM_MOUSEACTIVATE As UInt32 = 33
    Const MA_ACTIVATE As UInt32 = 1
    Const MA_ACTIVATEANDEAT As UInt32 = 2

    Private _clickThrough As Boolean = True

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property ClickThrough() As Boolean
        Get
            Return Me._clickThrough
        End Get
        Set(value As Boolean)
            Me._clickThrough = value
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If Me._clickThrough AndAlso m.Msg = WM_MOUSEACTIVATE AndAlso m.Result = New IntPtr(MA_ACTIVATEANDEAT) Then
            m.Result = New IntPtr(MA_ACTIVATE)
        End If
    End Sub
End Class

End Namespace
