Namespace QUAVABEX
Module DbMainModMisc

    '================================================================
    'Starts process of setting up a Login Recovery Answer for the
    'current user.  Redirects user to main website to complete
    'after the questions are setup.
    '
    'Parameters: mainform - the main form
    '================================================================
    Public Sub LoginRecoverySetup(mainform As DbmainFrm)

        Try
            Using LoginRecoveryFrm As New frmRedirectLoginRecovery

                Call LoginRecoveryFrm.ShowDialog(mainform)

            End Using

        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown to the user.
            oaMsgBox(mainform, ex.ToString, "")
        End Try
    End Sub


    '================================================================
    'Change the User Password.
    '
    'Parameters: mainform - the main form
    '================================================================
    Public Sub ChangeUserPW(mainform As DbmainFrm)

        Dim bBusy As Boolean

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        bBusy = gbBusyOn()

        ' This user type is refused outright and no redirect form is opened.
        If gCurrentUser.IsUserType_QUAVABEX Then
            oaMsgBox(mainform, "You can't change your password from here.", "")

        Else

            Using OaPasswordFrm As New frmRedirectChangePassword

                Call OaPasswordFrm.ShowDialog(mainform)

            End Using
        End If

        mainform.ActiveControl = mainform.panelSR

        Call gBusyOff(bBusy)

        Cursor.Current = Cursors.Default

    End Sub

    '================================================================
    'SetUp the Sync Outlook.  Redirects user to install page for 
    'more information.
    '================================================================
    Public Sub OutlookSyncInstall(mainform As DbmainFrm)

        Dim bBusy As Boolean

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        bBusy = gbBusyOn()

        ' Either the calendar or the contact sync right is enough to reach the install page.
        If ((Not gPBUserRights.MSO2CalendarSync) AndAlso _
            (Not gPBUserRights.MSO2ContactSync)) Then

            oaMsgBox(mainform, "You do not have permission to " _
                & "install the Outlook Sync." & Environment.NewLine _
                & Environment.NewLine & _
                "Contact your network administrator for more" _
                & " information.", "")
        Else

            Dim url As String = ("https://support.example/topic/" _
                                & "byname?name=outlook")
            ' Opens the page in the default browser through the shell.
            Process.Start(url)

        End If

        Call gBusyOff(bBusy)

        Cursor.Current = Cursors.Default

    End Sub

    '================================================================
    'Setup the Addin Options form and display
    'Also handle saving the addin options if changes were saved
    '================================================================
    Public Sub ShowAddinOptions(mainform As DbmainFrm)
        Dim s As String = ""
        Try

            Using Form As New frmOptionsAddInApi
            ' A non-zero SetupForm result means the settings could not be loaded. The dialog is
            ' not shown, and the form's ErrorDescription is reported instead.
            If Form.SetupForm(mainform.mAddinSettings, mainform.mAddinDeprecated) = 0 Then
                Form.ShowDialog(mainform)
                ' The add-in menu is rebuilt only when the user saved changes. A non-zero result
                ' leaves its message in s.
                If Form.Saved Then
                    mainform.mySetupAddInMenu(s)
                End If
            Else
                s = Form.ErrorDescription
            End If
            End Using

        Catch ex As Exception
            s = ex.ToString
        Finally
            ' s starts as "", so .Length cannot fail here. Any setup, menu or exception message is
            ' shown from this one place.
            If s.Length > 0 Then oaMsgBox(mainform, s, "")
        End Try
    End Sub
End Module
End Namespace
