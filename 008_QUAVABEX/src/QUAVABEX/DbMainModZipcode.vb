Namespace QUAVABEX
Module DbMainModZipcode
    ''' <summary>
    ''' Shows the zip lookup dialog modally, with the busy state set for its whole duration. Focus
    ''' then returns to the search result panel.
    ''' </summary>
    Public Sub ZipcodeUtility(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Dim sErrorDescription As String
        Dim bWasBusy As Boolean

        bWasBusy = gbBusyOn()

        Using form As New frmZipLookupNet

            Cursor.Current = Cursors.Default

            form.ShowDialog(mainform)
            form.Close()
        End Using

        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bWasBusy)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks the web service to fill in zip codes for every contact in the current search result. It
    ''' sends one request per contact, shows a progress window that can be stopped, and then reports
    ''' the counts.
    ''' </summary>
    Public Sub FindZipcodes(ByVal mainform As DbmainFrm)
        On Error Resume Next

        Dim iReply As Integer

        Dim sErrorDescription As String
        Dim sMsg As String

        Dim bWasBusy As Boolean

        bWasBusy = gbBusyOn()
        mainform.Refresh()
        Dim bContinue As Boolean = True
        ' With nothing to process the user is told so, and every later block is skipped through
        ' bContinue.
        If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) = 0 Then
            bContinue = False
            oaMsgBox(mainform,
                     "This operation processes the contacts in the Current Search Result." & System.Environment.NewLine & System.Environment.NewLine &
                     "The Current Search Result is empty.", "")
        End If

        Dim bReplaceExistingValues As Boolean

        If bContinue Then
            Using form As New frmFindZipcodesNet
                With form
                    .SetupForm()
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    ' Closing the dialog without OK sets bContinue to False, so no progress window
                    ' opens and no summary is shown.
                    bContinue = .bOK
                    bReplaceExistingValues = False
                End With
            End Using
        End If

        Dim alDelete As List(Of String)
        Dim frmStop As frmStopPercent
        Dim bCanceled As Boolean
        Dim iUpdatedCount As Integer
        Dim iError As Integer

        alDelete = Nothing

        frmStop = Nothing

        Dim i As Integer
        Dim iCountToAdd As Integer

        Dim sTempID As String
        Dim bIsChanged As Boolean

        Dim sSQL As String

        ' Start: Validation and data collection.
        If bContinue Then
            ' Start: Collect the (top-level) contact EntryIDs of the selected contacts.
            ' Can't allow anyone else in the PB while this is going on.
            frmStop = New frmStopPercent
            frmStop.Text = "Add Zip Code to Addresses"
            frmStop.SetMessage("Add Zip Code to Addresses")
            frmStop.PercentOn()
            frmStop.StartModalSim(mainform)

            ' The EntryIDs are copied into a list first, and the update loop works on this
            ' snapshot. Stopping during the copy skips every request but still reports "Operation
            ' Canceled" with zero counts.
            alDelete = New List(Of String)
            With mainform.SRDisplay.CurrentSearchResult
                For j As Integer = 0 To .ContactCount - 1
                    alDelete.Add(.EntryID(j))
                    If frmStop.Stopped Then
                        bCanceled = True
                        Exit For
                    End If
                Next j
            End With
            ' End: Collect the (top-level) contact EntryIDs of the selected contacts.
        End If
        ' End: Validation and data collection.

        ' Start: Perform the Update.
        If (bContinue AndAlso Not bCanceled) Then
            iCountToAdd = 0
            If alDelete?.Count > 0 Then

                ' Start: Loop through the Contacts.
                For Each sTempID In alDelete
                    ' This is checked before each request, so a request already sent finishes
                    ' before the loop stops.
                    If (frmStop.Stopped) Then
                        bCanceled = True
                        Exit For
                    End If

                    Dim oRequest = New DorvaZa.Contact.AddZipcodeRequest()

                    'Authentication for api calls
                    oRequest.aid = ApiCredentials.gApiAid
                    oRequest.sid = ApiCredentials.gApiSid

                    'Set TimeZone
                    oRequest.tzid = TimeZoneInfo.Local.Id

                    oRequest.EntryID = sTempID
                    oRequest.ReplaceExistingValue = bReplaceExistingValues

                    'Call API
                    Dim agent = New OaApiClient.Contact.AddZipcode(ApiHttpClient.gApiHttpClient)
                    iReply = agent.DoAction(oRequest)
                    ' A nonzero reply converts to True and marks a failed call. Such a contact is
                    ' counted in neither iCountToAdd nor iError.
                    If (iReply) Then
                        'Error occured calling API.
                    Else
                        ' Get API call result
                        Dim oResult As DorvaZa.Contact.AddZipcodeResult = agent.ResultObject

                        'API Returned Permission error
                        If oResult.PermissionDenied Then
                            iError += 1
                        Else
                            ' Only contacts the service reports as changed count as updated.
                            ' Unchanged contacts add to neither total.
                            If oResult.IsChanged Then
                                iCountToAdd += 1
                            End If
                        End If
                    End If

                    If (bCanceled) Then
                        Exit For
                    End If
                    i += 1

                    ' Progress is i out of the list size. For example, after the 3rd of 12
                    ' contacts SetPercent gets 3 and 12.
                    frmStop.SetPercent(i, alDelete.Count, True)
                Next
                ' End: Loop through the Contacts.

            End If
        End If
        ' End: Perform the Update.

        ' Start: Close the stop form, if it is still open.
        If frmStop IsNot Nothing Then
            ' The progress window is closed on every path that opened it, before the summary is
            ' shown.
            frmStop.StopModalSim()
            frmStop.Close()
            frmStop = Nothing
        End If
        ' End: Close the stop form, if it is still open.

        ' Start: Notify the operator of the results.
        If bContinue Then
            Dim sErrorMessage As String = ""

            If bCanceled Then
                sErrorMessage = "Operation Canceled." & System.Environment.NewLine & System.Environment.NewLine
            Else
                sErrorMessage = "Operation Completed." & System.Environment.NewLine & System.Environment.NewLine
            End If

            ' A count of 0 gives "No contacts were updated.", 1 gives the singular form, and 5
            ' gives "5 contacts were updated.". The could-not-update line is added only when
            ' iError is above 0.
            If iCountToAdd = 0 Then
                sErrorMessage = sErrorMessage & "No contacts were updated." & System.Environment.NewLine & System.Environment.NewLine
            ElseIf iCountToAdd = 1 Then
                sErrorMessage = sErrorMessage & "1 contact was updated." & System.Environment.NewLine & System.Environment.NewLine
            Else
                sErrorMessage = sErrorMessage & iCountToAdd.ToString & " contacts were updated." & System.Environment.NewLine & System.Environment.NewLine
            End If

            If iError = 0 Then
            ElseIf iError = 1 Then
                sErrorMessage = sErrorMessage & "1 contact could not be updated."
            Else
                sErrorMessage = sErrorMessage & iError.ToString & " contacts could not be updated."
            End If

            oaMsgBox(mainform, sErrorMessage, "")
        End If
        ' End: Notify the operator of the results.

        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bWasBusy)
    End Sub
    ''' <summary>
    ''' This follows the same flow as FindZipcodes, but asks the service to add counties.
    ''' </summary>
    Public Sub AddCounty(ByVal mainform As DbmainFrm)
        Dim iReply As Integer

        Dim sErrorDescription As String

        Dim bWasBusy As Boolean

        On Error Resume Next

        bWasBusy = gbBusyOn()
        mainform.Refresh()
        Dim bContinue As Boolean = True
        If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) = 0 Then
            bContinue = False
            oaMsgBox(mainform,
                     "This operation processes the contacts in the Current Search Result." & System.Environment.NewLine & System.Environment.NewLine &
                     "The Current Search Result is empty.", "")
        End If

        Dim bReplaceExistingValues As Boolean

        If bContinue Then
            Using form As New frmAddCountyNet
                With form
                    .SetupForm()
                    Cursor.Current = Cursors.Default
                    .ShowDialog(mainform)
                    bContinue = .bOK
                    ' ReplaceExistingValue for every request follows this choice from the dialog.
                    bReplaceExistingValues = .bReplace
                End With
            End Using
        End If

        Dim alDelete As List(Of String)
        Dim frmStop As frmStopPercent
        Dim bCanceled As Boolean
        Dim iUpdatedCount As Integer
        Dim iError As Integer

        alDelete = Nothing

        frmStop = Nothing

        Dim i As Integer
        Dim iCountToAdd As Integer

        Dim sTempID As String
        Dim bIsChanged As Boolean

        Dim sSQL As String

        ' Start: Validation and data collection.
        If bContinue Then
            ' Start: Collect the (top-level) contact EntryIDs of the selected contacts.
            ' Can't allow anyone else in the PB while this is going on.
            frmStop = New frmStopPercent
            ' Stopping during the collection below skips all requests but still reports "Operation
            ' Canceled".
            frmStop.Text = "Add County to Addresses"
            frmStop.SetMessage("Add County to Addresses")
            frmStop.PercentOn()
            frmStop.StartModalSim(mainform)

            alDelete = New List(Of String)
            With mainform.SRDisplay.CurrentSearchResult
                For j As Integer = 0 To .ContactCount - 1
                    alDelete.Add(.EntryID(j))
                    If frmStop.Stopped Then
                        bCanceled = True
                        Exit For
                    End If
                Next j
            End With
            ' End: Collect the (top-level) contact EntryIDs of the selected contacts.
        End If
        ' End: Validation and data collection.

        ' Start: Perform the Update.
        If (bContinue AndAlso bCanceled = False) Then
            iCountToAdd = 0
            If alDelete?.Count > 0 Then
                ' Can't allow anyone else in the PB while this is going on.

                ' Start: Loop through the Contacts.
                For Each sTempID In alDelete
                    If (frmStop.Stopped) Then
                        bCanceled = True
                        Exit For
                    End If

                    Dim oRequest = New DorvaZa.Contact.AddCountyRequest()

                    'Authentication for api calls
                    oRequest.aid = ApiCredentials.gApiAid
                    oRequest.sid = ApiCredentials.gApiSid

                    'Set TimeZone
                    oRequest.tzid = TimeZoneInfo.Local.Id

                    oRequest.EntryID = sTempID
                    oRequest.ReplaceExistingValue = bReplaceExistingValues

                    'Call API
                    Dim agent = New OaApiClient.Contact.AddCounty(ApiHttpClient.gApiHttpClient)
                    iReply = agent.DoAction(oRequest)
                    ' A nonzero reply is a failed call and is counted in neither total.
                    If (iReply) Then
                        'Error occured calling API.
                    Else
                        ' Get API call result
                        Dim oResult As DorvaZa.Contact.AddCountyResult = agent.ResultObject

                        'API Returned Permission error
                        If oResult.PermissionDenied Then
                            iError += 1
                        Else
                            If oResult.IsChanged Then
                                iCountToAdd += 1
                            End If
                        End If
                    End If

                    If (bCanceled) Then
                        Exit For
                    End If
                    i += 1

                    ' For example, after the 5th of 20 contacts SetPercent gets 5 and 20.
                    frmStop.SetPercent(i, alDelete.Count, True)
                Next
                ' End: Loop through the Contacts.
            End If
        End If
        ' End: Perform the Update.

        ' Start: Close the stop form, if it is still open.
        If frmStop IsNot Nothing Then
            frmStop.StopModalSim()
            frmStop.Close()
            frmStop = Nothing
        End If
        ' End: Close the stop form, if it is still open.

        ' Start: Notify the operator of the results.
        If bContinue Then
            Dim sErrorMessage As String = ""

            If bCanceled Then
                sErrorMessage = "Operation Canceled." & System.Environment.NewLine & System.Environment.NewLine
            Else
                sErrorMessage = "Operation Completed." & System.Environment.NewLine & System.Environment.NewLine
            End If

            If iCountToAdd = 0 Then
                sErrorMessage = sErrorMessage & "No contacts were updated." & System.Environment.NewLine & System.Environment.NewLine
            ElseIf iCountToAdd = 1 Then
                sErrorMessage = sErrorMessage & "1 contact was updated." & System.Environment.NewLine & System.Environment.NewLine
            Else
                sErrorMessage = sErrorMessage & iCountToAdd.ToString & " contacts were updated." & System.Environment.NewLine & System.Environment.NewLine
            End If

            If iError = 0 Then
            ElseIf iError = 1 Then
                sErrorMessage = sErrorMessage & "1 contact could not be updated."
            Else
                sErrorMessage = sErrorMessage & iError.ToString & " contacts could not be updated."
            End If

            oaMsgBox(mainform, sErrorMessage, "")
        End If
        ' End: Notify the operator of the results.

        mainform.ActiveControl = mainform.panelSR

        gBusyOff(bWasBusy)
    End Sub
End Module
End Namespace
