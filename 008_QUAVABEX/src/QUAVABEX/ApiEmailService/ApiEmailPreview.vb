' Fetches the merged subject, body, document name and recipient of an email from the remote email
' service. It can do this as a preview of a live or archived document for a website and verified
' sender, or as the stored copy of an email already sent. Both preview entry points go through one
' private routine that builds a MergePreviewEmailRequest, while GetSentEmail builds a
' MergeSentEmailRequest. All three post through the shared gApiHttpClient and copy the reply into
' the public fields. Read those fields only after a zero return; otherwise ErrorDescription holds
' the reason and the fields keep the empty values set at the start of the call.
Imports QUAVABEX.Util
Imports QUAVABEX.ApiEmailService
Namespace QUAVABEX.ApiEmailService
Public Class ApiEmailPreview
      ''' <summary>
      ''' Reset to empty at the start of each call and filled only when the call returns a nonzero
      ''' code.
      ''' </summary>
      Public Property ErrorDescription() As String

      ''' <summary>
      ''' Results of the last successful call; myClearValues resets them to empty strings, so a
      ''' failed call never leaves values from an earlier one.
      ''' </summary>
      Public DocName As String
      Public Subject As String
      Public Body As String
      Public SentToName As String
      Public SentToAddress As String

      Public Sub New()
            myClearValues()
      End Sub

      Private Sub myClearValues()
            DocName = ""
            Subject = ""
            Body = ""
            SentToName = ""
            SentToAddress = ""
      End Sub
      ''' <summary>
      ''' Preview by live document: the archive ID is passed empty and a nonempty sDocID makes the
      ''' request's UseDocID True.
      ''' </summary>
      Public Function GetEmailPreview(sDocID As String, sWebsiteID As String, sVerifiedEmailID As String, Optional sEntryID As String = "") As Integer
            Return myGetEmailPreview(sDocID, "", sWebsiteID, sVerifiedEmailID, sEntryID)
      End Function
      ''' <summary>
      ''' Preview by archived document: DocID is passed empty, so UseDocID is False and only
      ''' DocArchiveID carries an identifier.
      ''' </summary>
      Public Function GetEmailPreviewArchive(sDocArchiveID As String, sWebsiteID As String, sVerifiedEmailID As String, Optional sEntryID As String = "") As Integer
            Return myGetEmailPreview("", sDocArchiveID, sWebsiteID, sVerifiedEmailID, sEntryID)
      End Function

      ''' <summary>
      ''' Returns 0 on success, -101 when the HTTP call fails, -102 when the service reports
      ''' permission denied, -242 for a service fault and -243 for any other exception; every
      ''' nonzero code puts a message into ErrorDescription from the Finally block.
      ''' </summary>
      Private Function myGetEmailPreview(sDocID As String, sDocArchiveID As String,
                                         sWebsiteID As String, sVerifiedEmailID As String,
                                         sEntryID As String) As Integer

            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  myClearValues()

                  Dim oReq As DorvaZa.EmailService.MergePreviewEmailRequest
                  oReq = New DorvaZa.EmailService.MergePreviewEmailRequest
                  oReq.aid = ApiCredentials.gApiAid
                  oReq.sid = ApiCredentials.gApiSid
                  ' The caller's local time zone ID is sent with each request, alongside the
                  ' shared API credentials.
                  oReq.tzid = TimeZoneInfo.Local.Id
                  oReq.UseDocID = Not String.IsNullOrEmpty(sDocID)
                  oReq.DocID = sDocID
                  oReq.DocArchiveID = sDocArchiveID
                  ' EntryID stays empty unless a nonempty sEntryID was given: omitting it sends
                  ' UseEntryID False and EntryID "", while passing "e1" sends True and "e1".
                  oReq.UseEntryID = Not String.IsNullOrEmpty(sEntryID)
                  oReq.EntryID = ""
                  oReq.WebsiteID = sWebsiteID
                  oReq.VerifiedEmailID = sVerifiedEmailID
                  With oReq
                        If (.UseEntryID) Then .EntryID = sEntryID

                        Dim oProc As New OaApiClient.EmailService.MergePreviewEmail(gApiHttpClient)

                        ' A nonzero DoAction result means the HTTP round trip failed, so the reply
                        ' object is not read and the HTTP error message is reported instead.
                        If oProc.DoAction(oReq) <> 0 Then
                              iRet = -101
                              sMsg = oProc.HttpError.Message
                        Else
                              Dim oReply = oProc.ResultObject

                              If oReply.PermissionDenied Then
                                    iRet = -102
                                    sMsg = "Permission denied"
                              Else
                                    With oReply
                                          Me.DocName = .DocName
                                          Me.Subject = .Subject
                                          Me.Body = .Body
                                          Me.SentToName = .SentToName
                                          Me.SentToAddress = .SentToAddress
                                    End With
                              End If
                        End If

                  End With

            Catch ex As ServiceModel.FaultException
                  iRet = -242
                  sMsg = ex.Message
            Catch ex As Exception
                  iRet = -243
                  ' Unexpected exceptions keep the full ToString text, including the stack trace,
                  ' whereas service faults keep only their message.
                  sMsg = ex.ToString
            Finally
                  If (iRet <> 0) Then Me.ErrorDescription = sMsg
            End Try

            Return iRet
      End Function

      ''' <summary>
      ''' Loads the merged content of an already sent email by its ID; return codes and field
      ''' handling match myGetEmailPreview, but the request carries only the sent email ID.
      ''' </summary>
      Public Function GetSentEmail(sSentEmailID As String) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  myClearValues()

                  Dim oReq As DorvaZa.EmailService.MergeSentEmailRequest
                  oReq = New DorvaZa.EmailService.MergeSentEmailRequest
                  oReq.aid = ApiCredentials.gApiAid
                  oReq.sid = ApiCredentials.gApiSid
                  oReq.tzid = TimeZoneInfo.Local.Id
                  oReq.SentEmailID = sSentEmailID
                  With oReq

                        Dim oProc As New OaApiClient.EmailService.MergeSentEmail(gApiHttpClient)

                        If oProc.DoAction(oReq) <> 0 Then
                              iRet = -101
                              sMsg = oProc.HttpError.Message
                        Else
                              Dim oReply = oProc.ResultObject

                              If oReply.PermissionDenied Then
                                    iRet = -102
                                    sMsg = "Permission denied"
                              Else
                                    With oReply
                                          Me.DocName = .DocName
                                          Me.Subject = .Subject
                                          Me.Body = .Body
                                          Me.SentToName = .SentToName
                                          Me.SentToAddress = .SentToAddress
                                    End With
                              End If
                        End If

                  End With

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
