Imports tOptions = DorvaZa.Options

Namespace QUAVABEX
''' <summary>
''' Options for sending a single email: whether to confirm before sending, whether to say when it
''' was sent, and after how many days a sent email expires. OK saves them when they changed.
''' </summary>
Public Class frmEMSendEmailOptionsApi

    Private msErrorDescription As String
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

    Private mbSaved As Boolean
    Public ReadOnly Property IsSaved As Boolean
        Get
            Return mbSaved
        End Get
    End Property

    Private mOptionsLoaded As tOptions.SingleEmailSettingsEx

    ''' <summary>
    ''' Loads the settings from the server. Returns 0 on success; otherwise the reason is in
    ''' ErrorDescription.
    ''' </summary>
    Public Function SetupForm() As Integer
        Dim iReturn As Integer
        Try
            msErrorDescription = ""
            mbSaved = False
            Me.Icon = My.Resources.ico101

            mOptionsLoaded = ApiOptions.GetSingleEmailSettings(msErrorDescription)
            If mOptionsLoaded Is Nothing Then
                iReturn = -101
            Else
                chkConfirmSend.Checked = mOptionsLoaded.ConfirmSendSingleEmail
                chkPromptSent.Checked = mOptionsLoaded.PromptSingleEmailSent
                If mOptionsLoaded.ExpireSentEmailDays >= nudExpireDays.Minimum AndAlso mOptionsLoaded.ExpireSentEmailDays <= nudExpireDays.Maximum Then
                    nudExpireDays.Value = mOptionsLoaded.ExpireSentEmailDays
                End If
            End If
        Catch ex As Exception
            iReturn = -889
            msErrorDescription = "Unable to setup the Send Email Options: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Saves only when a value differs from what was loaded. Returns 0 on success, -1001 for a
    ''' transport failure and -1002 for a refusal, with the text in ErrorDescription.
    ''' </summary>
    Private Function mySave() As Integer
        Dim iReturn As Integer
        Try
            Dim oOptions As New tOptions.SingleEmailSettingsEx
            oOptions.ConfirmSendSingleEmail = chkConfirmSend.Checked
            oOptions.PromptSingleEmailSent = chkPromptSent.Checked
            oOptions.ExpireSentEmailDays = CInt(nudExpireDays.Value)
            If oOptions.IsEqual(mOptionsLoaded) Then Return 0

            Dim oRq As New tOptions.SingleEmailSaveRequest
            oRq.aid = ApiCredentials.gApiAid
            oRq.sid = ApiCredentials.gApiSid
            oRq.tzid = TimeZoneInfo.Local.Id
            oRq.Settings = oOptions

            Dim moTx As New OaApiClient.Options.SingleEmailSave(ApiHttpClient.gApiHttpClient)
            If moTx.DoAction(oRq) <> 0 Then
                msErrorDescription = "Unable to save the Single Email Settings." & Environment.NewLine & Environment.NewLine &
                    moTx.HttpError.Message
                iReturn = -1001
            ElseIf moTx.ResultObject.PermissionDenied Then
                msErrorDescription = "Unable to save the Single Email Settings." & Environment.NewLine & Environment.NewLine &
                    "Permission denied"
                iReturn = -1002
            Else
                mbSaved = True
            End If
        Catch ex As Exception
            msErrorDescription = "Error in mySave: " & ex.ToString()
            iReturn = -654
        End Try
        Return iReturn
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If mySave() <> 0 Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mbSaved = False
        Me.Close()
    End Sub

End Class
End Namespace
