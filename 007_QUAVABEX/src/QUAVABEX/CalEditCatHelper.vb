' Loads one calendar category, shows it in CalEditCatForm for editing and sends any saved changes
' back as an update request. GetModel and SaveModel each build a request with the shared API
' credentials and local time zone id, then read the client's result object. Loading failures are
' thrown and end up as -512 in EditCalCat, while SaveModel reports its failures as return codes.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalEditCatHelper
    Public Property ErrorDescription As String
    Public Property IsSaved As Boolean
    Public Property CatID As String

    ''' <summary>
    ''' Returns 0 when the dialog closes, saved or not, and sets IsSaved only after a successful
    ''' update; CatID is filled before the form opens, so the caller has it even on cancel.
    ''' </summary>
    Public Function EditCalCat(uParentForm As Form, sCatID As String) As Integer
        Try
            ErrorDescription = ""
            IsSaved = False
            CatID = ""

            Dim mModel As CalEditCat = GetModel(sCatID)
            If mModel Is Nothing Then
                Return -101
            End If

            CatID = mModel.CatID

            Using oForm As New CalEditCatForm
                Dim iRet As Integer

                iRet = oForm.SetupForm(mModel)
                If iRet <> 0 Then
                    ErrorDescription = oForm.ErrorDescription
                    Return iRet
                End If
                oForm.ShowDialog(uParentForm)

                If mModel.Result_Save = True Then
                    iRet = SaveModel(mModel)
                    If iRet <> 0 Then
                        Return iRet
                    Else
                        IsSaved = True
                    End If
                End If

            End Using

            Return 0

        Catch ex As Exception
            ErrorDescription = "EditCalCat Error: " & ex.ToString
            Return -512
        End Try
    End Function

    Private Function GetModel(sCatID As String) As CalEditCat
        ' An id the helper rejects, including the null guid, stops here before any request is
        ' sent.
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCatID, "B") = False Then
            Throw New Exception("Invalid CatID")
        End If

        Dim uRequest As New DorvaZa.CalCat.GetItemRequest
        uRequest.aid = ApiCredentials.gApiAid
        uRequest.sid = ApiCredentials.gApiSid
        uRequest.tzid = TimeZoneInfo.Local.Id

        uRequest.CalCatID = sCatID

        Dim oClient As New OaApiClient.CalCat.GetItem(ApiHttpClient.gApiHttpClient)
        Dim iRet As Integer

        iRet = oClient.DoAction(uRequest)
        If iRet <> 0 Then
            Throw New Exception(oClient.HttpError.Message)
        End If

        Dim uResult As DorvaZa.CalCat.GetItemResult = oClient.ResultObject
        ' A denied read becomes an exception, while a denied update in SaveModel returns -102
        ' instead.
        If uResult.PermissionDenied = True Then
            Throw New Exception("Permission denied")
        End If

        Dim uCat As DorvaZa.CalCat.CalCatEditItem = uResult.CalCat

        Dim mModel As New CalEditCat()
        CopyToModel(mModel, uCat)

        Return mModel

    End Function

    ''' <summary>
    ''' Copies the loaded fields onto the model the form edits; SaveModel later maps them back field
    ''' for field, so a field added here must be added there too.
    ''' </summary>
    Private Sub CopyToModel(model As CalEditCat, cat As DorvaZa.CalCat.CalCatEditItem)
        model.CatID = cat.CalCatID
        model.IsInactive = cat.IsInactive

        model.Name = cat.CatName

        model.IsColored = cat.IsColored

        model.ColorBack = cat.ColorBack
        model.ColorFore = cat.ColorFore
    End Sub

    Private Function SaveModel(model As CalEditCat) As Integer
        Try
            ErrorDescription = ""
            IsSaved = False

            ' Every field is rebuilt from the model, and the CalCatID read in GetModel is sent
            ' back with the changes.
            Dim cat As New DorvaZa.CalCat.CalCatEditItem() With {
                .CalCatID = model.CatID,
                .CatName = model.Name,
                .IsInactive = model.IsInactive,
                .IsColored = model.IsColored,
                .ColorBack = model.ColorBack,
                .ColorFore = model.ColorFore
            }

            Dim uRequest As New DorvaZa.CalCat.UpdateRequest
            uRequest.aid = ApiCredentials.gApiAid
            uRequest.sid = ApiCredentials.gApiSid
            uRequest.tzid = TimeZoneInfo.Local.Id

            uRequest.CalCat = cat

            Dim oClient As New OaApiClient.CalCat.Update(ApiHttpClient.gApiHttpClient)
            Dim iRet As Integer

            iRet = oClient.DoAction(uRequest)
            ' -101 means the HTTP call failed, with its message in ErrorDescription; -102 means
            ' the server denied permission; -512 covers any exception.
            If iRet <> 0 Then
                ErrorDescription = oClient.HttpError.Message
                Return -101
            End If

            Dim uResult As DorvaZa.CalCat.UpdateResult = oClient.ResultObject
            If uResult.PermissionDenied = True Then
                ErrorDescription = "Permission denied"
                Return -102
            End If

            Return 0

        Catch ex As Exception
            ErrorDescription = "EditCalCat SaveModel Error: " & ex.ToString
            Return -512
        End Try
    End Function

End Class
End Namespace
