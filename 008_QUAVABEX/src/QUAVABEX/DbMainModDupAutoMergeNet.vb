' Runs an automated duplicate-contact merge. DupContactAutoMerge shows an options form, passes the
' chosen criteria to DupSearchApi, asks for confirmation twice, and then calls DupMergeApi for
' each returned pair while a status form shows progress. The main form stays disabled and the busy
' state stays set from the start until the end, whether or not an error occurs. Errors reach the
' user as one message box. The return value is 0 on success, the setup form's code, or -101 on an
' exception.
Imports QUAVABEX.AccLogin4

Namespace QUAVABEX
Module DbMainModDupAutoMergeNet
    Public Function DupContactAutoMerge(ByVal mainform As DbmainFrm) As Integer
        Dim iReturn As Integer
        Dim sErrorDescription As String = ""

        ' The previous busy state is captured here so that gBusyOff can restore it at the end.
        Dim bBusyOn As Boolean = gbBusyOn()

        Dim ok As Boolean
        Try
            mainform.Enabled = False

            Dim model As New FormModels.DupAutoMerge

            'showform
            Using frm = New DupAutoMergeForm
                iReturn = frm.SetupForm(model)
                If iReturn <> 0 Then
                    sErrorDescription = frm.ErrorDescription
                Else
                    frm.ShowDialog(mainform)

                    ' The merge continues only if at least one criterion was ticked, so closing
                    ' the options form without choosing any skips the search.
                    ok = model.Result_SameAddress _
                            OrElse model.Result_SameEmail _
                            OrElse model.Result_SamePhone _
                            OrElse model.Result_UseNameOnly
                End If
            End Using

            'find list of duplicates
            Dim listResults As DorvaZa.ContactDup.SearchResult = Nothing
            If iReturn = 0 Then
                If ok Then
                    listResults = DupSearchApi(model)

                    ' With the null-conditional chain, a missing result or item list compares as
                    ' Nothing, which If treats as False, so it falls into the "No duplicate
                    ' contacts" branch.
                    If listResults?.Items?.Count > 0 Then
                        ok = modMsgBox.ShowMsgBoxYesNoSmall(mainform, DupMsg(listResults.Items.Count), "Duplicate Contact Search", False, False, False, False, False)

                        If ok Then
                            ' This second, separate prompt also has to be accepted, because a
                            ' deleted contact can't be restored.
                            ok = ShowMsgBoxYesNoSmall(mainform, DupMsg2(), "Duplicate Contact Search", False, False, False, False, False)
                        End If
                    Else
                        ok = False
                        ShowMsgBoxSmall(mainform, Environment.NewLine & "No duplicate contacts were found.", "Duplicate Contact Search", False, False)
                    End If
                End If
            End If

            If iReturn = 0 Then
                'loop through list and call DupMergeApi
                If ok Then
                    Dim iCnt As Integer = listResults.Items.Count
                    Using aform = New DupAutoMergeStatusForm
                        Dim iCntActual As Integer = 0 'number of contacts actually merged
                        Dim iCntTotal As Integer = 0 'total contacts that may be merged
                        aform.SetProgress(iCntActual, iCntTotal, iCnt)
                        aform.ShowForm(mainform)

                        ' Pauses for about two seconds (40 × 50 ms) while still pumping messages,
                        ' so the status form paints and the user can press stop before any merge
                        ' starts.
                        For cnt = 1 To 40
                            Threading.Thread.Sleep(50)
                            System.Windows.Forms.Application.DoEvents()

                            If aform.bStop Then Exit For
                        Next

                        ' In each tuple, Item1 is the contact to keep and Item2 is the contact to
                        ' delete.
                        For Each val As Tuple(Of String, String) In listResults.Items
                            System.Windows.Forms.Application.DoEvents()
                            System.Windows.Forms.Application.DoEvents()

                            If aform.bStop Then Exit For

                            Dim KeepName As String = Nothing, FailReason As String = Nothing
                            ' DupMergeApi throws on an HTTP failure, which jumps to the Catch and
                            ' abandons the remaining pairs. A False return only records a failed
                            ' merge, and the loop goes on.
                            If DupMergeApi(val.Item1, val.Item2,
                                                    KeepName, FailReason) Then
                                iCntActual += 1
                                aform.AddSuccess(KeepName)
                                ' Only a successful merge removes the deleted entry from the
                                ' result display, so failed pairs stay visible.
                                mainform.SRDisplay.RemoveEntryByEntryIDAll(val.Item2, True)
                            Else
                                aform.AddFail(KeepName, FailReason)
                            End If

                            ' iCntTotal counts attempted pairs. For example, with 10 pairs of
                            ' which 7 merge, the last progress reading is 7 actual out of 10
                            ' attempted, of 10 found.
                            iCntTotal += 1

                            aform.ShowForm(mainform)
                            aform.SetProgress(iCntActual, iCntTotal, iCnt)

                            System.Windows.Forms.Application.DoEvents()
                            System.Windows.Forms.Application.DoEvents()
                        Next

                        ' The form is hidden and then reopened modally, so the user reviews the
                        ' final summary before the status form is disposed.
                        aform.Visible = False
                        aform.Done()
                        aform.ShowDialog(mainform)
                    End Using
                End If
            End If

        Catch ex As Exception
            iReturn = -101
            sErrorDescription = "Error in DupContactRemoval" & Environment.NewLine & ex.ToString
        End Try

        If Not String.IsNullOrWhiteSpace(sErrorDescription) Then oaMsgBox(mainform, sErrorDescription, "")

        ' This runs after the Try block on every path, so the main form is always re-enabled and
        ' the busy state restored.
        mainform.Enabled = True
        gBusyOff(bBusyOn)
        mainform.ActiveControl = mainform.panelSR

        Return iReturn
    End Function

    Private Function DupMsg(ByVal count As Integer) As String
        Return "" & Environment.NewLine _
            & $"Possible duplicate contacts found: {count}" & Environment.NewLine _
            & Environment.NewLine _
            & "Some of the duplicates found by the search may not be merged. The merging process has other criteria that are required for an automated merge." & Environment.NewLine _
            & Environment.NewLine _
            & "IMPORTANT: Any duplicate contacts that are deleted can't be restored." & Environment.NewLine _
            & Environment.NewLine _
            & "Would you like to continue with the automated merge?"
    End Function

    Private Function DupMsg2() As String
        Return "" & Environment.NewLine _
            & "ARE YOU SURE?" & Environment.NewLine _
            & Environment.NewLine _
            & "IMPORTANT: Any duplicate contacts that are deleted can't be restored." & Environment.NewLine _
            & Environment.NewLine _
            & "Would you like to continue with the automated merge?"
    End Function

    Private Function DupSearchApi(ByVal model As FormModels.DupAutoMerge) As DorvaZa.ContactDup.SearchResult
        Dim request As New DorvaZa.ContactDup.SearchRequest() With {
            .aid = gApiAid, .sid = gApiSid, .tzid = TimeZoneInfo.Local.Id,
            .SameAddress = model.Result_SameAddress,
            .SameEmail = model.Result_SameEmail,
            .SamePhone = model.Result_SamePhone,
            .RequireAllSameValues = False,
            .UseCreateDate = model.Result_UseCreateDate,
            .SinceCreateDate = model.Result_SinceCreateDate
            }

        Dim apiAction As New OaApiClient.ContactDup.Search(ApiHttpClient.gApiHttpClient)
        ' A nonzero DoAction result is turned into an exception carrying the HTTP error message,
        ' so the caller sees the failure through its Catch.
        If apiAction.DoAction(request) <> 0 Then Throw New Exception(apiAction.HttpError.Message)

        Return apiAction.ResultObject
    End Function

    Private Function DupMergeApi(ByVal KeepID As String, ByVal DeleteID As String,
                            ByRef KeepName As String, ByRef FailReason As String) As Boolean
        KeepName = ""
        FailReason = ""

        Dim request As New DorvaZa.ContactDup.MergeRequest With {
            .aid = gApiAid, .sid = gApiSid, .tzid = TimeZoneInfo.Local.Id,
            .KeepEntryID = KeepID,
            .DeleteEntryID = DeleteID,
            .SkipLogMerge = AccLogin4.gFeatureStatus.IsDisableContactLog
        }
        Dim apiAction = New OaApiClient.ContactDup.Merge(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> 0 Then Throw New Exception(apiAction.HttpError.Message)

        Dim result As DorvaZa.ContactDup.MergeResult = apiAction.ResultObject
        ' The TypeOf test is also False for a Nothing result, which then counts as a failure with
        ' an empty KeepName and FailReason.
        If TypeOf (result) Is DorvaZa.ContactDup.MergeResult Then
            KeepName = result.KeepName
            If result.TestFailed Then FailReason = result.TestFailedReason
            Return Not result.TestFailed
        End If

        Return False
    End Function


End Module
End Namespace
