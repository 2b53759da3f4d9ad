' Fetches a prefilled new-task template from the API and saves a new task, converting between the
' wire item and the new-task form model. GetNewTask posts seed values (start date, assignee,
' subject, comment, contact id) and turns the returned item into a model via ItemToFormModel,
' which also converts the user-name list. SaveNewTask converts the model back with FormModelToItem
' and posts it. Both API calls return Nothing and set the optional ByRef sError on transport
' failure, permission denial or exception.
Option Strict On
Option Explicit On
Option Infer Off
Imports System
Imports System.Collections.Generic

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditTaskNew

    ''' <summary>
    ''' The optional seed values default to empty strings and are sent unchanged. The returned model
    ''' is filled from the server's reply, not from these arguments.
    ''' </summary>
    Public Shared Function GetNewTask(dStartDate As Date, _
                                      Optional sAssignedToUid As String = "",
                                      Optional sSubject As String = "",
                                      Optional sComment As String = "",
                                      Optional sContactID As String = "",
                                      Optional ByRef sError As String = Nothing) As FormModels.CalNewTask
        Try

            Dim clsPost As New DorvaZa.CalEdit.NewTaskGetRequest
            clsPost.aid = ApiCredentials.gApiAid
            clsPost.sid = ApiCredentials.gApiSid
            clsPost.tzid = TimeZoneInfo.Local.Id
            clsPost.StartDate = dStartDate
            clsPost.AssignedToUid = sAssignedToUid
            clsPost.Subject = sSubject
            clsPost.Comment = sComment
            clsPost.ContactID = sContactID

            Dim clsHttp As New OaApiClient.CalEdit.NewTaskGet(ApiHttpClient.gApiHttpClient)
            If clsHttp.DoAction(clsPost) <> OaApiClient.ApiHttpClient.CApiResult.cnOK Then
                sError = "Unable to get the new task." & Environment.NewLine & Environment.NewLine & clsHttp.HttpError.Message
                Return Nothing
            End If
            Dim clsResult As DorvaZa.CalEdit.NewTaskGetResult = clsHttp.ResultObject

            ' Denial comes back inside a successful response, so it is tested after the cnOK
            ' check.
            If clsResult.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return ApiCalEditTaskNew.ItemToFormModel(clsResult.Item)

        Catch ex As Exception
            sError = ex.ToString
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike the edit-task save, this save has no change flags: the single item built from the
    ''' model is sent as a whole.
    ''' </summary>
    Public Shared Function SaveNewTask(model As FormModels.CalNewTask, _
                                       Optional ByRef sError As String = Nothing) As DorvaZa.CalEdit.NewTaskSaveResult
        Try

            Dim clsItem As DorvaZa.CalEdit.CalNewTask = ApiCalEditTaskNew.FormModelToItem(model)
            Dim clsPost As New DorvaZa.CalEdit.NewTaskSaveRequest
            clsPost.aid = ApiCredentials.gApiAid
            clsPost.sid = ApiCredentials.gApiSid
            clsPost.tzid = TimeZoneInfo.Local.Id
            clsPost.Item = clsItem

            Dim clsHttp As New OaApiClient.CalEdit.NewTaskSave(ApiHttpClient.gApiHttpClient)
            If clsHttp.DoAction(clsPost) <> OaApiClient.ApiHttpClient.CApiResult.cnOK Then
                sError = "Unable to save the task." & Environment.NewLine & Environment.NewLine & clsHttp.HttpError.Message
                Return Nothing
            End If
            Dim clsResult As DorvaZa.CalEdit.NewTaskSaveResult = clsHttp.ResultObject

            If clsResult.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return clsResult

        Catch ex As Exception
            sError = ex.ToString
        End Try
        Return Nothing
    End Function

    Public Shared Function FormModelToItem(model As FormModels.CalNewTask) As DorvaZa.CalEdit.CalNewTask
        ' NOTE: this model only includes data to save, other fields will be populated from the api response
        Dim clsItem As New DorvaZa.CalEdit.CalNewTask
        clsItem.AssignedToUid = model.AssignedToUid
        clsItem.Subject = model.Subject
        clsItem.Comment = model.Comment
        clsItem.StartDate = model.StartDate
        clsItem.IsDueDateValid = model.IsDueDateValid
        clsItem.DueDate = model.DueDate
        clsItem.Priority = model.Priority
        clsItem.SubPriority = model.SubPriority
        clsItem.IsPrivate = model.IsPrivate
        ' A contact link is requested only when the model marks the contact as valid as well as
        ' linked. For example, IsContactLinked True with IsContactValid False sends False.
        clsItem.IsContactLinked = ((model.IsContactValid) AndAlso (model.IsContactLinked))
        ' ContactID is still sent even when the link flag is False.
        clsItem.ContactID = model.ContactID

        Return clsItem
    End Function

    ''' <summary>
    ''' Fills every model field from the item, including ContactName, IsContactValid and UserNames,
    ''' which FormModelToItem does not send back.
    ''' </summary>
    Public Shared Function ItemToFormModel(item As DorvaZa.CalEdit.CalNewTask) As FormModels.CalNewTask
        Dim model As New FormModels.CalNewTask()
        model.AssignedToUid = item.AssignedToUid
        model.Subject = item.Subject
        model.Comment = item.Comment
        model.StartDate = item.StartDate
        model.IsDueDateValid = item.IsDueDateValid
        model.DueDate = item.DueDate
        model.Priority = item.Priority
        model.SubPriority = item.SubPriority
        model.IsPrivate = item.IsPrivate
        model.IsContactValid = item.IsContactValid
        model.IsContactLinked = item.IsContactLinked
        model.ContactID = item.ContactID
        model.ContactName = item.ContactName
        model.UserNames = ConvertUserNames(item.UserNames)

        Return model
    End Function

#Region "helper functions for converting list of UserNameItems"

    ''' <summary>
    ''' Converts server user entries to form entries, building each display name with
    ''' ApiUserNameItem.FirstAndLastName. A null or empty input gives an empty list, never Nothing.
    ''' </summary>
    Private Shared Function ConvertUserNames(names As List(Of DorvaZa.UserName.UserNameItem)) As List(Of FormModels.UserNameItem)
        Dim lst As New List(Of FormModels.UserNameItem)
        If names?.Count > 0 Then
            For Each uname As DorvaZa.UserName.UserNameItem In names
                lst.Add(New FormModels.UserNameItem With {
                    .UserID = uname.UserID, .UserName = ApiUserNameItem.FirstAndLastName(uname), .IsDisabled = uname.IsDisabled
                })
            Next
        End If
        Return lst
    End Function

#End Region

End Class
End Namespace
