' Stand-in for Visual Basic's AppActivate (Microsoft.VisualBasic.Interaction), which does nothing under
' Mono. Compiled in place into the tool bar, the calendar and the phone book, where the unqualified
' AppActivate calls bind to this module before the imported one. It finds a shown, titled top-level
' window of the process (or by title: whole title, else its start, else its end, not case sensitive)
' through the user32 stand-in (stubs/user32) and brings it forward; like VB it raises ArgumentException
' when there is none.
Imports System.Runtime.InteropServices

Module AppActivateModule
    Private Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean

    <DllImport("USER32.DLL")>
    Private Function EnumWindows(ByVal enumFunc As EnumWindowsProc, ByVal lParam As Integer) As Boolean
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Private Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As UInt32) As UInt32
    End Function

    <DllImport("USER32.DLL")>
    Private Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("USER32.DLL")>
    Private Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

    <DllImport("USER32.DLL")>
    Private Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    Public Sub AppActivate(ByVal ProcessId As Integer)
        For Each kvp As KeyValuePair(Of IntPtr, String) In myWindows()
            Dim pid As UInt32
            GetWindowThreadProcessId(kvp.Key, pid)
            If pid = CUInt(ProcessId) Then
                SetForegroundWindow(kvp.Key)
                Return
            End If
        Next
        Throw New ArgumentException("Process '" & ProcessId & "' was not found.")
    End Sub

    Public Sub AppActivate(ByVal Title As String)
        Dim wins As List(Of KeyValuePair(Of IntPtr, String)) = myWindows()
        Dim tests() As Func(Of String, Boolean) = {
            Function(s) String.Equals(s, Title, StringComparison.OrdinalIgnoreCase),
            Function(s) s.StartsWith(Title, StringComparison.OrdinalIgnoreCase),
            Function(s) s.EndsWith(Title, StringComparison.OrdinalIgnoreCase)}
        If Not String.IsNullOrEmpty(Title) Then
            For Each t As Func(Of String, Boolean) In tests
                For Each kvp As KeyValuePair(Of IntPtr, String) In wins
                    If t(kvp.Value) Then
                        SetForegroundWindow(kvp.Key)
                        Return
                    End If
                Next
            Next
        End If
        Throw New ArgumentException("Process '" & Title & "' was not found.")
    End Sub

    ' Shown, titled top-level windows, top of the stacking order first.
    Private Function myWindows() As List(Of KeyValuePair(Of IntPtr, String))
        Dim wins As New List(Of KeyValuePair(Of IntPtr, String))
        EnumWindows(Function(hWnd As IntPtr, lParam As Integer)
                        Dim sb As New System.Text.StringBuilder(1024)
                        If IsWindowVisible(hWnd) AndAlso GetWindowText(hWnd, sb, sb.Capacity) > 0 Then
                            wins.Add(New KeyValuePair(Of IntPtr, String)(hWnd, sb.ToString))
                        End If
                        Return True
                    End Function, 0)
        Return wins
    End Function
End Module
