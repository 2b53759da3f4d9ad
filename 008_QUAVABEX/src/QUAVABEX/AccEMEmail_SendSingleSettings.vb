' Holds the user's last sender, website and template IDs for single sends. They are stored on the
' server as a per-user list of "Key=value" strings under the EmailSendSingle list type.
' LoadSettings resets the three fields and then fills them from that list. SaveSettings writes all
' three entries back.
Namespace QUAVABEX
Public Class AccEMEmail_SendSingleSettings

#Region " Properties "

    Public Property ErrorDescription As String

    Private msDocID As String
    ''' <summary>
    ''' The setter turns null into "" and trims. LoadSettings writes the backing field directly, so
    ''' loaded values are not trimmed.
    ''' </summary>
    Public Property DocID As String
        Get
            Return msDocID
        End Get
        Set(value As String)
            If value Is Nothing Then
                msDocID = ""
            Else
                msDocID = value.Trim
            End If
        End Set
    End Property

    Private msWebsiteID As String
    Public Property WebsiteID As String
        Get
            Return msWebsiteID
        End Get
        Set(value As String)
            If value Is Nothing Then
                msWebsiteID = ""
            Else
                msWebsiteID = value.Trim
            End If
        End Set
    End Property

    Private msVerifiedEmailID As String
    Public Property VerifiedEmailID As String
        Get
            Return msVerifiedEmailID
        End Get
        Set(value As String)
            If value Is Nothing Then
                msVerifiedEmailID = ""
            Else
                msVerifiedEmailID = value.Trim
            End If
        End Set
    End Property

#End Region

#Region " Setting Values stored on server "

    ''' <summary>
    ''' Each prefix includes the "=", so a stored entry is matched by its key and the value is
    ''' simply the rest of the string.
    ''' </summary>
    Private Const cVerifiedEmailID As String = "VerifiedEmailID="
    Private Const cWebsiteID As String = "WebsiteID="
    Private Const cDocID As String = "DocID="

#End Region

    ''' <summary>
    ''' Returns 0 even when the server call reports a nonzero result; in that case all three values
    ''' stay "". Only an exception gives -134, with its text in ErrorDescription.
    ''' </summary>
    Public Function LoadSettings() As Integer

        Dim iReturn As Integer
        Dim sErrorDescription As String = ""

        Try
            Me.ErrorDescription = ""

            'Set defaults
            Me.msDocID = ""
            Me.msWebsiteID = ""
            Me.msVerifiedEmailID = ""

            'Load settings from server
            Dim org As New DorvaZa.ListItems.GetListRequest
            org.aid = ApiCredentials.gApiAid
            org.sid = ApiCredentials.gApiSid
            org.tzid = TimeZoneInfo.Local.Id

            org.Key = New DorvaZa.ListItems.ListKey With {
                .UserID = ApiCredentials.gApiUid,
                .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.EmailSendSingle}
            Dim ireq = org

            Dim iact As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
            Dim result As Integer = iact.DoAction(ireq)
            If result = 0 Then
                Dim results = iact.ResultObject.Selection

                ' A null Selection makes this comparison Nothing, which If treats as false, so the
                ' loop is skipped.
                If results?.Count > 0 Then
                    For Each setting As String In results
                        If String.IsNullOrWhiteSpace(setting) = False Then
                            Dim ssetting As String = setting
                            ' Example: "WebsiteID=42" starts with the 10-character prefix
                            ' "WebsiteID=", so Substring(10) yields "42". Entries with an unknown
                            ' key are ignored, and if a key appears twice the later entry wins.
                            If ssetting.StartsWith(AccEMEmail_SendSingleSettings.cVerifiedEmailID) Then
                                Me.msVerifiedEmailID = ssetting.Substring(AccEMEmail_SendSingleSettings.cVerifiedEmailID.Length)
                            ElseIf ssetting.StartsWith(AccEMEmail_SendSingleSettings.cWebsiteID) Then
                                Me.msWebsiteID = ssetting.Substring(AccEMEmail_SendSingleSettings.cWebsiteID.Length)
                            ElseIf ssetting.StartsWith(AccEMEmail_SendSingleSettings.cDocID) Then
                                Me.msDocID = ssetting.Substring(AccEMEmail_SendSingleSettings.cDocID.Length)
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            iReturn = -134
            sErrorDescription = ex.ToString

        Finally
            If iReturn <> 0 Then
                Me.ErrorDescription = sErrorDescription
            End If
        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Always sends all three entries, including empty values, for the current user's
    ''' EmailSendSingle list. The result code and any exception are ignored.
    ''' </summary>
    Public Sub SaveSettings()

        Try
            Dim sSelectionValues As New List(Of String) From {
                AccEMEmail_SendSingleSettings.cVerifiedEmailID & Me.msVerifiedEmailID,
                AccEMEmail_SendSingleSettings.cWebsiteID & Me.msWebsiteID,
                AccEMEmail_SendSingleSettings.cDocID & Me.msDocID
            }

            Dim osrq As New DorvaZa.ListItems.SaveListRequest
            osrq.aid = ApiCredentials.gApiAid
            osrq.sid = ApiCredentials.gApiSid
            osrq.tzid = TimeZoneInfo.Local.Id

            osrq.Key = New DorvaZa.ListItems.ListKey With {
                .UserID = ApiCredentials.gApiUid,
                .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.EmailSendSingle}

            osrq.Selection = sSelectionValues
            Dim iReq = osrq

            Dim osact As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
            osact.DoAction(iReq)

        Catch
        End Try

    End Sub

End Class
End Namespace
