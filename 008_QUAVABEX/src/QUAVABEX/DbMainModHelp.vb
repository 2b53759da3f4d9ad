' Handles the help commands of the main form: an about box, the account website, opening fixed web
' addresses through the shell, and a manual update check. The web-address commands discard shell
' errors in empty Catch blocks, so they show nothing when the launch fails. The update check sends
' all of its results and errors to a single message at the end.
Namespace QUAVABEX
Module DbMainModHelp

    ''' <summary>
    ''' Resume Next lets gBusyOff still run if the about box raises an error.
    ''' </summary>
    Public Sub HelpAbout(mainform As DbmainFrm)
        On Error Resume Next

        Dim bPrevBusy As Boolean

        bPrevBusy = gbBusyOn()

        oaMsgBox(mainform, accHelpAboutText("Office Accelerator Phone Book"))

        gBusyOff(bPrevBusy)
    End Sub

    Public Sub HelpAccountAdmins()
        AccAppHelper.MyAccountWebsite()
    End Sub

    Public Sub HelpOASupport()
        Try
            Call New clsShellExec3().ShellExecuteOpen2("https://support.vendor.example")
        Catch
        End Try
    End Sub

    Public Sub HelpOAWebsite()
        Try
            Call New clsShellExec3().ShellExecuteOpen2("https://www.vendor.example")
        Catch
        End Try
    End Sub

    Public Sub HelpOAMobile()
        Try
            Call New clsShellExec3().ShellExecuteOpen2("https://app.vendor.example")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, records the check date, and then compares the installed version with
    ''' the latest one. If a newer version exists, it offers to open the update page. sError holds
    ''' either the up-to-date notice or the exception text, and the Finally block shows whichever is
    ''' set. Declining the first question shows nothing.
    ''' </summary>
    Public Sub HelpUpdate(mainform As DbmainFrm)
        Dim sError As String = ""

        Try
            Dim bShowCurrent = ShowMsgBoxYesNoSmall(mainform,
                                                    Environment.NewLine & "Are you sure you want to check for updates now?")
            If bShowCurrent Then
                Dim update As New AccAppUpdate With {
                    .AppToUpdate = AccAppUpdate.AppToUpdate_Enum.Client
                }
                update.UpdateCheckForUpdatesDate()

                If update.IsNewerVersion() Then
                    If ShowMsgBoxYesNoSmall(mainform,
                                            Environment.NewLine & "There is a newer version of Office Accelerator available." & Environment.NewLine & "(Upgrade from " & update.InstalledVersion & " to " & update.LatestVersion & ")" & Environment.NewLine & Environment.NewLine & "Would you like to view the website for installing the update?") Then

                        update.LaunchUpdateUrl()
                    End If
                Else
                    sError = Environment.NewLine & "Office Accelerator is up to date."
                End If
            End If
        Catch ex As Exception
            sError = ex.ToString
        Finally
            If Not String.IsNullOrWhiteSpace(sError) Then
                ShowMsgBoxSmall(mainform, sError)
            End If
        End Try
    End Sub

End Module
End Namespace
