' Asks the remote email service to send a verification email for a verified-sender record on a
' website. It turns the service's verification status into a flag and a readable message.
' SendVerifyEmail posts a SendVerificationEmailRequest through the shared gApiHttpClient. The
' return code covers only transport, permission and exception failures. Every status the service
' reports, including already verified or invalid, returns 0 and is described by IsEmailSent and
' EmailSentMessage.
Imports QUAVABEX.Util
Imports QUAVABEX.ApiEmailService
Namespace QUAVABEX.ApiEmailService
Public Class ApiSendVerifyEmail
      Public Property ErrorDescription() As String

      ''' <summary>
      ''' Only the eSent status sets IsEmailSent True; every other status, including an unrecognised
      ''' one, leaves it False with an explanatory message.
      ''' </summary>
      Public IsEmailSent As Boolean
      Public EmailSentMessage As String

      Public Sub New()
            IsEmailSent = False
            EmailSentMessage = ""
      End Sub

      ''' <summary>
      ''' Returns 0 when the service answered, -101 for an HTTP failure, -102 for permission denied,
      ''' -242 for a service fault and -243 for any other exception. Outputs are reset first, so a
      ''' failure leaves IsEmailSent False and the message empty.
      ''' </summary>
      Public Function SendVerifyEmail(sVerifiedEmailID As String, sWebsiteID As String) As Integer
            Dim iRet As Integer
            Dim sMsg As String = ""
            Try

                  ErrorDescription = ""
                  Me.IsEmailSent = False
                  Me.EmailSentMessage = ""

                  Dim oReq As DorvaZa.EmailService.SendVerificationEmailRequest
                  oReq = New DorvaZa.EmailService.SendVerificationEmailRequest
                  oReq.aid = ApiCredentials.gApiAid
                  oReq.sid = ApiCredentials.gApiSid
                  oReq.tzid = TimeZoneInfo.Local.Id
                  oReq.VerifiedEmailID = sVerifiedEmailID
                  oReq.WebsiteID = sWebsiteID
                  With oReq

                        Dim oProc As New OaApiClient.EmailService.SendVerificationEmail(gApiHttpClient)

                        If oProc.DoAction(oReq) <> 0 Then
                              iRet = -101
                              sMsg = oProc.HttpError.Message
                        Else
                              Dim oReply = oProc.ResultObject

                              If oReply.PermissionDenied Then
                                    iRet = -102
                                    sMsg = "Permission denied"
                              Else

                                    ' Case Else covers any status value not listed, so an
                                    ' unexpected status still yields a message rather than empty
                                    ' outputs.
                                    Select Case (oReply.VerifyStatus)
                                          Case DorvaZa.EmailService.ApiConstants.EmailVerifyStatus.eVerified
                                                Me.IsEmailSent = False
                                                Me.EmailSentMessage = "The email address is already verified."

                                          Case DorvaZa.EmailService.ApiConstants.EmailVerifyStatus.eNonGrata
                                                Me.IsEmailSent = False
                                                Me.EmailSentMessage = "The email address is assigned to an inactive or deleted user."

                                          Case DorvaZa.EmailService.ApiConstants.EmailVerifyStatus.eInvalid 'Not verified, invalid Email address
                                                Me.IsEmailSent = False
                                                Me.EmailSentMessage = "The email address is invalid."

                                          Case DorvaZa.EmailService.ApiConstants.EmailVerifyStatus.eNotSent 'Failed to send the email
                                                Me.IsEmailSent = False
                                                Me.EmailSentMessage = "The email failed to send. Try again later."

                                          Case DorvaZa.EmailService.ApiConstants.EmailVerifyStatus.eSent 'Email sent
                                                Me.IsEmailSent = True
                                                Me.EmailSentMessage = "The email was sent."

                                          Case Else
                                                Me.IsEmailSent = False
                                                Me.EmailSentMessage = "The email failed to send for unknown reasons."
                                    End Select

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
