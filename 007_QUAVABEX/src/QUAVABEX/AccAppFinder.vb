Imports System.Runtime.InteropServices
Namespace QUAVABEX
''' <summary>
''' Finds a running process by exe name or window title and can bring it forward. AppIsFound reports
''' the result; the return value only reports errors. GetOpenWindowsFromPID reuses one dictionary
''' per instance, so each call clears and refills the dictionary that was returned before.
''' </summary>
Public Class AccAppFinder
    Private msErrorDescription As String = ""
    Private Const WM_SYSCOMMAND = &H112
    Private Const SC_RESTORE = &HF120
    Private hShellWindow As IntPtr
    Private dictWindows As Dictionary(Of IntPtr, String)
    Private currentProcessID As Integer
    Private mbAppIsFound As Boolean

    Public ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property AppIsFound() As Boolean
        Get
            Return mbAppIsFound
        End Get
    End Property

    ''' <summary>
    ''' Find an application if it is open given the name of its exe.
    ''' </summary>
    ''' <param name="sExe">The name of the exe.  If ending as exe than .exe is removed before the loookup.</param>
    ''' <param name="bAppActivate">True to bring the application into the Foreground (activate it) if it is found.</param>
    ''' <returns>0 = success, less than 0 = error.</returns>
    Public Function FindAppByExe(ByVal sExe As String, ByVal bAppActivate As Boolean) As Int32
        ' Not finding the app is not an error: the return value stays 0 and only AppIsFound is
        ' False. A missing or blank name returns FindAppByExeDbNotFound.
        Dim lRet As Int32
        Dim sAppExeName As String
        Dim arrAppProcesses() As System.Diagnostics.Process
        Dim lIndex As Int32
        Dim prcThisAccessApp As System.Diagnostics.Process

        Try
            mbAppIsFound = False
            msErrorDescription = ""

            If String.IsNullOrWhiteSpace(sExe) Then
                lRet = QUAVABEXError.FindAppByExeDbNotFound
                msErrorDescription = "FindAppByExe: No exe given."
            Else
                sExe = sExe.ToLower

                sAppExeName = sExe
                ' GetProcessesByName takes names without an extension, so "MSACCESS.EXE" becomes
                ' "msaccess".
                If sAppExeName.EndsWith(".exe") Then
                    'Remove ".exe" from the end.
                    sAppExeName = sAppExeName.Substring(0, sAppExeName.Length - 4)
                End If

                arrAppProcesses = System.Diagnostics.Process.GetProcessesByName(sAppExeName)

                For lIndex = 0 To arrAppProcesses.Length - 1
                    prcThisAccessApp = arrAppProcesses(lIndex)
                    Try
                        ' Only processes with a shown, titled window count (Mono's MainWindowHandle is always 0). An exception from one process,
                        ' such as being denied access to HasExited, skips that process instead of
                        ' ending the search.
                        If prcThisAccessApp.HasExited = False AndAlso GetOpenWindowsFromPID(prcThisAccessApp.Id).Count > 0 Then
                            'This is an app of the given EXE name.
                            mbAppIsFound = True
                            If bAppActivate Then
                                'After finding it by id.  Bring the window to the foreground though it might be hidden.
                                AppActivate(prcThisAccessApp.Id)
                                'Now restore all the windows associated with the pid.
                                Dim dictWins As IDictionary(Of IntPtr, String)
                                dictWins = GetOpenWindowsFromPID(prcThisAccessApp.Id)
                                For Each kvp As KeyValuePair(Of IntPtr, String) In dictWins
                                    'Restore them all.
                                    RestoreWindow(kvp.Key)
                                Next

                            End If
                            ' Stops at the first match, so only one instance is activated even if
                            ' several are running.
                            Exit For
                        End If
                    Catch ex As Exception
                    End Try
                Next

            End If

        Catch ex As Exception
            msErrorDescription = "FindAppByExe error: " & ex.ToString
            lRet = QUAVABEXError.FindAppByExeNonCriticalError
        End Try

        Return lRet

    End Function

    ''' <summary>
    ''' Find an Access application if it is open given a string value that could be in the title bar,
    ''' could be the name of the database or the filename of the database.  Matches Title with contains and
    ''' not case sensitive.
    ''' </summary>
    ''' <param name="sTitle">A part of the title to find</param>
    ''' <param name="bAppActivate">True to bring the application into the Foreground (activate it) if it is found.</param>
    ''' <returns>0 for success, less than zero for error</returns>
    Public Function FindAppByTitle(ByVal sTitle As String, ByVal bAppActivate As Boolean) As Int32
        Dim lRet As Int32
        Dim sExe As String
        Dim arrAppProcesses() As System.Diagnostics.Process
        Dim lIndex As Int32
        Dim prcThisAccessApp As System.Diagnostics.Process
        Dim sAppExeName As String

        Try
            mbAppIsFound = False
            msErrorDescription = ""

            'Get the name of this process that we want to exclude from the find process.
            sAppExeName = My.Application.Info.AssemblyName

            ' A Nothing title throws here and returns FindAppByTitleNonCriticalError. An empty
            ' title matches every titled window.
            sTitle = sTitle.ToLower

            arrAppProcesses = System.Diagnostics.Process.GetProcesses()

            For lIndex = 0 To arrAppProcesses.Length - 1
                prcThisAccessApp = arrAppProcesses(lIndex)
                Try
                    sExe = prcThisAccessApp.ProcessName
                    ' Wrapping the name in dots makes only whole names match. For example, "Idle"
                    ' matches but "dle" does not. The comparison is case-sensitive.
                    If ".System.Idle.audiodg.csrss.smss.services.MsMpEng.NisSrv.".Contains("." & sExe & ".") Then
                        'Skip these system EXEs.
                    ElseIf GetOpenWindowsFromPID(prcThisAccessApp.Id).Count > 0 Then
                        Dim dictWins As IDictionary(Of IntPtr, String)
                        dictWins = GetOpenWindowsFromPID(prcThisAccessApp.Id)
                        For Each kvp As KeyValuePair(Of IntPtr, String) In dictWins
                            If String.IsNullOrEmpty(kvp.Value) = False AndAlso kvp.Value.ToLower.Contains(sTitle) Then
                                If prcThisAccessApp.HasExited = False Then
                                    'Exclude this application's own EXE.
                                    If sExe.Equals(sAppExeName) Then
                                        'Do not accept this EXE.  It is equal.
                                    Else
                                        mbAppIsFound = True
                                    End If
                                    If mbAppIsFound Then
                                        If bAppActivate Then
                                            'Bring the window to the foreground though it might be hidden.
                                            AppActivate(prcThisAccessApp.Id)
                                            'Restore the main window.
                                            RestoreWindow(kvp.Key)
                                        End If
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ex.ToString()
                End Try
                ' Ends the process loop once the inner loop has found a match.
                If mbAppIsFound Then
                    Exit For
                End If
            Next
        Catch ex As Exception
            msErrorDescription = "FindAppByTitle error: " & ex.ToString
            lRet = QUAVABEXError.FindAppByTitleNonCriticalError
        End Try

        Return lRet

    End Function

    Private Sub RestoreWindow(ByVal hWnd As IntPtr)
        'Restore the window if it is minimized.
        Try
            ' Only minimized windows get SC_RESTORE, so a maximized window stays maximized.
            ' SendMessage waits until the target window has handled the message.
            If IsIconic(hWnd) Then
                SendMessage(hWnd, WM_SYSCOMMAND, New IntPtr(SC_RESTORE), IntPtr.Zero)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' EnumWindows calls back synchronously, so the dictionary is complete when this returns.
    ''' currentProcessID must be set before the enumeration, because the callback reads it.
    ''' </summary>
    Public Function GetOpenWindowsFromPID(ByVal processID As Integer) As IDictionary(Of IntPtr, String)
        If dictWindows Is Nothing Then
            dictWindows = New Dictionary(Of IntPtr, String)()
        End If
        dictWindows.Clear()
        Me.currentProcessID = processID
        hShellWindow = GetShellWindow()
        EnumWindows(AddressOf enumWindowsInternal, 0)
        Return dictWindows
    End Function

    ''' <summary>
    ''' Keeps only visible, titled top-level windows of currentProcessID, other than the shell
    ''' window. Returning True always lets the enumeration continue.
    ''' </summary>
    Private Function enumWindowsInternal(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean

        If hWnd = hShellWindow Then
            Return True
        End If
        If Not IsWindowVisible(hWnd) Then
            Return True
        End If

        Dim length As Integer = GetWindowTextLength(hWnd)
        If length = 0 Then
            Return True
        End If

        Dim wintProcessID As UInteger
        GetWindowThreadProcessId(hWnd, wintProcessID)

        If wintProcessID <> currentProcessID Then
            Return True
        End If

        Dim stringBuilder As New System.Text.StringBuilder(length)
        ' nMaxCount includes the terminating null, so length + 1 allows the whole title.
        GetWindowText(hWnd, stringBuilder, length + 1)

        dictWindows.Add(hWnd, stringBuilder.ToString)

        Return True

    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function IsIconic(ByVal hwnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, _
    ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
    <DllImport("USER32.DLL")>
    Private Shared Function GetShellWindow() As IntPtr
    End Function

    Private Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Boolean

    <DllImport("USER32.DLL")>
    Private Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

    <DllImport("USER32.DLL")>
    Private Shared Function GetWindowTextLength(ByVal hWnd As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As UInt32) As UInt32
    End Function

    <DllImport("USER32.DLL")>
    Private Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("USER32.DLL")>
    Private Shared Function EnumWindows(ByVal enumFunc As EnumWindowsProc, ByVal lParam As Integer) As Boolean
    End Function

End Class
End Namespace
