' Shared helpers for the calendar's busy status, window activation, shutdown and message boxes.
' The busy state lives in gCalFrm.AppStatus. bCalBusyOn returns True only to the caller that moved
' it from NORMAL to BUSY, and that caller hands the flag back to CalBusyOff, so nested callers
' never reset an outer caller's busy state. GracefulExit checks for background printing, then
' stops reminders, session validation and the pipe server, saves settings, logs out and calls
' ShutdownNow, which frees resources and ends the process. Each message box wrapper marks the app
' busy, shows the default cursor while the box is up, then restores the wait cursor if it was
' showing.
Namespace QUAVABEX
Module mMainCal2

    Public Sub CalBusyOff(bMyBusy As Boolean)
        'If you call to turn the busy status back to normal and bMyBusy is True, 
        'then turn the app status back to NORMAL
        On Error Resume Next
        If bMyBusy = True Then
            ' With no main form yet, as during login, nothing is changed.
            If Not gCalFrm Is Nothing Then
                gCalFrm.AppStatus = accCalStatus_Normal
            End If
        End If
    End Sub

    Public Function bCalBusyOn() As Boolean
        'This function only returns True if the app is moved from NON-BUSY to BUSY
        On Error Resume Next
        ' Before gCalFrm exists this returns False, so the paired CalBusyOff call does nothing.
        If Not gCalFrm Is Nothing Then
            ' Any status other than NORMAL, including BUSY, means another caller already owns the
            ' busy state, so this caller gets False.
            If gCalFrm.AppStatus = accCalStatus_Normal Then
                gCalFrm.AppStatus = accCalStatus_Busy
                bCalBusyOn = True
            Else
                bCalBusyOn = False
            End If
        Else
            bCalBusyOn = False
        End If
    End Function

#Region "Cal Status"
    Public Sub oaShowCal()
        On Error Resume Next
        With gCalFrm
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            End If
            ' Setting TopMost on and then off brings the window above others without leaving it
            ' pinned on top.
            .TopMost = True
            .TopMost = False
            If .Visible Then
                ' AppActivate finds the window by its caption, so it is only tried while the form
                ' is visible.
                AppActivate(gCalFrm.Text)
            End If
        End With

    End Sub

    Public Function IsPrinting() As Boolean
        If Not gCalFrm Is Nothing Then
            ' Background printing is detected by whether the form's MFStop control is visible.
            IsPrinting = gCalFrm.MFStop.Visible
        Else
            IsPrinting = False
        End If
    End Function

    Private Sub myStopPrint()
        If Not gCalFrm Is Nothing Then
            gCalFrm.StopPrint()
        End If
    End Sub
#End Region

#Region "Shutdown"

    Public Function GracefulExit(Optional bDoMsg As Boolean = True) As Boolean
        'DO NOT PUT ERR HANDLER

        'Try to unwind in an orderly way

        On Error Resume Next
        ' Re-entry guard, because oaMsgBox can call GracefulExit; a nested call returns False
        ' straight away.
        Static bDoing As Boolean

        If bDoing = True Then Exit Function
        bDoing = True

        Dim bOk As Boolean
        Dim bDo As Boolean

        bOk = True
        bDo = True


        ' bDo turns False only when the user declines to abort printing; then nothing is stopped
        ' and False is returned.
        If bDo = True Then
            If IsPrinting() Then
                Dim bContinue As Boolean = True
                If bDoMsg Then
                    ' With bDoMsg False, as from oaMsgBox on an expired session, printing is
                    ' aborted without asking.
                    bContinue = oaMsgBoxYesNo(gCalFrm, "The Calendar is printing in the background. Exiting now will abort the printing. Do you still want to exit?")
                End If
                If bContinue = True Then
                    myStopPrint()
                Else
                    bDo = False
                End If
            End If
        End If

        If bDo = True Then
            ' Background services are stopped before settings are saved and the web session is
            ' logged out.
            gCalFrm.StopReminders()
            gCalFrm.StopValidateSession()
            gCalFrm.StopPipeServer()

            Dim sError As String = ""

            ' The error text and return code are ignored, so shutdown goes on whatever the save
            ' result.
            ShutdownSaveSettings(sError)
            AccLogin4.LogoutWeb()

            'Close up and do whatever is necessary and then end program
            ShutdownNow()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Reached only when exit was declined, because ShutdownNow ends the process; clearing the
        ' guard lets a later exit attempt run.
        bDoing = False

        GracefulExit = bDo

    End Function

    Public Sub ShutdownNow()
        On Error Resume Next
        Static bDoing As Boolean
        If bDoing Then Exit Sub
        bDoing = True

        ' Resources are freed first, then the forms are closed and the process is ended.
        ShutdownFreeResources()
        ShutdownEndProgram()

        bDoing = False

    End Sub

    ''' <summary>
    ''' Returns 0 on success, or -66 with sError set to the error description and number.
    ''' </summary>
    Public Function ShutdownSaveSettings(Optional ByRef sError As String = "") As Integer
        On Error GoTo MyErrorHandler
        Dim iErr As Integer
        sError = ""

        If iErr = 0 Then
            With gCalFrm
                Dim sStatus As String = ""
                ' The status text written by SaveStatus is not used.
                .SaveStatus(sStatus)
            End With
        End If

        If iErr = 0 Then
            ' User settings are saved only if they were loaded.
            If AccCalGlobalsNet.gCalUserSettings Is Nothing = False Then
                AccCalGlobalsNet.gCalUserSettings.SaveSettings()
            End If
        End If

MyExit:
        On Error Resume Next

        ShutdownSaveSettings = iErr
        Exit Function
MyErrorHandler:
        sError = Err.Description & " (" & Err.Number.ToString & ")"
        iErr = -66
        Resume MyExit


    End Function

    Private Sub ShutdownFreeResources()
        On Error Resume Next

        gCalFrm.StopReminders()
        ' myKillFile skips a null or empty name and ignores delete failures, so shutdown is never
        ' blocked here.
        myKillFile(AccPrintCalFile.oaCalPrnFile())


    End Sub
    Private Sub myKillFile(sFile As String)

        Try
            If String.IsNullOrEmpty(sFile) = False Then
                If IO.File.Exists(sFile) Then
                    IO.File.Delete(sFile)
                End If
            End If
        Catch
        End Try

    End Sub
    Private Sub ShutdownEndProgram()

        On Error Resume Next

        CloseAllForms()
        myEnd()

    End Sub

    Private Sub CloseAllForms()
        'End all forms
        Try
            Dim el As New System.ComponentModel.CancelEventArgs
            ' If any form cancels closing, el.Cancel is set and End forces termination anyway.
            Application.Exit(el)

            If el.Cancel Then
                End
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called after CloseAllForms, so the process ends even if forms stayed open.
    ''' </summary>
    Private Sub myEnd()
        On Error Resume Next
        End
    End Sub

#End Region


#Region "Error Message Boxes"
    Public Sub oaMsgBox(owner As Form, sMessage As String)
        On Error Resume Next
        Dim bCalBusy As Boolean = bCalBusyOn()

        Dim bCursor As Boolean
        Dim bCursorResult As Boolean
        'Find out if the cursor is currently the wait cursor or not
        bCursor = Not (System.Windows.Forms.Cursor.Current Is Nothing)
        If bCursor = True Then
            bCursorResult = System.Windows.Forms.Cursor.Current.Equals(Cursors.WaitCursor)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Example: a 50-character message gets a leading newline; one of 200 characters or more is
        ' shown as given.
        If sMessage.StartsWith(System.Environment.NewLine) = False Then
            If sMessage.Length < 200 Then
                sMessage = System.Environment.NewLine & sMessage
            End If
        End If

        Dim bExit As Boolean = False
        ' An expired-session message gets a re-login hint and, once the box closes, triggers
        ' GracefulExit without a printing prompt.
        If sMessage.Contains("The session is no longer valid.") Then
            bExit = True
            sMessage = sMessage & vbCrLf & "You need to login to the application again."
        End If

        modMsgBox.ShowMsgBoxSmall(owner, sMessage, Nothing, False, False)

        ' The wait cursor is restored only if it was active before the box was shown.
        If bCursorResult = True Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
        CalBusyOff(bCalBusy)

        If bExit Then
            GracefulExit(False)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as oaMsgBox, except the box is shown on top and there is no expired-session
    ''' handling.
    ''' </summary>
    Public Sub oaMsgBoxOnTop(owner As Form, sMessage As String)
        On Error Resume Next
        Dim bCalBusy As Boolean = bCalBusyOn()

        Dim bCursor As Boolean
        Dim bCursorResult As Boolean
        'Find out if the cursor is currently the wait cursor or not
        bCursor = Not (System.Windows.Forms.Cursor.Current Is Nothing)
        If bCursor = True Then
            bCursorResult = System.Windows.Forms.Cursor.Current.Equals(Cursors.WaitCursor)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        If sMessage.StartsWith(System.Environment.NewLine) = False Then
            If sMessage.Length < 200 Then
                sMessage = System.Environment.NewLine & sMessage
            End If
        End If

        modMsgBox.ShowMsgBoxSmall(owner, sMessage, Nothing, True, False)

        If bCursorResult = True Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
        CalBusyOff(bCalBusy)

    End Sub

    Public Function oaMsgBoxYesNo(owner As Form, sMessage As String, Optional sTitle As String = "", Optional bDefaultNo As Boolean = False) As Boolean
        On Error Resume Next
        Dim bCalBusy As Boolean = bCalBusyOn()
        Dim bCursor As Boolean
        Dim bCursorResult As Boolean
        'Find out if the cursor is currently the wait cursor or not
        bCursor = Not (System.Windows.Forms.Cursor.Current Is Nothing)
        If bCursor = True Then
            bCursorResult = System.Windows.Forms.Cursor.Current.Equals(Cursors.WaitCursor)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Yes/No boxes always get a leading newline, whatever the message length.
        If sMessage.StartsWith(System.Environment.NewLine) = False Then
            sMessage = System.Environment.NewLine & sMessage
        End If

        Dim b As Boolean = modMsgBox.ShowMsgBoxYesNoSmall(owner, sMessage, sTitle, bDefaultNo, False, False, False)

        If bCursorResult = True Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
        CalBusyOff(bCalBusy)
        oaMsgBoxYesNo = b
    End Function

    ''' <summary>
    ''' Differs from oaMsgBoxYesNo only in the final True passed to ShowMsgBoxYesNoSmall.
    ''' </summary>
    Public Function oaMsgBoxYesNoOnTop(owner As Form, sMessage As String, Optional sTitle As String = "", Optional bDefaultNo As Boolean = False) As Boolean
        On Error Resume Next
        Dim bCalBusy As Boolean = bCalBusyOn()
        Dim bCursor As Boolean
        Dim bCursorResult As Boolean
        'Find out if the cursor is currently the wait cursor or not
        bCursor = Not (System.Windows.Forms.Cursor.Current Is Nothing)
        If bCursor = True Then
            bCursorResult = System.Windows.Forms.Cursor.Current.Equals(Cursors.WaitCursor)
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

        If sMessage.StartsWith(System.Environment.NewLine) = False Then
            sMessage = System.Environment.NewLine & sMessage
        End If

        Dim b As Boolean = modMsgBox.ShowMsgBoxYesNoSmall(owner, sMessage, sTitle, bDefaultNo, False, False, True)

        If bCursorResult = True Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
        CalBusyOff(bCalBusy)
        oaMsgBoxYesNoOnTop = b
    End Function

#End Region

End Module
End Namespace
