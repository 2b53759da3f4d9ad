Namespace QUAVABEX
''' <summary>
''' Finds a visible top-level window by its title, by its title within the windows of one exe, or
''' by its exact title, and can bring it forward. The windows of each process come from
''' AccAppFinder.GetOpenWindowsFromPID (visible, titled top-level windows). AppIsFound and
''' WindowIsFound report the result; the return value only reports errors (0 = success, less than
''' 0 = error).
''' </summary>
Public Class AccAppWindowFinder
    Private msErrorDescription As String = ""
    Private mbAppIsFound As Boolean
    Private mbWindowIsFound As Boolean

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

    Public ReadOnly Property WindowIsFound() As Boolean
        Get
            Return mbWindowIsFound
        End Get
    End Property

    ''' <summary>
    ''' Find the application that has a window titled sAppTitle and, among its windows, the one
    ''' titled sWindowTitle, and bring that window forward (the application's window when no
    ''' window has sWindowTitle).
    ''' </summary>
    ''' <param name="sWindowTitle">The title of the window that was active in the application.</param>
    ''' <param name="sAppTitle">The title of the application's (owner) window.</param>
    ''' <param name="bExact">True for a whole title match, False for a part of the title.  Not case sensitive.</param>
    ''' <param name="bAppActivate">True to bring the window into the Foreground (activate it) if it is found.</param>
    ''' <returns>0 = success, less than 0 = error.</returns>
    Public Function FindWindowByAppTitle(ByVal sWindowTitle As String, ByVal sAppTitle As String, ByVal bExact As Boolean, ByVal bAppActivate As Boolean) As Int32
        Dim lRet As Int32
        Try
            myClear()
            For Each prc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                Dim listTitles As List(Of String) = myWindowTitles(prc.Id)
                Dim sApp As String = listTitles.Find(Function(s) myTitleMatches(s, sAppTitle, bExact, True))
                If sApp IsNot Nothing Then
                    mbAppIsFound = True
                    Dim sWindow As String = listTitles.Find(Function(s) myTitleMatches(s, sWindowTitle, bExact, True))
                    mbWindowIsFound = (sWindow IsNot Nothing)
                    If bAppActivate Then
                        AppActivate(If(sWindow, sApp))
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            msErrorDescription = "FindWindowByAppTitle error: " & ex.ToString
            lRet = QUAVABEXError.FindWindowNonCriticalError
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Find a window of a running exe given its title.
    ''' </summary>
    ''' <param name="sWindowText">The title of the window.</param>
    ''' <param name="sAppModule">The exe file name, as "oadbook.exe".  Not case sensitive.</param>
    ''' <param name="bExact">True for a whole title match, False for a part of the title.  Not case sensitive.</param>
    ''' <param name="bMustBeVisible">Only visible windows are looked at, as every caller asks.</param>
    ''' <returns>0 = success, less than 0 = error.</returns>
    Public Function FindWindowByAppModule(ByVal sWindowText As String, ByVal sAppModule As String, ByVal bExact As Boolean, ByVal bMustBeVisible As Boolean) As Int32
        Dim lRet As Int32
        Try
            myClear()
            Dim sProcessName As String = sAppModule.ToLower
            If sProcessName.EndsWith(".exe") Then
                sProcessName = sProcessName.Substring(0, sProcessName.Length - 4)
            End If
            For Each prc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName(sProcessName)
                mbAppIsFound = True
                If myWindowTitles(prc.Id).Exists(Function(s) myTitleMatches(s, sWindowText, bExact, True)) Then
                    mbWindowIsFound = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            msErrorDescription = "FindWindowByAppModule error: " & ex.ToString
            lRet = QUAVABEXError.FindWindowNonCriticalError
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Find a window whose whole title is sWindowText.
    ''' </summary>
    ''' <param name="sWindowText">The title of the window.</param>
    ''' <param name="bMustBeVisible">Only visible windows are looked at, as every caller asks.</param>
    ''' <param name="bIgnoreCase">True for a match that is not case sensitive.</param>
    ''' <returns>0 = success, less than 0 = error.</returns>
    Public Function FindWindowOnlyExact(ByVal sWindowText As String, ByVal bMustBeVisible As Boolean, ByVal bIgnoreCase As Boolean) As Int32
        Dim lRet As Int32
        Try
            myClear()
            For Each prc As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                If myWindowTitles(prc.Id).Exists(Function(s) myTitleMatches(s, sWindowText, True, bIgnoreCase)) Then
                    mbAppIsFound = True
                    mbWindowIsFound = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            msErrorDescription = "FindWindowOnlyExact error: " & ex.ToString
            lRet = QUAVABEXError.FindWindowNonCriticalError
        End Try
        Return lRet
    End Function

    Private Sub myClear()
        mbAppIsFound = False
        mbWindowIsFound = False
        msErrorDescription = ""
    End Sub

    Private Function myWindowTitles(ByVal processID As Integer) As List(Of String)
        Return New List(Of String)(New AccAppFinder().GetOpenWindowsFromPID(processID).Values)
    End Function

    Private Function myTitleMatches(ByVal sTitle As String, ByVal sFind As String, ByVal bExact As Boolean, ByVal bIgnoreCase As Boolean) As Boolean
        If String.IsNullOrEmpty(sTitle) OrElse String.IsNullOrEmpty(sFind) Then Return False
        If bIgnoreCase Then
            sTitle = sTitle.ToLower
            sFind = sFind.ToLower
        End If
        If bExact Then Return sTitle.Equals(sFind)
        Return sTitle.Contains(sFind)
    End Function

End Class
End Namespace
