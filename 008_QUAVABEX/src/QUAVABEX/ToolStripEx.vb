' Tool strip that lets the first click on an inactive window act on its items. When base handling
' answers WM_MOUSEACTIVATE with MA_ACTIVATEANDEAT, the reply becomes MA_ACTIVATE so the click is
' not discarded. ClickThrough, true after construction, turns this behaviour off.
Namespace QUAVABEX
Public Class ToolStripEx
    Inherits ToolStrip

    Private Const WM_MOUSEACTIVATE As UInteger = &H21
    Private Const MA_ACTIVATE As UInteger = 1
    Private Const MA_ACTIVATEANDEAT As UInteger = 2

    Public Sub New()
        MyBase.New()
        Me._clickThrough = True
    End Sub

    Property ClickThrough() As Boolean
        Get
            Return Me._clickThrough
        End Get
        Set(ByVal value As Boolean)
            Me._clickThrough = value
        End Set
    End Property

    Private _clickThrough As Boolean

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)

        If (Me._clickThrough) AndAlso (m.Msg = WM_MOUSEACTIVATE) AndAlso (m.Result = New IntPtr(MA_ACTIVATEANDEAT)) Then
            m.Result = New IntPtr(MA_ACTIVATE)
        End If
    End Sub
End Class
End Namespace
