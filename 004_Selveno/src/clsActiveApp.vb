Imports System.Text
Imports System.Runtime.InteropServices

''' <summary>
''' Finds the foreground window and its root owner and records their titles. Failures are reported
''' by the return code and ErrorDescription rather than thrown.
''' </summary>
Public Class clsActiveApp
    'API calls made:

    <DllImport("user32.dll", EntryPoint:="GetForegroundWindow", SetLastError:=True)>
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function
    <DllImport("user32.dll", EntryPoint:="GetWindow", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetWindow(ByVal hwnd As IntPtr, ByVal uCmd As Integer) As IntPtr
    End Function
    <DllImport("user32.dll", EntryPoint:="GetParent", ExactSpelling:=True, CharSet:=CharSet.Auto)>
    Private Shared Function GetParent(ByVal hWnd As IntPtr) As IntPtr
    End Function
    Private Declare Auto Function GetWindowText Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal lpString As StringBuilder, ByVal cch As Integer) As Integer
    Private Declare Auto Function GetWindowTextLength Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer
    <DllImport("user32.dll", EntryPoint:="GetWindowThreadProcessId", SetLastError:=True)>
    Private Shared Function GetWindowThreadProcessId(ByVal hwnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    'variables

    Private msErrorDescription As String = "" '----- Contains description of error that has occurred
    ''' <summary>
    ''' This is the GetWindow command that returns the owner window, not a child or sibling.
    ''' </summary>
    Private Const GW_OWNER As Integer = 4
    Private msActiveOwnerTitle As String = "" '----- current active app or owner of window
    Private msActiveWindowTitle As String = "" '----- title of current window

    Public ReadOnly Property ErrorDescription() As String '----- Contains description of error that has occurred
        Get
            Return msErrorDescription
        End Get
    End Property

    Public Property ActiveOwnerTitle() As String
        Get
            Return msActiveOwnerTitle
        End Get
        Set(ByVal Value As String)
            msActiveOwnerTitle = Value
        End Set
    End Property

    Public Property ActiveWindowTitle() As String
        Get
            Return msActiveWindowTitle
        End Get
        Set(ByVal Value As String)
            msActiveWindowTitle = Value
        End Set
    End Property

    'private methods
    Private Function myGetWindowText(ByVal hwnd As IntPtr) As String  '----- takes handle of window and returns window text
        Dim sText As String = ""
        Try
            ' A zero or negative handle, or an untitled window, gives Nothing. An exception gives
            ' an empty string, so callers test with IsNullOrEmpty.
            If hwnd.ToInt32() <= 0 Then Return Nothing
            Dim Length As Integer = GetWindowTextLength(hwnd)
            If Length = 0 Then Return Nothing
            ' The capacity is length plus one because cch includes the terminating null. A
            ' 10-character title needs 11.
            Dim sb As New StringBuilder("", Length + 1)
            GetWindowText(hwnd, sb, sb.Capacity)
            sText = sb.ToString()
        Catch ex As Exception

        End Try
        Return sText
    End Function

    'public methods
    Public Function GetActiveApp(ByVal hwndThisApp As IntPtr) As Integer '----- determines active app
        ' Each owner walk stops after 100 steps, so a looping or very long owner chain cannot hang
        ' the call.
        Const iBadChain As Integer = 100
        GetActiveApp = 0
        Try
            Dim counter As Integer
            Dim sActiveAppTitle As String = ""
            Dim hWndOwner As IntPtr = GetForegroundWindow() '----- get handle of window that was last activated
            Dim hWndActiveWindow As IntPtr = hWndOwner
            Dim hWndNextInChain As IntPtr = hWndActiveWindow '----- initialize handles with same value

            'find root owner of active window
            counter = 0 '----- initialize counter
            ' hWndNextInChain keeps the last non-zero owner found. It stays equal to the
            ' foreground window when that window has no owner.
            hWndOwner = GetWindow(hWndOwner, GW_OWNER) '----- get handle of owner
            Do Until hWndOwner = IntPtr.Zero Or counter >= iBadChain
                hWndNextInChain = hWndOwner
                hWndOwner = GetWindow(hWndOwner, GW_OWNER)
                counter += 1
            Loop
            ' hWndNextInChain now = handle of root owner of active window

            Dim hwndThisAppOwner As IntPtr = hwndThisApp
            counter = 0 '----- initialize counter
            hWndOwner = GetWindow(hwndThisApp, GW_OWNER) '----- get handle of owner
            Do Until hWndOwner = IntPtr.Zero Or counter >= iBadChain
                hwndThisAppOwner = hWndOwner
                hWndOwner = GetWindow(hWndOwner, GW_OWNER)
                counter += 1
            Loop

            ' Titles are recorded only when the root owner differs from hwndThisAppOwner, so a
            ' match leaves the previously recorded app in place.
            If hWndNextInChain <> hwndThisAppOwner Then '----- check if this App is the active app AlwaysTop
                If hWndNextInChain <> IntPtr.Zero Then '----- active app is owner
                    sActiveAppTitle = myGetWindowText(hWndNextInChain) '----- get title of owner
                Else
                    sActiveAppTitle = myGetWindowText(hWndActiveWindow) '----- get title of last window activated
                End If
                ' An untitled window leaves both previous titles unchanged, so the properties keep
                ' the last titled app.
                If Not String.IsNullOrEmpty(sActiveAppTitle) Then
                    msActiveOwnerTitle = sActiveAppTitle '----- save name of active owner
                    msActiveWindowTitle = myGetWindowText(hWndActiveWindow) '----- save name of active window
                End If
            End If

        Catch ex As Exception
            msErrorDescription = "Error in GetActiveApp: " & ex.ToString
            ' Returns 0 on success and -325 on any exception.
            GetActiveApp = -325
        End Try
        Return GetActiveApp
    End Function

    Private mbAppIsActive As Boolean

    Public Property AppIsActive() As Boolean
        Get
            Return mbAppIsActive
        End Get
        Set(ByVal Value As Boolean)
            mbAppIsActive = Value
        End Set
    End Property

    ''' <summary>
    ''' Compares the foreground process's main module file name with sExe, ignoring case, so
    ''' "NOTEPAD.EXE" matches "notepad.exe". The answer goes to AppIsActive.
    ''' </summary>
    Public Function IsActiveAppByExe(ByVal sExe As String) As Integer
        IsActiveAppByExe = 0
        ' This is cleared first so a failed or empty lookup leaves AppIsActive False.
        mbAppIsActive = False
        Try
            Dim pId As Integer
            Dim hwndActiveApp As IntPtr = GetForegroundWindow() '----- get handle of active app
            If hwndActiveApp <> IntPtr.Zero Then '----- active app found?
                GetWindowThreadProcessId(hwndActiveApp, pId) '----- get process id of active app process
                If pId <> 0 Then
                    Using p As Process = Process.GetProcessById(pId) '----- get process by id
                    If p IsNot Nothing Then
                        ' Reading another process's main module can throw. That goes to the Catch,
                        ' returning -325 with AppIsActive still False.
                        mbAppIsActive = p.MainModule.ModuleName.ToLower().Equals(sExe.ToLower()) '----- is active process equal to sExe
                    End If
                    End Using
                End If
            End If
        Catch ex As Exception
            msErrorDescription = "Error in IsAppActiveByExe: " & ex.ToString
            IsActiveAppByExe = -325
        End Try
    End Function

End Class
