' Queues an email campaign to a list of contacts through the remote outbox service, and also lets
' a caller resume or abort an existing outbox group. SendEmails runs the full sequence: it creates
' an outbox group for the campaign and adds contact entry IDs to it in batches of 30, with the
' last batch closing the group. It then starts the send, or aborts the group instead if the
' service aborted a batch or StopSend was raised. Per-batch tallies from the service are summed
' into the read-only count properties, and the SentEmails event reports progress. Every method
' returns 0 on success or a negative code, with the reason in ErrorDescription.
Imports QUAVABEX.Util
Imports QUAVABEX.ApiEmailService
Namespace QUAVABEX.ApiEmailService
Public Class ApiSendToOutbox
      Public Property ErrorDescription() As String
      ''' <summary>
      ''' Cooperative cancel flag, reset to False at the start of every public method. SentEmails
      ''' handlers run synchronously inside RaiseEvent, so a handler that sets it stops SendEmails
      ''' at its next check: before group creation, after the current batch, or before the send
      ''' request.
      ''' </summary>
      Public StopSend As Boolean

      ''' <summary>
      ''' Outbox group this instance works on: set from the service reply in SendEmails or from the
      ''' validated argument in ResumeSendEmails and AbortOutboxGroup, and empty until then.
      ''' </summary>
      Private msOutboxGroupID As String
      ''' <summary>
      ''' Set when the service answers a batch add with Aborted; the service's reason goes to
      ''' msAbortMessage.
      ''' </summary>
      Private mbAborted As Boolean
      Private msAbortMessage As String
      ''' <summary>
      ''' This and the counts below are running totals over every accepted batch of one SendEmails
      ''' call; a batch the service aborts adds nothing.
      ''' </summary>
      Private miAddedCount As Integer
      Private miAlreadySentCount As Integer
      Private miDuplicateCount As Integer
      Private miUnsubscribeCount As Integer
      Private miRemovedCustomerCount As Integer
      Private miRemovedNonCustomerCount As Integer
      Private miBadEmailAddressCount As Integer
      Private miNoEmailAddressCount As Integer

      ''' <summary>
      ''' Raised with (entries processed so far, total entries): once with 0 before any service call
      ''' and again after each accepted batch.
      ''' </summary>
      Public Event SentEmails(ByVal SentCount As Integer, ByVal ToSendCount As Integer)

      Public Sub New()
            myClearOutputs()
      End Sub
      ''' <summary>
      ''' Called at the start of each public method, so the properties describe only the most recent
      ''' call.
      ''' </summary>
      Private Sub myClearOutputs()
            msOutboxGroupID = ""
            mbAborted = False
            msAbortMessage = ""
            miAddedCount = 0
            miAlreadySentCount = 0
            miDuplicateCount = 0
            miUnsubscribeCount = 0
            miRemovedCustomerCount = 0
            miRemovedNonCustomerCount = 0
            miBadEmailAddressCount = 0
            miNoEmailAddressCount = 0
      End Sub
      Public ReadOnly Property OutboxGroupID() As String
            Get
                  Return msOutboxGroupID
            End Get
      End Property
      Public ReadOnly Property Aborted() As Boolean
            Get
                  Return mbAborted
            End Get
      End Property
      Public ReadOnly Property AbortMessage() As String
            Get
                  Return msAbortMessage
            End Get
      End Property
      Public ReadOnly Property AddedCount() As Integer
            Get
                  Return miAddedCount
            End Get
      End Property
      Public ReadOnly Property AlreadySentCount() As Integer
            Get
                  Return miAlreadySentCount
            End Get
      End Property
      Public ReadOnly Property DuplicateCount() As Integer
            Get
                  Return miDuplicateCount
            End Get
      End Property
      Public ReadOnly Property UnsubscribeCount() As Integer
            Get
                  Return miUnsubscribeCount
            End Get
      End Property
      Public ReadOnly Property RemovedCustomerCount() As Integer
            Get
                  Return miRemovedCustomerCount
            End Get
      End Property
      Public ReadOnly Property RemovedNonCustomerCount() As Integer
            Get
                  Return miRemovedNonCustomerCount
            End Get
      End Property
      Public ReadOnly Property BadEmailAddressCount() As Integer
            Get
                  Return miBadEmailAddressCount
            End Get
      End Property
      Public ReadOnly Property NoEmailAddressCount() As Integer
            Get
                  Return miNoEmailAddressCount
            End Get
      End Property

      ''' <summary>
      ''' Returns 0 when the group was created, filled and then sent or aborted without failure. It
      ''' returns -144 for a missing contacts object, -322 for an empty one, -101 for an HTTP
      ''' failure, -102 for permission denied, -242 for a service fault and -243 for other
      ''' exceptions. Aborted and stopped runs still return 0, so callers also check Aborted.
      ''' </summary>
      Public Function SendEmails(sCampaignID As String, contacts As AccEMContactsApi) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  StopSend = False
                  myClearOutputs()

                  ' Each stage up to the send request runs only while no error code is set and
                  ' StopSend is False, so the first failure or stop skips every later one.
                  If iRet = 0 And Not Me.StopSend Then
                        If (contacts Is Nothing) Then
                              iRet = -144
                              sMsg = "Unable to send emails. Contacts object is not set."

                        End If
                  End If

                  Dim iCount As Integer = 0
                  If iRet = 0 And Not Me.StopSend Then
                        ' iCount is the last valid index, not the number of contacts: 65 contacts
                        ' give 64, and zero contacts give -1, which is rejected here.
                        iCount = contacts.ContactCount - 1
                        If (iCount < 0) Then
                              iRet = -322
                              sMsg = "Unable to send emails. No contacts were given."
                        End If
                  End If
                  If iRet = 0 And Not Me.StopSend Then
                        ' First progress report, raised before any service call; a handler may set
                        ' StopSend here to cancel before a group exists.
                        RaiseEvent SentEmails(0, iCount + 1)
                  End If

                  'Need to create an outbox group first

                  If iRet = 0 And Not Me.StopSend Then

                        Dim oReq As DorvaZa.EmailService.OutboxGroupNewRequest
                        oReq = New DorvaZa.EmailService.OutboxGroupNewRequest
                        oReq.aid = ApiCredentials.gApiAid
                        oReq.sid = ApiCredentials.gApiSid
                        oReq.tzid = TimeZoneInfo.Local.Id
                        oReq.CampaignID = sCampaignID
                        With oReq

                              Dim oProc As New OaApiClient.EmailService.OutboxGroupNew(gApiHttpClient)

                              If oProc.DoAction(oReq) <> 0 Then
                                    iRet = -101
                                    sMsg = oProc.HttpError.Message
                              Else
                                    Dim oReply = oProc.ResultObject

                                    If oReply.PermissionDenied Then
                                          iRet = -102
                                          sMsg = "Permission denied"
                                    Else
                                          ' Every later request in this call addresses this group
                                          ' ID.
                                          msOutboxGroupID = oReply.OutboxGroupID
                                    End If
                              End If

                        End With
                  End If

                  ' Declared outside the stages so the send and abort steps after the loop can use
                  ' them; each stays unset when its stage is skipped.
                  Dim oSendReq As DorvaZa.EmailService.OutboxGroupSendRequest
                  Dim oSendProc As OaApiClient.EmailService.OutboxGroupSend

                  Dim oAbortReq As DorvaZa.EmailService.OutboxGroupAbortRequest
                  Dim oAbortProc As OaApiClient.EmailService.OutboxGroupAbort

                  If iRet = 0 And Not Me.StopSend Then

                        ' Batch size: entry IDs are added 30 at a time, reusing one array whose
                        ' fill position is iSend.
                        Const MAX_SEND = 30
                        Dim aEntryIDs(MAX_SEND) As String
                        Dim iSend As Integer = 0

                        For i As Integer = 0 To iCount

                              ' contacts(i) supplies the i-th entry ID; iSend is the slot within
                              ' the current batch.
                              aEntryIDs(iSend) = contacts(i)
                              iSend += 1

                              'Add in groups of MAX_SEND

                              If iSend = MAX_SEND OrElse i = iCount Then

                                    'Add to the outbox group
                                    Dim oReq As DorvaZa.EmailService.OutboxGroupAddRequest
                                    ' A batch is flushed when 30 entries are filled or the last
                                    ' contact is reached. For 65 contacts (iCount 64) adds happen
                                    ' at i = 29, 59 and 64 with 30, 30 and 5 entries, and progress
                                    ' is reported as 30, 60 and 65 of 65.
                                    oReq = New DorvaZa.EmailService.OutboxGroupAddRequest
                                    oReq.aid = ApiCredentials.gApiAid
                                    oReq.sid = ApiCredentials.gApiSid
                                    oReq.tzid = TimeZoneInfo.Local.Id
                                    oReq.OutboxGroupID = msOutboxGroupID
                                    oReq.AllowResend = False
                                    ' EntryIDCount tells how many entries of the array belong to
                                    ' this batch.
                                    oReq.EntryIDCount = iSend
                                    oReq.EntryIDs = aEntryIDs.ToList
                                    ' True only on the batch holding the last contact, so a loop
                                    ' that stops earlier never sends a closing batch.
                                    oReq.CloseOutbox = (i = iCount)

                                    With oReq

                                          Dim oProc As New OaApiClient.EmailService.OutboxGroupAdd(gApiHttpClient)

                                          If oProc.DoAction(oReq) <> 0 Then
                                                iRet = -101
                                                sMsg = oProc.HttpError.Message
                                                ' An HTTP or permission failure leaves the loop at
                                                ' once; with the nonzero code, neither a send nor an
                                                ' abort request is made for the group.
                                                Exit For
                                          Else
                                                Dim oReply = oProc.ResultObject

                                                If oReply.PermissionDenied Then
                                                      iRet = -102
                                                      sMsg = "Permission denied"
                                                      Exit For
                                                Else
                                                      ' A service abort stops adding at once and skips
                                                      ' this batch's counts; the abort stage after the
                                                      ' loop then locks the group.
                                                      If (oReply.Aborted) Then
                                                            mbAborted = True
                                                            msAbortMessage = oReply.AbortMessage
                                                            Exit For
                                                      End If

                                                      ' Totals accumulate across batches; for example,
                                                      ' batches reporting 28 and 30 added give AddedCount
                                                      ' 58.
                                                      Me.miAddedCount += oReply.AddedCount
                                                      Me.miAlreadySentCount += oReply.AlreadySentCount
                                                      Me.miDuplicateCount += oReply.DuplicateCount
                                                      Me.miUnsubscribeCount += oReply.UnsubscribeCount
                                                      Me.miRemovedCustomerCount += oReply.RemovedCustomerCount
                                                      Me.miRemovedNonCustomerCount += oReply.RemovedNonCustomerCount
                                                      Me.miBadEmailAddressCount += oReply.BadEmailAddressCount
                                                      Me.miNoEmailAddressCount += oReply.NoEmailAddressCount

                                                      ' Reset only after a successful add, so the next
                                                      ' batch refills the array from slot 0.
                                                      iSend = 0

                                                      RaiseEvent SentEmails(i + 1, iCount + 1)
                                                End If
                                          End If

                                    End With
                              End If

                              ' Checked on every iteration, so the loop ends after the current
                              ' contact once StopSend is True; entries placed in a batch not yet
                              ' flushed are not added.
                              If (Me.StopSend) Then Exit For
                        Next

                  End If

                  'Start sending the emails
                  If iRet = 0 AndAlso Not mbAborted AndAlso Not Me.StopSend Then


                        oSendReq = New DorvaZa.EmailService.OutboxGroupSendRequest
                        oSendReq.aid = ApiCredentials.gApiAid
                        oSendReq.sid = ApiCredentials.gApiSid
                        oSendReq.tzid = TimeZoneInfo.Local.Id
                        oSendReq.OutboxGroupID = msOutboxGroupID
                        ' The send request sets SendSynchronous to False, and no progress event is
                        ' raised for this stage.
                        oSendReq.SendSynchronous = False
                        With oSendReq

                              oSendProc = New OaApiClient.EmailService.OutboxGroupSend(gApiHttpClient)

                              If oSendProc.DoAction(oSendReq) <> 0 Then
                                    iRet = -101
                                    sMsg = oSendProc.HttpError.Message
                              Else
                                    Dim oReply = oSendProc.ResultObject

                                    If oReply.PermissionDenied Then
                                          iRet = -102
                                          sMsg = "Permission denied"
                                    End If
                              End If

                        End With
                  End If


                  'IF it was an abort (or if the user wants to abort the send for some reason
                  'we lock the group with abort so  the entire outbox group doesn't get assigned as send in progress
                  If (iRet = 0) Then
                        ' Runs only with no error and either a service abort or StopSend. The
                        ' empty-ID check covers a stop raised from the first SentEmails event,
                        ' when no group was created and there is nothing to abort.
                        If (mbAborted OrElse Me.StopSend) AndAlso Not String.IsNullOrEmpty(msOutboxGroupID) Then
                              oAbortReq = New DorvaZa.EmailService.OutboxGroupAbortRequest
                              oAbortReq.aid = ApiCredentials.gApiAid
                              oAbortReq.sid = ApiCredentials.gApiSid
                              oAbortReq.tzid = TimeZoneInfo.Local.Id
                              oAbortReq.OutboxGroupID = msOutboxGroupID

                              With oAbortReq

                                    oAbortProc = New OaApiClient.EmailService.OutboxGroupAbort(gApiHttpClient)

                                    If oAbortProc.DoAction(oAbortReq) <> 0 Then
                                          iRet = -101
                                          sMsg = oAbortProc.HttpError.Message
                                    Else
                                          Dim oReply = oAbortProc.ResultObject

                                          If oReply.PermissionDenied Then
                                                iRet = -102
                                                sMsg = "Permission denied"
                                          End If
                                    End If

                              End With
                        End If
                  End If


            Catch ex As ServiceModel.FaultException
                  ' Any exception, including one thrown by a SentEmails handler, ends the call
                  ' here without reaching the abort stage.
                  iRet = -242
                  sMsg = ex.Message
            Catch ex As Exception
                  iRet = -243
                  sMsg = ex.ToString
            Finally
                  If (iRet <> 0) Then Me.ErrorDescription = sMsg
            End Try

            Return iRet
      End Function


      ''' <summary>
      ''' Restarts sending for an existing outbox group by ID. An ID failing
      ''' AccGuidHelper.IsValidGuidAndNotNullGuid with format "B" returns -101 with "Invalid
      ''' OutboxGroupID", the same code as an HTTP failure, so ErrorDescription tells them apart;
      ''' the other codes match SendEmails.
      ''' </summary>
      Public Function ResumeSendEmails(sOutboxGroupID As String) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  StopSend = False
                  myClearOutputs()

                  If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sOutboxGroupID, "B") Then
                        iRet = -101
                        sMsg = "Invalid OutboxGroupID"
                  Else
                        msOutboxGroupID = sOutboxGroupID
                  End If

                  ' mbAborted was just cleared and this method never sets it, so this guard
                  ' depends only on the error code and StopSend.
                  If iRet = 0 AndAlso Not mbAborted AndAlso Not Me.StopSend Then

                        Dim oReq As DorvaZa.EmailService.OutboxGroupResumeRequest
                        oReq = New DorvaZa.EmailService.OutboxGroupResumeRequest
                        oReq.aid = ApiCredentials.gApiAid
                        oReq.sid = ApiCredentials.gApiSid
                        oReq.tzid = TimeZoneInfo.Local.Id
                        oReq.OutboxGroupID = msOutboxGroupID
                        oReq.SendSynchronous = False
                        With oReq

                              Dim oProc As New OaApiClient.EmailService.OutboxGroupResume(gApiHttpClient)

                              If oProc.DoAction(oReq) <> 0 Then
                                    iRet = -101
                                    sMsg = oProc.HttpError.Message
                              Else
                                    Dim oReply = oProc.ResultObject

                                    If oReply.PermissionDenied Then
                                          iRet = -102
                                          sMsg = "Permission denied"
                                    End If
                              End If

                        End With
                  End If


                  'IF it was an abort (or if the user wants to abort the send for some reason
                  'we lock the group with abort so  the entire outbox group doesn't get assigned as send in progress
                  If (iRet = 0) Then
                        ' Only StopSend can make this true, since mbAborted stays False; because
                        ' StopSend was reset at the start, it must have become True after that
                        ' reset.
                        If (mbAborted OrElse Me.StopSend) Then

                              Dim oAbortReq As DorvaZa.EmailService.OutboxGroupAbortRequest
                              oAbortReq = New DorvaZa.EmailService.OutboxGroupAbortRequest
                              oAbortReq.aid = ApiCredentials.gApiAid
                              oAbortReq.sid = ApiCredentials.gApiSid
                              oAbortReq.tzid = TimeZoneInfo.Local.Id
                              oAbortReq.OutboxGroupID = msOutboxGroupID
                              With oAbortReq

                                    Dim oProc As New OaApiClient.EmailService.OutboxGroupAbort(gApiHttpClient)

                                    If oProc.DoAction(oAbortReq) <> 0 Then
                                          iRet = -101
                                          sMsg = oProc.HttpError.Message
                                    Else
                                          Dim oReply = oProc.ResultObject

                                          If oReply.PermissionDenied Then
                                                iRet = -102
                                                sMsg = "Permission denied"
                                          End If
                                    End If

                              End With
                        End If
                  End If


            Catch ex As ServiceModel.FaultException
                  iRet = -242
                  sMsg = ex.Message
            Catch ex As Exception
                  iRet = -243
                  sMsg = ex.ToString
            Finally
                  If (iRet <> 0) Then Me.ErrorDescription = sMsg
            End Try

            Return iRet
      End Function

      ''' <summary>
      ''' Locks an existing outbox group with an abort request by ID, without creating, filling or
      ''' sending anything; ID validation and return codes match ResumeSendEmails.
      ''' </summary>
      Public Function AbortOutboxGroup(sOutboxGroupID As String) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  StopSend = False
                  myClearOutputs()

                  If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sOutboxGroupID, "B") Then
                        iRet = -101
                        sMsg = "Invalid OutboxGroupID"
                  Else
                        msOutboxGroupID = sOutboxGroupID
                  End If

                  If iRet = 0 And Not Me.StopSend Then

                        Dim oReq As DorvaZa.EmailService.OutboxGroupAbortRequest
                        oReq = New DorvaZa.EmailService.OutboxGroupAbortRequest
                        oReq.aid = ApiCredentials.gApiAid
                        oReq.sid = ApiCredentials.gApiSid
                        oReq.tzid = TimeZoneInfo.Local.Id
                        oReq.OutboxGroupID = msOutboxGroupID
                        With oReq

                              Dim oProc As New OaApiClient.EmailService.OutboxGroupAbort(gApiHttpClient)

                              If oProc.DoAction(oReq) <> 0 Then
                                    iRet = -101
                                    sMsg = oProc.HttpError.Message
                              Else
                                    Dim oReply = oProc.ResultObject

                                    If oReply.PermissionDenied Then
                                          iRet = -102
                                          sMsg = "Permission denied"
                                    End If
                              End If

                        End With
                  End If

            Catch ex As ServiceModel.FaultException
                  iRet = -242
                  sMsg = ex.Message
            Catch ex As Exception
                  iRet = -243
                  sMsg = ex.ToString
            Finally
                  If (iRet <> 0) Then Me.ErrorDescription = sMsg
            End Try

            Return iRet
      End Function

End Class
End Namespace
