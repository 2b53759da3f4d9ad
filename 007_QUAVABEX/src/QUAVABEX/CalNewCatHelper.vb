' Creates a new calendar category for a given owner. GetModel checks the owner id and returns a
' blank model, CalNewCatForm fills it in, and SaveModel sends an add request and records the id
' the server assigns. The owner id is kept in msOwnerUid between those steps, so SaveModel relies
' on GetModel having run first in the same call.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalNewCatHelper
    ''' <summary>
    ''' A public field rather than a property; it is cleared at the start of NewCalCat and set on
    ''' every failure path.
    ''' </summary>
    Public ErrorDescription As String
    Private msOwnerUid As String

    Public Property IsSaved As Boolean
    Public Property NewCatID As String

    Public Function NewCalCat(uParentForm As Form, sOwnerUid As String) As Integer
        Try
            ErrorDescription = ""
            IsSaved = False
            NewCatID = ""

            ' An invalid owner id throws here, which the Catch turns into -512 before any form is
            ' shown.
            Dim mModel As CalNewCat = GetModel(sOwnerUid)

            Using oForm As New CalNewCatForm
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
            ErrorDescription = "NewCalCat Error: " & ex.ToString
            Return -512
        End Try
    End Function

    Private Function GetModel(sOwnerUid As String) As CalNewCat
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sOwnerUid, "B") = False Then
            Throw New Exception("Invalid OwnerUid")
        End If

        'Complete startup info and return model
        msOwnerUid = sOwnerUid

        ' The form starts with an empty name and coloring off.
        Return New CalNewCat With {
            .Name = "",
            .IsColored = False,
            .ColorBack = &HFFFFFF,
            .ColorFore = 0
        }

    End Function

    Private Function SaveModel(model As CalNewCat) As Integer
        Try
            ErrorDescription = ""
            IsSaved = False

            ' New categories are always sent as active, and the owner comes from the stored field,
            ' not from the model.
            Dim cat As New DorvaZa.CalCat.CalCatEditItem() With {
                .OwnerUid = msOwnerUid,
                .CatName = model.Name,
                .IsInactive = False,
                .IsColored = model.IsColored,
                .ColorBack = model.ColorBack,
                .ColorFore = model.ColorFore
            }

            Dim uRequest As New DorvaZa.CalCat.AddRequest
            uRequest.aid = ApiCredentials.gApiAid
            uRequest.sid = ApiCredentials.gApiSid
            uRequest.tzid = TimeZoneInfo.Local.Id

            uRequest.CalCat = cat

            Dim oClient As New OaApiClient.CalCat.Add(ApiHttpClient.gApiHttpClient)
            Dim iRet As Integer

            iRet = oClient.DoAction(uRequest)
            If iRet <> 0 Then
                ErrorDescription = oClient.HttpError.Message
                Return -101
            End If

            ' NewCatID is set only when the add succeeds, so it stays empty after a cancel or any
            ' failure.
            Dim uResult As DorvaZa.CalCat.AddResult = oClient.ResultObject
            If uResult.PermissionDenied = True Then
                ErrorDescription = "Permission denied"
                Return -102
            End If

            NewCatID = uResult.CalCatID
            Return 0

        Catch ex As Exception
            ErrorDescription = "NewCalCat SaveModel Error: " & ex.ToString
            Return -512
        End Try
    End Function

End Class
End Namespace
