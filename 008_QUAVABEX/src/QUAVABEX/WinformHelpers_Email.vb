' Wraps three dialog-driven workflows behind integer result codes: editing email-marketing
' options, creating a referral link between two contacts, and deleting a referral link. Each
' public method first clears its ErrorDescription and its change flag. It returns 0 on success or
' when the user backs out. Its Finally block copies a local error text into ErrorDescription only
' when the code is nonzero. The referral methods send requests through the shared
' ApiHttpClient.gApiHttpClient, with the global aid and sid credentials and the local time zone
' id, and report the server's IsSaved flag as IsReferralLinkChanged.
Imports OaApiClient
Imports DorvaZa

Namespace QUAVABEX
Public Class winformMarketingOptionsHelper

    ''' <summary>
    ''' Holds the text of the last failure; it is emptied at the start of each call and refilled
    ''' only when the call returns nonzero.
    ''' </summary>
    Public Property ErrorDescription As String
    Public Property IsOptionsSaved As Boolean

    ''' <summary>
    ''' Returns 0 after the options dialog closes, SetupForm's own nonzero code if the form cannot
    ''' be prepared, or -211 if anything throws; IsOptionsSaved takes the dialog's IsSaved only on
    ''' the path that showed it.
    ''' </summary>
    Public Function ShowMarketingOptions(fParent As Form) As Integer
        Dim iRetVal As Integer
        Dim sErrorDescription = ""

        Try
            ErrorDescription = ""
            IsOptionsSaved = False

            Using ff = New frmEMOptionsApi
                With ff
                    iRetVal = .SetupForm()
                    If iRetVal <> 0 Then
                        sErrorDescription = .ErrorDescription
                        ' Exit Try skips the dialog but still runs Finally, and the Using block
                        ' disposes the form on the way out, so the setup code and its message
                        ' reach the caller.
                        Exit Try
                    End If

                    .ShowDialog(fParent)
                    IsOptionsSaved = .IsSaved

                End With

            End Using

        Catch ex As Exception
            iRetVal = -211
            sErrorDescription = ex.ToString

        Finally
            ' Guarding on the code leaves ErrorDescription empty on success, because it was
            ' already cleared at the top of the Try.
            If iRetVal <> 0 Then
                ErrorDescription = sErrorDescription
            End If

        End Try

        Return iRetVal
    End Function

End Class

Public Class winformReferralHelper

    Public Property ErrorDescription As String
    Public Property IsReferralLinkChanged As Boolean

    ''' <summary>
    ''' Lets the user pick a second contact and records which of the two referred the other. Returns
    ''' 0 with IsReferralLinkChanged False when the pick is not a valid non-null GUID or is the same
    ''' contact as sEntryID1. Returns -102 for a failed name lookup or a server permission denial,
    ''' -103 for a denied lookup, -101 for a failed HTTP call and -1501 on an exception.
    ''' </summary>
    Public Function NewReferralLink(fParent As Form, sEntryID1 As String) As Integer
        Dim iRetVal As Integer
        Dim sErrorDescription = ""

        Try
            ErrorDescription = ""
            IsReferralLinkChanged = False

            Dim sEntryID2 As String = Nothing
            Using ff = New frmFindContactNet
                With ff
                    iRetVal = .SetupForm("", "", "", False)
                    If iRetVal = 0 Then
                        .ShowDialog(fParent)
                        sEntryID2 = .SelectedEntryID

                    Else
                        sErrorDescription = .ErrorDescription
                    End If

                End With

            End Using

            If iRetVal = 0 Then
                ' When the selection fails this GUID check, nothing else runs and the method
                ' returns 0.
                If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID2, "B") Then
                    ' Comparison ignores case, so the same GUID in different letter case still
                    ' counts as the same contact and no link is offered.
                    If Not sEntryID1.Equals(sEntryID2, StringComparison.OrdinalIgnoreCase) Then
                        Dim sName1 As String = ""
                        Dim sName2 As String = ""

                        ' Both names are fetched to label the choice in the next dialog; the
                        ' second lookup is skipped once the first has set a nonzero code.
                        Dim r1 = ApiContactItem.GetContactNameOnly(sEntryID1, sErrorDescription, False)
                        If r1 Is Nothing Then
                            iRetVal = -102
                        ElseIf r1.PermissionDenied Then
                            iRetVal = -103
                            sErrorDescription = "Permission denied to contact 1"
                        Else
                            sName1 = ApiContactNameItem.FormatFirstLastOrCompany(r1.Name)
                        End If

                        If iRetVal = 0 Then
                            Dim r2 = ApiContactItem.GetContactNameOnly(sEntryID2, sErrorDescription, False)
                            If r2 Is Nothing Then
                                iRetVal = -102
                            ElseIf r2.PermissionDenied Then
                                iRetVal = -103
                                sErrorDescription = "Permission denied to contact 2"
                            Else
                                sName2 = ApiContactNameItem.FormatFirstLastOrCompany(r2.Name)
                            End If

                        End If

                        Dim bIsOK = False
                        Dim bAIsReferred = False
                        ' When either lookup failed, the code here is nonzero, the dialog is never
                        ' shown and bIsOK stays False.
                        If iRetVal = 0 Then
                            Using ff = New frmEMReferralLinkNew
                                With ff
                                    iRetVal = .SetupForm(sName1, sName2)
                                    If iRetVal = 0 Then
                                        .ShowDialog(fParent)
                                        bIsOK = .Saved
                                        bAIsReferred = .AReferredB

                                    Else
                                        sErrorDescription = .ErrorDescription
                                    End If

                                End With

                            End Using

                        End If

                        If iRetVal = 0 Then
                            If bIsOK Then
                                Dim oAdd As New ContactReferralLink.AddRequest With {
                                    .aid = ApiCredentials.gApiAid,
                                    .sid = ApiCredentials.gApiSid,
                                    .tzid = TimeZoneInfo.Local.Id
                                }
                                With oAdd
                                    ' AReferredB decides the direction: with A = sEntryID1 and B =
                                    ' sEntryID2, True stores A as ReferredByEid and B as
                                    ' ReferredEid, and False swaps them.
                                    If bAIsReferred Then
                                        .ReferredByEid = sEntryID1
                                        .ReferredEid = sEntryID2
                                    Else
                                        .ReferredByEid = sEntryID2
                                        .ReferredEid = sEntryID1
                                    End If

                                End With

                                Dim c = New ContactReferralLink.Add(ApiHttpClient.gApiHttpClient)
                                iRetVal = c.DoAction(oAdd)
                                ' Any nonzero transport result is replaced by -101 and the
                                ' HttpError message is kept; Exit Try skips ResultObject, which is
                                ' read only after a zero result.
                                If iRetVal <> 0 Then
                                    sErrorDescription = c.HttpError.Message
                                    iRetVal = -101

                                    Exit Try
                                End If

                                With c.ResultObject
                                    ' A permission denial reuses -102, the same code as a failed
                                    ' name lookup, so callers can tell the two apart only by
                                    ' ErrorDescription.
                                    If .PermissionDenied Then
                                        sErrorDescription = "Permission denied"
                                        iRetVal = -102

                                    Else
                                        IsReferralLinkChanged = .IsSaved

                                    End If

                                End With

                            End If

                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            iRetVal = -1501
            sErrorDescription = ex.ToString

        Finally
            If iRetVal <> 0 Then
                ErrorDescription = sErrorDescription
            End If

        End Try

        Return iRetVal
    End Function

    ''' <summary>
    ''' Asks for confirmation before deleting record sID; answering No returns 0 with
    ''' IsReferralLinkChanged False and sends nothing. Error codes match NewReferralLink: -101 for a
    ''' transport failure, -102 for a permission denial and -1501 on an exception.
    ''' </summary>
    Public Function DeleteReferralLink(fParent As Form, sID As String) As Integer
        Dim iRetVal As Integer
        Dim sErrorDescription = ""

        Try
            ErrorDescription = ""
            IsReferralLinkChanged = False

            If oaMsgBoxYesNo(fParent, "Are you sure you want to DELETE the referral?", "", False, False) Then
                Dim oDelete As New ContactReferralLink.DeleteRequest With {
                    .aid = ApiCredentials.gApiAid,
                    .sid = ApiCredentials.gApiSid,
                    .tzid = TimeZoneInfo.Local.Id
                }
                With oDelete
                    .RecordID = sID

                End With

                Dim c = New ContactReferralLink.Delete(ApiHttpClient.gApiHttpClient)
                iRetVal = c.DoAction(oDelete)
                If iRetVal <> 0 Then
                    sErrorDescription = c.HttpError.Message
                    iRetVal = -101

                    Exit Try
                End If

                With c.ResultObject
                    If .PermissionDenied Then
                        sErrorDescription = "Permission denied"
                        iRetVal = -102

                    Else
                        IsReferralLinkChanged = .IsSaved

                    End If

                End With

            Else
                iRetVal = 0
            End If

        Catch ex As Exception
            iRetVal = -1501
            sErrorDescription = ex.ToString

        Finally
            If iRetVal <> 0 Then
                ErrorDescription = sErrorDescription
            End If

        End Try

        Return iRetVal
    End Function

End Class
End Namespace
