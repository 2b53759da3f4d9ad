' Sends one merged document email to a single entry from a verified sender address on a website
' and records what the service reports back. SendTestEmail passes send type 0 and SendEmail passes
' send type 1; both go through mySendEmail. That routine clears the outputs, posts a
' SendSingleEmailRequest through the shared gApiHttpClient and fills the Sent* fields only when
' the service reports the email as sent. A zero return means the call completed; whether the email
' went out is read from IsEmailSent and EmailSentMessage.
Imports QUAVABEX.Util
Imports QUAVABEX.ApiEmailService

Namespace QUAVABEX.ApiEmailService
Public Class ApiSendSingleEmail
      Public Property ErrorDescription() As String

      ''' <summary>
      ''' These describe the service's send outcome, which is separate from the return code: a send
      ''' the service rejects still returns 0.
      ''' </summary>
      Public IsEmailSent As Boolean
      Public EmailSentMessage As String
      Public SentEmailID As String
      Public SentToAddress As String
      Public SentToName As String
      Public SentDocName As String
      Public SentSubject As String

      Public Sub New()
            ClearOutputs()
      End Sub

      ''' <summary>
      ''' Public so callers can reset results between uses; mySendEmail also calls it at the start
      ''' of every send.
      ''' </summary>
      Public Sub ClearOutputs()
            IsEmailSent = False
            EmailSentMessage = ""
            SentEmailID = ""
            SentToAddress = ""
            SentToName = ""
            SentDocName = ""
            SentSubject = ""
      End Sub

      Public Function SendTestEmail(sEntryID As String, sVerifiedEmailID As String, sWebsiteID As String, sDocID As String) As Integer
            Return mySendEmail(0, sEntryID, sVerifiedEmailID, sWebsiteID, sDocID)
      End Function
      Public Function SendEmail(sEntryID As String, sVerifiedEmailID As String, sWebsiteID As String, sDocID As String) As Integer
            Return mySendEmail(1, sEntryID, sVerifiedEmailID, sWebsiteID, sDocID)
      End Function
      ''' <summary>
      ''' Return codes: 0 when the service answered, -101 for an HTTP failure, -102 for permission
      ''' denied, -242 for a service fault and -243 for other exceptions, with the reason in
      ''' ErrorDescription.
      ''' </summary>
      Private Function mySendEmail(iSendType As Integer, sEntryID As String, sVerifiedEmailID As String, sWebsiteID As String, sDocID As String) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  ClearOutputs()

                  Dim oReq As DorvaZa.EmailService.SendSingleEmailRequest
                  oReq = New DorvaZa.EmailService.SendSingleEmailRequest
                  oReq.aid = ApiCredentials.gApiAid
                  oReq.sid = ApiCredentials.gApiSid
                  oReq.tzid = TimeZoneInfo.Local.Id
                  oReq.EntryID = sEntryID
                  oReq.SendType = iSendType
                  ' Single sends always address a live document, so the archive ID is sent empty.
                  oReq.UseDocID = True
                  oReq.DocID = sDocID
                  oReq.DocArchiveID = ""
                  oReq.VerifiedEmailID = sVerifiedEmailID
                  oReq.WebsiteID = sWebsiteID
                  With oReq

                        Dim oProc As New OaApiClient.EmailService.SendSingleEmail(gApiHttpClient)

                        If oProc.DoAction(oReq) <> 0 Then
                              iRet = -101
                              sMsg = oProc.HttpError.Message
                        Else
                              Dim oReply = oProc.ResultObject

                              If oReply.PermissionDenied Then
                                    iRet = -102
                                    sMsg = "Permission denied"
                              ElseIf (oReply.SendResult = DorvaZa.EmailService.ApiConstants.SingleEmailResult.eSent) Then

                                    IsEmailSent = True
                                    With oReply
                                          Me.SentEmailID = .SentEmailID
                                          Me.SentToAddress = .SentToAddress
                                          Me.SentToName = .SentToName
                                          Me.SentDocName = .DocName
                                          Me.SentSubject = .Subject
                                    End With
                              Else
                                    EmailSentMessage = oReply.SendError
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
