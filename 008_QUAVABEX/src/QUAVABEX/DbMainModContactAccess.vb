' Changes contact access levels through the API client, either for every contact at once or for
' the Current Search Result in batches. ResetToEveryone and SetContactAccessLevel each require
' three yes/no confirmations before anything is sent. SetContactAccessLevel first shows a form
' whose choices become five access flags and a description. mySetAllContactAccessLevelToPublic
' sends one SetAll request. mySetContactAccessLevelForSRNew groups the result's entry IDs into
' lists of 20 and passes each list to mySetContactAccessLevelBatchNew under a stop/percent form.
' Each request carries the shared session credentials and the local time zone ID, and the outcome
' is reported in a message box.
Namespace QUAVABEX
Module DbMainModContactAccess

    ''' <summary>
    ''' The reset runs only if all three prompts are answered Yes; any No ends quietly. Errors
    ''' raised here are shown as a message, and the busy state is restored at ExitHere.
    ''' </summary>
    Public Sub ResetToEveryone(mainform As DbmainFrm)
        On Error GoTo ErrorHandler

        Dim bBusyOn As Boolean

        bBusyOn = gbBusyOn()

        If oaMsgBoxYesNo(owner:=mainform,
                         sMessage:="DANGER" & Environment.NewLine & Environment.NewLine &
                             "This feature will reset ALL contacts to access level 'Everyone'." & Environment.NewLine &
                             "This will even set it for contacts that you currently don't have access to." & Environment.NewLine &
                             Environment.NewLine &
                             "(These are contacts that are accessible to other users but are hidden from you.)" & Environment.NewLine &
                             Environment.NewLine &
                             "Are you sure you want to do this?") Then

            If (oaMsgBoxYesNo(owner:=mainform,
                              sMessage:="Are you ABSOLUTELY sure you want to do this?")) Then

                If (oaMsgBoxYesNo(owner:=mainform,
                                      sMessage:="LAST CHANCE!" & Environment.NewLine & Environment.NewLine &
                                      "You can't undo this feature." & Environment.NewLine &
                                      Environment.NewLine &
                                      "Are you ABSOLUTELY sure you want to do this?") = True) Then

                    ' The return code is not used here, because the called function shows its own
                    ' result message.
                    mySetAllContactAccessLevelToPublic(mainform)

                End If
            End If
        End If

ExitHere:
        'make sure we can always exit here from a control or meun exit
        On Error Resume Next

        'we have a knotty problem here
        'for what is going ON HERE
        'instead for task - wise
        gBusyOff(bBusyOn)

        Exit Sub
ErrorHandler:
        oaMsgBox(owner:=mainform,
                 sMessage:="Error: " & Err.Description)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Returns 0 and shows "Done" on success. It returns -101 with the HTTP error message when the
    ''' call fails, -102 when the server denies permission, or -1 on an unexpected error. No
    ''' progress form is shown, because the work is a single request.
    ''' </summary>
    Private Function mySetAllContactAccessLevelToPublic(mainform As DbmainFrm) As Integer
        'sError is NOT WARNING
        'did not use mySetContactAcessLevelBatch SAVE calls
        On Error GoTo ErrorHandler

        Dim iRetval As Integer
        Dim sError As String

        sError = ""

        '------------------------------------------------------------------
        'we want the busy cursor for the fetch, etc
        Cursor.Current = Cursors.WaitCursor
        '------------------------------------------------------------------

        'set up the batch edit stuff
        '------------------------------------------------------------------

        Dim request As New DorvaZa.ContactAccess.SetAllRequest
        With request         'Properties of this class instance

            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = System.TimeZoneInfo.Local.Id

            ' No entry IDs are sent; besides the session values, this flag is the only field set
            ' on the request.
            .DoSetAll = True
        End With

        Dim action = New OaApiClient.ContactAccess.SetAll(ApiHttpClient.gApiHttpClient)
        iRetval = action.DoAction(request)

        ' A transport failure and a server-side denial are told apart: DoAction's non-zero code
        ' means the call itself failed, while PermissionDenied comes from a result that did
        ' arrive.
        If iRetval <> 0 Then
            iRetval = -101
            sError = action.HttpError.Message

        Else
            Dim result As DorvaZa.ContactAccess.SetAllResult = action.ResultObject
            If result.PermissionDenied Then
                iRetval = -102
                sError = "Permission denied"
            End If
        End If

ExitHere:
        'make sure we can always exit here from a control or meun exit
        On Error Resume Next

        'we have a knotty problem here
        'for what is going ON HERE
        'instead for task - wise
        Cursor.Current = Cursors.Default
        ' The same message box reports success or the error text, so sError must be filled on
        ' every failing path above.
        If (iRetval = 0) Then
            'DONE
            ShowMsgBox(mainform, sMsg:="Done")
        Else
            ShowMsgBox(mainform, sMsg:=sError)
        End If

        Return iRetval

ErrorHandler:
        sError = "Unable to set contact access level." & Environment.NewLine &
             Err.Description & Environment.NewLine
        iRetval = -1
        Resume ExitHere
    End Function


    ''' <summary>
    ''' Checks that the Current Search Result is not empty and reads the chosen access flags from
    ''' the dialog. It then needs three Yes answers before calling the batch routine with the
    ''' current entry IDs. Nothing is returned; the batch routine reports its own results.
    ''' </summary>
    Public Sub SetContactAccessLevel(mainform As DbmainFrm)
        On Error GoTo ErrorHandler

        Dim bBusyOn As Boolean
        Dim sDescription As String

        bBusyOn = gbBusyOn()

        If mainform.SRDisplay.CurrentSearchResult.ContactCount <= 0 Then
            oaMsgBox(owner:=mainform,
                     sMessage:="This feature works the the Current Search Result, which is currently empty.")
        Else

            Dim bContinue As Boolean
            Dim bIsOwnerOnly As Boolean
            Dim bIsProxyOnly As Boolean
            Dim bIsPublic As Boolean
            Dim bIsPublicReadOnly As Boolean
            Dim bIsPublicInfoReadOnly As Boolean

            Using frm As New frmSRContactAccessNew
                With frm
                    .SetupForm()
                    .ShowDialog(owner:=mainform)

                    ' Every choice is copied to a local inside the Using block, because the form
                    ' is disposed at End Using.
                    bContinue = .bContinue
                    bIsOwnerOnly = .IsOwnerOnly
                    bIsProxyOnly = .IsProxyOnly
                    bIsPublic = .IsPublic
                    bIsPublicReadOnly = .IsPublicReadOnly
                    bIsPublicInfoReadOnly = .IsPublicInfoReadOnly
                    sDescription = .SelectDescription
                End With
            End Using

            ' If the dialog was not confirmed, all prompts are skipped and nothing is changed.
            If bContinue Then
                ' The description chosen in the dialog appears in the first warning so the user
                ' sees the target level before agreeing.
                If oaMsgBoxYesNo(owner:=mainform,
                                 sMessage:="DANGER" & Environment.NewLine & Environment.NewLine &
                                     "This feature will reset ALL contacts in the CURRENT SEARCH RESULT" & Environment.NewLine &
                                     "to access level '" & sDescription & "'." & Environment.NewLine &
                                     Environment.NewLine &
                                     "Are you sure you want to do this?") Then
                    If oaMsgBoxYesNo(owner:=mainform,
                                 sMessage:="Are you ABSOLUTELY sure you want to do this?") Then

                        If oaMsgBoxYesNo(owner:=mainform,
                                      sMessage:="LAST CHANCE!" & Environment.NewLine & Environment.NewLine &
                                      "You can't undo this feature." & Environment.NewLine &
                                      Environment.NewLine &
                                      "Are you ABSOLUTELY sure you want to do this?") = True Then

                            Dim uSearchResult As List(Of String)

                            uSearchResult = mainform.CurrentSREidList
                            mySetContactAccessLevelForSRNew(mainform,
                                                            uSearchResult:=uSearchResult,
                                                            bIsOwnerOnly:=bIsOwnerOnly,
                                                            bIsProxyOnly:=bIsProxyOnly,
                                                            bIsPublic:=bIsPublic,
                                                            bIsPublicReadOnly:=bIsPublicReadOnly,
                                                            bIsPublicInfoReadOnly:=bIsPublicInfoReadOnly)
                        End If
                    End If
                End If
            End If
        End If

ExitHere:
        'make sure we can always exit here from a control or meun exit
        On Error Resume Next

        'we have a knotty problem here
        'for what is going ON HERE
        'instead for task - wise
        gBusyOff(bBusyOn)

        Exit Sub
ErrorHandler:
        oaMsgBox(owner:=mainform,
                 sMessage:="Error: " & Err.Description)
        Resume ExitHere
    End Sub


    ''' <summary>
    ''' Returns 0 for an empty list without showing any form. Otherwise it returns the code of the
    ''' last batch sent, or -1 if the loop itself raises an error. The summary reports the list size
    ''' and how many contacts were in batches that returned 0.
    ''' </summary>
    Private Function mySetContactAccessLevelForSRNew(mainform As DbmainFrm,
                                                     uSearchResult As List(Of String),
                                                     bIsOwnerOnly As Boolean,
                                                     bIsProxyOnly As Boolean,
                                                     bIsPublic As Boolean,
                                                     bIsPublicReadOnly As Boolean,
                                                     bIsPublicInfoReadOnly As Boolean) As Integer
        On Error GoTo ErrorHandler

        Dim iRetval As Integer
        Dim sEntryID As String
        Dim iTotalProcessed As Integer
        Dim sError As String
        Dim lCount As Integer
        Dim bIsStopped As Boolean
        Dim iBatchSize As Integer
        Dim uList As List(Of String)

        sError = ""

        ' With a batch size of 20, 45 IDs are sent as 20, 20 and 5. The short last batch goes out
        ' because lIndex reaches lCount.
        iBatchSize = 20

        lCount = uSearchResult.Count
        If lCount <= 0 Then
            'Nothing to do
            'but so we don't come up as a failure
            Return 0
        End If

        'we want the busy cursor for the fetch, etc
        Cursor.Current = Cursors.WaitCursor

        'set up the stop/percent form to use for display
        Dim frm As New frmStopPercent
        frm.Text = "Set Contact Access Level"
        frm.SetMessage("Setting Access Level")
        frm.PercentOn()

        'Show it - which will set everything up.
        frm.StartModalSim(frmParent:=mainform)
        ' Refreshing here paints the progress form before the first request blocks the UI thread.
        frm.Refresh()

        'set up the batch edit stuff
        '------------------------------------------------------------------
        uList = Nothing

        For lIndex As Integer = 1 To lCount
            If frm.Stopped() Then
                bIsStopped = True
                Exit For
            End If

            'reset
            'Get from list
            sEntryID = uSearchResult.Item(lIndex - 1)

            ' The list is created on first use and then reused; it is cleared after each send
            ' rather than replaced.
            If uList Is Nothing Then
                uList = New List(Of String)
            End If

            uList.Add(sEntryID)

            ' A batch is sent when the list reaches 20 or when the last ID has been added. This
            ' also means a list smaller than 20 is sent in one call.
            If (lIndex = lCount) OrElse
                    uList.Count = iBatchSize Then
                iRetval = mySetContactAccessLevelBatchNew(mainform, uList,
                                                          bIsOwnerOnly, bIsProxyOnly, bIsPublic,
                                                          bIsPublicReadOnly, bIsPublicInfoReadOnly,
                                                          sError)
                ' Only a 0 return adds the batch size to the total. A failed batch is not counted,
                ' but the loop continues, so iRetval and sError end up holding the last batch's
                ' outcome.
                If iRetval = 0 Then
                    iTotalProcessed = iTotalProcessed + uList.Count
                End If
                uList.Clear()

                ' Progress moves only when a batch is sent: with 45 IDs it shows 20, 40 and then
                ' 45 of 45.
                frm.SetPercent(lIndex, lCount, False)
            End If

            ' A stop seen here ends the loop. IDs gathered into uList since the last send are not
            ' sent, which keeps them out of the processed total.
            If (frm.Stopped()) Then
                bIsStopped = True
                Exit For
            End If
        Next lIndex


ExitHere:
        'make sure we can always exit here from a control or meun exit
        On Error Resume Next

        'we have a knotty problem here
        'for what is going ON HERE
        'instead for task - wise
        Cursor.Current = Cursors.Default

        frm.StopModalSim()
        frm.Close()

        'display results
        Dim sText As String

        sText = ""

        ' The error section appears only when the last code is non-zero, and it shows sError from
        ' the last batch or from the error handler.
        If iRetval <> 0 Then
            sText = "An error occurred during this operation." & Environment.NewLine &
                    sError & Environment.NewLine &
                    Environment.NewLine
        End If

        ' The list size is always appended, so sText is never empty and the summary box is shown
        ' on each path that reaches here.
        sText = sText &
            "Total contacts in the list: " & lCount.ToString & Environment.NewLine &
            Environment.NewLine

        ' The wording depends on whether the run was stopped and on the total. For example, 1
        ' gives the singular sentence, 40 gives "40 contacts were processed.", and 0 gives "No
        ' contacts were processed."
        If bIsStopped Then
            If iTotalProcessed = 1 Then
                sText = sText & "1 contact was processed before it was stopped." & Environment.NewLine &
                Environment.NewLine

            ElseIf iTotalProcessed > 0 Then
                sText = sText & iTotalProcessed.ToString & " contacts were processed before it was stopped." & Environment.NewLine &
                Environment.NewLine
            Else
                sText = sText & "No contacts were processed." & Environment.NewLine &
                Environment.NewLine
            End If
        Else
            If iTotalProcessed = 1 Then
                sText = sText & "1 contact was processed." & Environment.NewLine &
                Environment.NewLine

            ElseIf iTotalProcessed > 0 Then
                sText = sText & iTotalProcessed.ToString & " contacts were processed." & Environment.NewLine &
                Environment.NewLine
            Else
                sText = sText & "No contacts were processed." & Environment.NewLine &
                Environment.NewLine

            End If
        End If

        If sText.Length > 0 Then
            ShowMsgBox(mainform, sText, Nothing)
        End If

        Return iRetval

ErrorHandler:
        ' Resuming at ExitHere still closes the progress form and shows the summary, now with this
        ' error text and -1.
        sError = "Unable to set contact access level." & Environment.NewLine &
             Err.Description & Environment.NewLine

        iRetval = -1
        Resume ExitHere
    End Function


    ''' <summary>
    ''' Sends one SetList request for the given IDs, with all five target flags as passed. Returns 0
    ''' without any request for an empty or Nothing list. It returns -101 with the HTTP message on a
    ''' failed call, -102 on a denied permission, or -1 on an unexpected error. sError is cleared
    ''' first, so a success leaves it empty for the caller.
    ''' </summary>
    Private Function mySetContactAccessLevelBatchNew(mainform As DbmainFrm,
                                                     sEntryIDs As List(Of String),
                                                     bIsOwnerOnly As Boolean,
                                                     bIsProxyOnly As Boolean,
                                                     bIsPublic As Boolean,
                                                     bIsPublicReadOnly As Boolean,
                                                     bIsPublicInfoReadOnly As Boolean,
                                                     ByRef sError As String) As Integer
        'sError is NOT WARNING

        On Error GoTo ErrorHandler

        Dim iRetval As Integer

        sError = ""

        ' The null-conditional Count makes a Nothing list behave like an empty one: no request is
        ' sent and 0 is returned.
        If sEntryIDs?.Count > 0 Then
            'set up the batch edit stuff
            '------------------------------------------------------------------
            Dim request As New DorvaZa.ContactAccess.SetListRequest
            With request         'Properties of this class instance

                .aid = ApiCredentials.gApiAid
                .sid = ApiCredentials.gApiSid
                .tzid = System.TimeZoneInfo.Local.Id

                .EntryIDs = sEntryIDs
                .ToOwnerOnly = bIsOwnerOnly
                .ToProxyOnly = bIsProxyOnly
                .ToPublicReadOnly = bIsPublicReadOnly
                .ToPublicInfoReadOnly = bIsPublicInfoReadOnly
                .ToPublic = bIsPublic

            End With

            Dim action = New OaApiClient.ContactAccess.SetList(ApiHttpClient.gApiHttpClient)
            iRetval = action.DoAction(request)

            If iRetval <> 0 Then
                iRetval = -101
                sError = action.HttpError.Message

            Else
                Dim result As DorvaZa.ContactAccess.SetListResult = action.ResultObject
                If result.PermissionDenied Then
                    iRetval = -102
                    sError = "Permission denied"

                End If
            End If
        End If

ExitHere:
        On Error Resume Next
        Return iRetval

ErrorHandler:
        ' Only the raw error description is returned here; the caller adds its own context when it
        ' builds the summary.
        sError = Err.Description
        iRetval = -1
        Resume ExitHere
    End Function

End Module
End Namespace
