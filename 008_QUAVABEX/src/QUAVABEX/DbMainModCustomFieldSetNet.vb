' Sets or clears one contact custom field for each contact ID in a search result, sending one
' CustomSet request per contact through the shared API client. The main form provides the field
' list through mContactEditFields and has its SRDisplay refreshed once any contact is saved. A
' progress dialog with a Stop button stays up throughout. After a three-second grace period,
' contacts are updated in list order until the end, a stop, or the first failed request. A closing
' message gives the count of changed contacts and per-contact problems, and the return value is 0,
' -1001 for a failed request, or -1 for an unexpected error.
Option Explicit On
Option Strict On

Namespace QUAVABEX
Module DbMainModCustomFieldSetNet

    ''' <summary>
    ''' A blank sNewValue means clear the field; bOverwrite is passed unchanged to each request.
    ''' </summary>
    Public Function CustomFieldSetForSR(mainform As DbmainFrm, sFieldGUID As String, sNewValue As String, bOverwrite As Boolean, uSearchResult As List(Of String)) As Integer

        On Error GoTo oops
        Dim iReturn As Integer = 0
        Dim sReturn As String = ""
        Dim bCanSet As Boolean = False
        Dim bIsClearAction As Boolean = False
        Dim sResult As String = ""
        Dim uFields As DorvaZa.FieldList.ContactEditListResult = mainform.mContactEditFields
        Dim uCustomField As DorvaZa.FieldList.ContactEditCustomItem = Nothing
        Dim oStopPercent As frmStopPercent = Nothing
        Dim bIsDialogBoxVisible As Boolean
        Dim mRecordCount As Integer = 0
        Dim mRecordsUpdated As Integer = 0
        Dim mProcessCancelled As Boolean = False
        Dim mTime As DateTime

        ' Unlike the copy, a single custom field is enough, but there must be at least one contact
        ' and a non-Nothing field list.
        If ((uSearchResult?.Count > 0) _
            AndAlso (uFields?.CustomFields?.Count > 0)) Then
            bCanSet = True
        End If

        ' FIND THE CUSTOM FIELD THE BASED ON THE GIVEN FieldGUID
        If (bCanSet) Then

            ' The field is looked up only if AccGuidHelper accepts the ID; a missing or read-only
            ' field ends the call with return 0 and no message.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sFieldGUID, "B") Then
                uCustomField = FindCustomField(uFields, sFieldGUID)
            End If

            ' CAN'T FIND CONTACT CUSTOM FIELD, OR CAN'T EDIT CONTACT CUSTOM FIELD VALUE
            If (uCustomField Is Nothing) Then
                bCanSet = False
            ElseIf (Not uCustomField.CanEditValue) Then
                bCanSet = False
            End If
        End If

        ' IS THIS A "CLEAR" ACTION?
        If (bCanSet) Then

            ' A Nothing, empty or whitespace-only value turns the run into a clear that sends ""
            ' and titles the dialog Clear Custom Field; any other value has its surrounding
            ' whitespace trimmed.
            If (String.IsNullOrWhiteSpace(sNewValue)) Then
                sNewValue = ""
                bIsClearAction = True
            Else
                sNewValue = sNewValue.Trim
            End If
        End If

        ' MAKE SURE WE HAVE SOMETHING TO DO
        If (bCanSet) Then

            oStopPercent = New frmStopPercent
            Cursor.Current = Cursors.WaitCursor
            If (bIsClearAction) Then
                oStopPercent.Text = "Clear Custom Field"
            Else
                oStopPercent.Text = "Set Custom Field"
            End If
            oStopPercent.SetMessage(uCustomField.FieldName)
            oStopPercent.PercentOn()
            oStopPercent.StartModalSim(mainform)
            bIsDialogBoxVisible = True
        End If

        ' WAIT A FEW SECONDS BEFORE ALLOWING STOP
        If (bCanSet) Then

            ' Pumping only the message loop for three seconds lets the user stop before any
            ' request goes out; a stop here clears bCanSet, so no contact changes and no summary
            ' is built.
            mTime = Now.AddSeconds(3)
            Do While (mTime > Now) AndAlso (Not mProcessCancelled)
                Application.DoEvents()
                Application.DoEvents()

                If oStopPercent.Stopped Then
                    mProcessCancelled = True
                    bCanSet = False
                    sResult = "The action was stopped before any contacts were changed."
                End If
            Loop
        End If

        ' LOOP THROUGH THE LIST OF CONTACT RECORD ENTRY IDs
        ' TO PERFORM THE CUSTOM FIELD SET
        If (bCanSet) Then
            mRecordCount = uSearchResult.Count

            ' Counts from 1 so mX can go straight to SetPercent; the list is read at mX - 1.
            For mX As Integer = 1 To mRecordCount

                If oStopPercent.Stopped Then
                    mProcessCancelled = True
                    Exit For
                End If

                Dim EntryId As String = uSearchResult(mX - 1)
                Dim sEntryResult As String = ""
                Dim setRequest As New DorvaZa.Contact.CustomSetRequest()
                ' The same trimmed or empty value and field ID go into every contact's request.
                setRequest.aid = ApiCredentials.gApiAid
                setRequest.sid = ApiCredentials.gApiSid
                setRequest.tzid = TimeZoneInfo.Local.Id
                setRequest.EntryID = EntryId
                setRequest.FieldID = uCustomField.FieldID
                setRequest.NewValue = sNewValue
                setRequest.OverwriteExistingValue = bOverwrite

                Dim client As New OaApiClient.Contact.CustomSet(ApiHttpClient.gApiHttpClient)

                ' do the web request
                If (client.DoAction(setRequest) = 0) Then

                    ' grab the results and we're finished
                    Dim resRes As DorvaZa.Contact.CustomSetResult = client.ResultObject
                    If (resRes.PermissionDenied) Then
                        If (resRes.NotFound) Then
                            sEntryResult = "Contact not found"
                        Else
                            sEntryResult = "Contact Access Denied"
                        End If
                    ElseIf (resRes.IsSaved) Then
                        mRecordsUpdated += 1
                    End If
                Else
                    ' error
                    sEntryResult = $"Unable to set the custom field.{Environment.NewLine}{Environment.NewLine}{client.HttpError.Message}"
                    ' The first failed call stops the loop, and contacts saved before it keep
                    ' their new value.
                    iReturn = -1001
                End If

                ' next
                If (sEntryResult.Length > 0) Then
                    sResult = sResult & sEntryResult & vbCrLf
                End If

                ' error?
                If (iReturn <> 0) Then
                    Exit For
                End If

                ' set percent
                oStopPercent.SetPercent(mX, mRecordCount, False)

                ' stop?
                If oStopPercent.Stopped Then
                    mProcessCancelled = True
                    Exit For
                End If
            Next
        End If

        ' SUCCESS OR FAILURE
NextStep:
        ' Every exit passes through here, including after oops; Resume Next stops a cleanup error
        ' from re-entering the handler.
        On Error Resume Next

        ' STOP SPINNING THE HOURGLASS AND CLOSE THE STOP DIALOG BOX
        Cursor.Current = Cursors.Default
        If oStopPercent IsNot Nothing Then

            If bIsDialogBoxVisible Then
                oStopPercent.StopModalSim()
                bIsDialogBoxVisible = False
            End If
            oStopPercent.Close()
        End If

        ' The display cache is cleared and redrawn only when at least one contact was saved.
        If mRecordsUpdated > 0 Then
            mainform.SRDisplay.ClearColumnDataCacheAll()
            mainform.SRDisplay.DrawDisplay(-1)
        End If

        ' DISPLAY STATUS IF NECESSARY
        If (bCanSet) Then

            sReturn = ""
            If iReturn <> 0 Then
                sReturn = $"An error occurred during this operation.{Environment.NewLine}{sResult}{Environment.NewLine}{Environment.NewLine}"
            End If

            If mProcessCancelled Then
                sReturn = sReturn & $"Not all contacts were changed before the operation was stopped.{Environment.NewLine}{Environment.NewLine}"
            End If

            ' For example, 2 saved contacts and one not found give "2 contacts were changed."
            ' followed by "Contact not found".
            If mRecordsUpdated = 1 Then
                sReturn = $"{sReturn}1 contact was changed.{Environment.NewLine}{Environment.NewLine}"
            ElseIf mRecordsUpdated > 0 Then
                sReturn = $"{sReturn}{mRecordsUpdated.ToString()} contacts were changed.{Environment.NewLine}{Environment.NewLine}"
            Else
                sReturn = $"{sReturn}No contacts were changed.{Environment.NewLine}{Environment.NewLine}"
            End If

            If sResult.Length > 0 Then
                sReturn = sReturn & sResult
            End If
        End If

        If sReturn.Length > 0 Then
            ShowMsgBox(mainform, sReturn, Nothing, False, False)
        End If

        Return iReturn
oops:
        ' Records the error text with its hex number and returns -1 through NextStep, where the
        ' dialog is closed and the summary shown if the set had started.
        sResult = $"{sResult}Unable to copy contact custom field data.{Environment.NewLine}{Err.Description} ({Hex(Err.Number)}){Environment.NewLine}"
        iReturn = -1
        Resume NextStep

    End Function

    ''' <summary>
    ''' Returns the first custom field whose FieldID equals id as a plain string comparison, or
    ''' Nothing when no field matches or the search throws.
    ''' </summary>
    Private Function FindCustomField(uFields As DorvaZa.FieldList.ContactEditListResult, id As String) As DorvaZa.FieldList.ContactEditCustomItem

        Try
            Return uFields.CustomFields.Find(
        Function(p As DorvaZa.FieldList.ContactEditCustomItem) p.FieldID = id
    )
        Catch
            ' DO NOTHING
        End Try

        Return Nothing
    End Function


End Module
End Namespace
