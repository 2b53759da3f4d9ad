Namespace QUAVABEX
''' <summary>
''' One saved label format (print type 2): the sheet layout of its base, plus deleting and saving
''' the record through PrintDef.
''' </summary>
Public Class PrintDefLabelFormat
    Inherits PrintDefLabelFormatBase

    ''' <summary>
    ''' Deletes the saved record with this PrintID. Returns 0 on success, -101 when the request
    ''' fails, -102 when permission is denied and -1501 on an exception. The reason goes to
    ''' ErrorDescription, which is cleared on success.
    ''' </summary>
    Public Function DeleteByPrintID() As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            Dim rqHand As New DorvaZa.PrintDef.DeleteRequest
            rqHand.aid = ApiCredentials.gApiAid
            rqHand.sid = ApiCredentials.gApiSid
            rqHand.tzid = TimeZoneInfo.Local.Id
            rqHand.PrintID = PrintID
            Dim cHand As New OaApiClient.PrintDef.Delete(ApiHttpClient.gApiHttpClient)
            Dim iReply As Integer = cHand.DoAction(rqHand)
            If (iReply <> 0) Then
                sUserError = cHand.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.DeleteResult = cHand.ResultObject

                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102

                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Adds this format as a new record owned by the current user. The return codes are the same as
    ''' for DeleteByPrintID.
    ''' </summary>
    Public Function SaveAsNew() As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            Dim iH As New DorvaZa.PrintDef.PrintDefItem With {
                .OwnerUid = ApiCredentials.gApiUid,
                .PrintType = 2,
                .CategoryName = CategoryName,
                .FormatName = FormatName,
                .Settings = ConvertToSettings()
            }
            Dim rqAdd As New DorvaZa.PrintDef.AddRequest()
            rqAdd.aid = ApiCredentials.gApiAid
            rqAdd.sid = ApiCredentials.gApiSid
            rqAdd.tzid = TimeZoneInfo.Local.Id
            rqAdd.PrintDef = iH
            Dim cAdd As New OaApiClient.PrintDef.Add(ApiHttpClient.gApiHttpClient)

            Dim iReply As Integer = cAdd.DoAction(rqAdd)
            If (iReply <> 0) Then
                sUserError = cAdd.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.AddResult = cAdd.ResultObject

                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102
                Else
                    ' Takes the new PrintID and owner from the reply, so later SaveAsUpdate and
                    ' DeleteByPrintID calls target this record.
                    PrintID = resB.PrintID
                    OwnerUid = resB.OwnerUid
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Overwrites the record named by PrintID, so PrintID must already be set, from SaveAsNew or a
    ''' loaded record. The return codes are the same as for DeleteByPrintID.
    ''' </summary>
    Public Function SaveAsUpdate() As Integer
        Dim iReturn As Integer
        Dim sUserError As String = ""
        Try
            Dim iH As New DorvaZa.PrintDef.PrintDefItem With {
                .PrintID = PrintID,
                .OwnerUid = ApiCredentials.gApiUid,
                .PrintType = 2,
                .CategoryName = CategoryName,
                .FormatName = FormatName,
                .Settings = ConvertToSettings()
            }
            Dim rqUpdate As New DorvaZa.PrintDef.UpdateRequest()
            rqUpdate.aid = ApiCredentials.gApiAid
            rqUpdate.sid = ApiCredentials.gApiSid
            rqUpdate.tzid = TimeZoneInfo.Local.Id
            rqUpdate.PrintDef = iH
            Dim cUpdate As New OaApiClient.PrintDef.Update(ApiHttpClient.gApiHttpClient)
            Dim iReply As Integer = cUpdate.DoAction(rqUpdate)
            If (iReply <> 0) Then
                sUserError = cUpdate.HttpError.Message
                iReturn = -101
            Else
                Dim resB As DorvaZa.PrintDef.UpdateResult = cUpdate.ResultObject

                If (resB.PermissionDenied = True) Then
                    sUserError = "Permission denied"
                    iReturn = -102
                End If
            End If

        Catch ex As Exception
            iReturn = -1501
            sUserError = ex.ToString()
        Finally
            ErrorDescription = sUserError
        End Try

        Return iReturn
    End Function

End Class
End Namespace
