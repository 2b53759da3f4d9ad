' Runs the task reassignment flow. It loads the task's current assignment and user list from the
' API, may substitute a default assignee, shows a modal reassign form, and saves through the API
' only when the user chose save and something changed. ReassignTask calls GetModel, then the form,
' then SaveModel, and the public properties are reset at its start and filled along the way, so
' callers read them after it returns. Results use 0 for success and negative codes for failure,
' with ErrorDescription holding the message.
Imports QUAVABEX.FormModels
Imports OaApiClient.CalEdit
Imports DorvaZa.CalEdit
Imports DorvaZa.UserName

Namespace QUAVABEX
Public Class CalReassignTaskHelper

#Region "Properties"

    Public Property ErrorDescription As String
    Public Property IsSaved As Boolean
    Public Property DoEdit As Boolean

    Public Property IsCopied As Boolean
    Public Property CopyTaskID As String
    Public Property NewAssignedToUid As String
    Public Property NewAssignedByUid As String

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns -102 when loading fails, the form's nonzero setup code, SaveModel's code, or -512 on
    ''' an exception. DoEdit is set only when the run ends with 0 and no error text.
    ''' </summary>
    Public Function ReassignTask(ByVal uParentForm As Form, ByVal sTaskID As String, Optional ByVal sDefaultAssignedToUid As String = Nothing) As Integer
        Try
            'Init
            ErrorDescription = ""
            ' Every output is cleared so a helper reused for another task keeps nothing from the
            ' previous call.
            IsSaved = False
            DoEdit = False
            IsCopied = False
            CopyTaskID = ""
            NewAssignedToUid = ""
            NewAssignedByUid = ""

            'Get
            Dim uModel As CalReassign = GetModel(sTaskID)
            ' GetModel has already set ErrorDescription for a failed request or a permission
            ' denial.
            If uModel Is Nothing Then Return -102

            'If a default assigned to is given and differs, use it
            Dim bUseDefAssignedTo As Boolean = False
            ' A default assignee counts only when it is a valid, non-empty GUID in B format and
            ' differs from the current one under ordinal, case-sensitive Equals. The flag forces a
            ' save even if the form reports no change, because the model was altered before the
            ' form saw it.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(sDefaultAssignedToUid, "B") Then
                If Not uModel.AssignedToUid.Equals(sDefaultAssignedToUid) Then
                    uModel.AssignedToUid = sDefaultAssignedToUid
                    bUseDefAssignedTo = True
                End If
            End If

            'Edit
            Dim iReturn As Integer
            Using frm As New CalReassignForm
                iReturn = frm.SetupForm(uModel)
                If iReturn <> 0 Then
                    'Return ErrorDescription of the form
                    ErrorDescription = frm.ErrorDescription
                    Return iReturn
                End If

                ' The outcome is read from the model's Result_ flags, not from the dialog result.
                frm.ShowDialog(uParentForm)
                If uModel.Result_Save Then
                    If bUseDefAssignedTo OrElse uModel.IsChanged() Then
                        iReturn = SaveModel(uModel)
                    End If
                End If

                If iReturn = 0 AndAlso String.IsNullOrEmpty(ErrorDescription) Then
                    'Set the DoEdit result
                    DoEdit = uModel.Result_Edit
                End If
            End Using

            Return iReturn
        Catch ex As Exception
            Dim iReturn As Integer = -512
            ErrorDescription = "ReassignTask Error: " & ex.ToString
            Return iReturn
        End Try
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns Nothing with ErrorDescription set when the request fails or permission is denied.
    ''' Otherwise it builds the form model from the returned ids and the converted user list.
    ''' </summary>
    Private Function GetModel(ByVal sTaskID As String) As FormModels.CalReassign
        Dim request As New ReassignTaskGetRequest With {
             .aid = ApiCredentials.gApiAid,
             .sid = ApiCredentials.gApiSid,
             .tzid = TimeZoneInfo.Local.Id,
            .TaskID = sTaskID
        }

        'Get
        Dim api As New ReassignTaskGet(ApiHttpClient.gApiHttpClient)
        If api.DoAction(request) <> 0 Then
            ErrorDescription = "Unable to get the reassign information." & Environment.NewLine & Environment.NewLine & api.HttpError.Message
            Return Nothing
        End If

        Dim result As ReassignTaskGetResult = api.ResultObject
        If result.PermissionDenied Then
            ErrorDescription = "Permission denied"
            Return Nothing
        End If

        'Convert to the form model
        Dim retModel As New FormModels.CalReassign With {
             .ItemID = result.TaskID,
             .AssignedToUid = result.AssignedToUid,
              .AssignedByUid = result.AssignedByUid,
            .UserNames = CopyUserNameList(result.UserNames)
        }

        'Return
        Return retModel
    End Function

    ''' <summary>
    ''' A null or empty input yields an empty list, never Nothing. Each name is built as first and
    ''' last name.
    ''' </summary>
    Private Function CopyUserNameList(ByVal lst As List(Of DorvaZa.UserName.UserNameItem)) As List(Of FormModels.UserNameItem)
        Dim lstReturn As New List(Of FormModels.UserNameItem)
        If lst?.Count > 0 Then
            For Each item In lst
                lstReturn.Add(
                      New FormModels.UserNameItem With {
                             .UserID = item.UserID,
                            .UserName = ApiUserNameItem.FirstAndLastName(item),
                          .IsDisabled = item.IsDisabled
                    }
                    )
            Next
        End If
        Return lstReturn
    End Function

    ''' <summary>
    ''' Only a failed HTTP call returns nonzero (-101). A missing result or a denial still returns 0
    ''' but sets error text and leaves IsSaved False, which makes ReassignTask withhold DoEdit.
    ''' </summary>
    Private Function SaveModel(ByVal model As FormModels.CalReassign) As Integer
        Try
            'Init
            ErrorDescription = ""
            IsSaved = False

            'Save
            Dim request As New ReassignTaskSaveRequest With {
             .aid = ApiCredentials.gApiAid,
             .sid = ApiCredentials.gApiSid,
             .tzid = TimeZoneInfo.Local.Id,
                .TaskID = model.ItemID,
                .DoCopy = model.Result_Copy,
                .NewAssignedToUid = model.NewAssignedToUid,
                .NewAssignedByUid = model.NewAssignedByUid
            }
            Dim api As New ReassignTaskSave(ApiHttpClient.gApiHttpClient)
            If api.DoAction(request) <> 0 Then
                ErrorDescription = api.HttpError.Message
                Return -101
            End If
            Dim result As ReassignTaskSaveResult = api.ResultObject
            If result Is Nothing Then
                ErrorDescription = "Unable to reassign the item"
            ElseIf result.PermissionDenied Then
                ' Denials are told apart by NotFound first, then AlreadyDeleted, else a generic
                ' access message.
                If result.NotFound Then
                    ErrorDescription = "The item could not be found."
                ElseIf result.AlreadyDeleted Then
                    ErrorDescription = "The item is already deleted."
                Else
                    ErrorDescription = "You do not have access rights to the requested item."
                End If
            Else
                IsSaved = result.IsSaved
                IsCopied = result.IsCopied
                CopyTaskID = result.NewTaskID
                ' These echo the ids sent in the request, not values returned by the server.
                NewAssignedToUid = request.NewAssignedToUid
                NewAssignedByUid = request.NewAssignedByUid
            End If

            Return 0

        Catch ex As Exception
            Dim iReturn As Integer = -512
            ErrorDescription = "CalReassignTask SaveModel Error: " & ex.ToString
            Return iReturn
        End Try
    End Function

#End Region

End Class
End Namespace
