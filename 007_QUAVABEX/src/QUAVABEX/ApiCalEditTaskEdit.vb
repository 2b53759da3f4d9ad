' Fetches and saves an existing calendar task through the API client, and converts between the
' wire item and the form model used for editing. Reading goes GetEditTask → GetEditTaskApi, which
' posts the request with the shared credentials and the local time zone id, → ItemToFormModel.
' Saving goes SaveEditTask → FormModelToItem → post, and the model's change flags set which parts
' the request marks for saving. Every public call that talks to the API reports failure by
' returning Nothing and filling the optional ByRef sError, rather than throwing.
Option Strict On
Option Explicit On
Option Infer Off
Imports System
Imports System.Collections.Generic

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditTaskEdit

    ''' <summary>
    ''' Returns the edit form model for one task, asking the server for contacts, categories and
    ''' reminders together. A Nothing result covers four cases: the API call failed (sError already
    ''' set by GetEditTaskApi), permission was denied, the item was Nothing, or an exception was
    ''' thrown.
    ''' </summary>
    Public Shared Function GetEditTask(sTaskID As String, _
                                       Optional ByRef sError As String = Nothing) As FormModels.CalEditTask
        Try
            Dim clsResponse As DorvaZa.CalEdit.EditTaskGetResult = GetEditTaskApi(sTaskID, True, True, True, sError)
            If (clsResponse IsNot Nothing) Then
                ' Permission denial arrives inside a successful response, so it has to be checked
                ' here; GetEditTaskApi passes it through unchecked.
                If clsResponse.PermissionDenied Then
                    sError = "Permission denied"
                    Return Nothing
                Else
                    Return ItemToFormModel(clsResponse.Item)
                End If
            End If
        Catch ex As Exception
            ' ToString keeps the exception type and stack trace in the message, not just its text.
            sError = ex.ToString
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Lower-level fetch that returns the raw result object. The three Boolean flags let a caller
    ''' skip lists it does not need. It does not look at PermissionDenied, so callers must.
    ''' </summary>
    Public Shared Function GetEditTaskApi(sTaskID As String,
                                          bGetContacts As Boolean, bGetCats As Boolean, bGetReminders As Boolean,
                                          Optional ByRef sError As String = Nothing) As DorvaZa.CalEdit.EditTaskGetResult
        Try

            Dim clsPost As New DorvaZa.CalEdit.EditTaskGetRequest
            clsPost.aid = ApiCredentials.gApiAid
            clsPost.sid = ApiCredentials.gApiSid
            clsPost.tzid = TimeZoneInfo.Local.Id
            clsPost.TaskID = sTaskID
            clsPost.GetCats = bGetCats
            clsPost.GetContacts = bGetContacts
            clsPost.GetReminders = bGetReminders

            Dim clsHttp As New OaApiClient.CalEdit.EditTaskGet(ApiHttpClient.gApiHttpClient)
            ' Any result other than cnOK counts as failure. The HTTP error message is appended
            ' after a blank line, beneath the summary text.
            If clsHttp.DoAction(clsPost) <> OaApiClient.ApiHttpClient.CApiResult.cnOK Then
                sError = "Unable to get the task." & Environment.NewLine & Environment.NewLine & clsHttp.HttpError.Message
                Return Nothing
            End If
            Return clsHttp.ResultObject

        Catch ex As Exception
            sError = ex.ToString
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves an edited task and returns the server result, or Nothing with sError set on transport
    ''' failure, permission denial or exception. The whole item, including all three lists, is
    ''' always sent. The four Save flags copied from the model's Result_IsChanged values mark which
    ''' of those parts the request asks to store.
    ''' </summary>
    Public Shared Function SaveEditTask(model As FormModels.CalEditTask, _
                                        Optional ByRef sError As String = Nothing) As DorvaZa.CalEdit.EditTaskSaveResult
        Try

            Dim clsItem As DorvaZa.CalEdit.CalEditTask = ApiCalEditTaskEdit.FormModelToItem(model)
            Dim clsPost As New DorvaZa.CalEdit.EditTaskSaveRequest
            clsPost.aid = ApiCredentials.gApiAid
            clsPost.sid = ApiCredentials.gApiSid
            clsPost.tzid = TimeZoneInfo.Local.Id
            clsPost.SaveItem = model.Result_IsChangedTask
            clsPost.SaveCats = model.Result_IsChangedCats
            clsPost.SaveContacts = model.Result_IsChangedContacts
            clsPost.SaveReminders = model.Result_IsChangedReminders
            clsPost.Item = clsItem

            Dim clsHttp As New OaApiClient.CalEdit.EditTaskSave(ApiHttpClient.gApiHttpClient)
            If clsHttp.DoAction(clsPost) <> OaApiClient.ApiHttpClient.CApiResult.cnOK Then
                sError = "Unable to save the task." & Environment.NewLine & Environment.NewLine & clsHttp.HttpError.Message
                Return Nothing
            End If
            Dim clsResult As DorvaZa.CalEdit.EditTaskSaveResult = clsHttp.ResultObject

            ' PermissionDenied is checked only after a successful transport result, so a denial
            ' reports "Permission denied" instead of an HTTP message.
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

    ''' <summary>
    ''' Builds the wire item from the form model. All three lists are always created, so the item
    ''' carries empty lists rather than Nothing when the model's lists are null or empty.
    ''' </summary>
    Public Shared Function FormModelToItem(model As FormModels.CalEditTask) As DorvaZa.CalEdit.CalEditTask
        ' NOTE: this model only includes data to save, other fields will be populated from the api response
        Dim clsItem As New DorvaZa.CalEdit.CalEditTask
        clsItem.TaskID = model.TaskID
        clsItem.Subject = model.Subject
        clsItem.Comment = model.Comment
        clsItem.StartDate = model.StartDate
        clsItem.IsDueDateValid = model.IsDueDateValid
        clsItem.DueDate = model.DueDate
        clsItem.Priority = model.Priority
        clsItem.SubPriority = model.SubPriority
        clsItem.Status = model.Status
        clsItem.CompleteDate = model.CompleteDate
        clsItem.IsPrivate = model.IsPrivate
        clsItem.AssignedToUid = model.AssignedToUid
        clsItem.AssignedByUid = model.AssignedByUid

        clsItem.CatList = New List(Of DorvaZa.CalEdit.CalCatItem)
        ' The null-conditional Count gives Nothing for a null list, and Nothing > 0 is not True,
        ' so the loop is skipped without an exception.
        If model.CatList?.Count > 0 Then
            For Each mCat As FormModels.CalCatItem In model.CatList
                ' Only the category id, inactive flag and colours are copied; the category name is
                ' not set on the wire item.
                Dim cCat As New DorvaZa.CalEdit.CalCatItem With {
                    .CalCatID = mCat.CalCatID, .IsInactive = mCat.IsInactive,
                    .IsColored = mCat.IsColored, .ColorBack = mCat.ColorBack, .ColorFore = mCat.ColorFore
                }
                clsItem.CatList.Add(cCat)
            Next
        End If

        clsItem.ContactList = New List(Of DorvaZa.CalEdit.CalContactItem)
        If model.ContactList?.Count > 0 Then
            For Each mContact As FormModels.CalContactItem In model.ContactList
                Dim cContact As New DorvaZa.CalEdit.CalContactItem With {
                    .EntryID = mContact.EntryID, .ContactName = mContact.ContactName
                }
                clsItem.ContactList.Add(cContact)
            Next
        End If

        clsItem.ReminderList = New List(Of DorvaZa.CalEdit.CalReminderItem)
        If model.ReminderList?.Count > 0 Then
            For Each mReminder As FormModels.CalReminderItem In model.ReminderList
                ' Reminders take ApptStartDate from the task's StartDate, not from the reminder.
                ' The type flags are fixed to a task reminder that is not all-day and not
                ' displayed relative.
                Dim cReminder As New DorvaZa.CalEdit.CalReminderItem With {
                    .IsNew = mReminder.IsNew, .ReminderID = mReminder.ReminderID,
                    .ApptStartDate = model.StartDate,
                    .OwnerUid = mReminder.OwnerUid, .AlarmDate = mReminder.AlarmDate, .IsDisplayRelative = False,
                    .IsTask = True, .IsAppt = False, .IsAllDay = False
                    }
                clsItem.ReminderList.Add(cReminder)
            Next
        End If

        Return clsItem
    End Function

    ''' <summary>
    ''' Converts a server item into the form model; a Nothing item gives Nothing, which GetEditTask
    ''' passes straight back. The model's lists are always non-null, and empty when the item had
    ''' none.
    ''' </summary>
    Public Shared Function ItemToFormModel(item As DorvaZa.CalEdit.CalEditTask) As FormModels.CalEditTask
        If item Is Nothing Then Return Nothing

        ' The current user's id from the shared credentials is stamped on the model and on every
        ' reminder.
        Dim sMyUid As String = ApiCredentials.gApiUid

        Dim model As New FormModels.CalEditTask()
        model.MyUid = sMyUid
        model.TaskID = item.TaskID
        model.Subject = item.Subject
        model.Comment = item.Comment
        model.StartDate = item.StartDate
        model.IsDueDateValid = item.IsDueDateValid
        model.DueDate = item.DueDate
        model.Priority = item.Priority
        model.SubPriority = item.SubPriority
        model.Status = item.Status
        model.CompleteDate = item.CompleteDate
        model.IsPrivate = item.IsPrivate
        model.AssignedToUid = item.AssignedToUid
        model.AssignedToName = item.AssignedToName
        model.AssignedByUid = item.AssignedByUid
        model.AssignedByName = item.AssignedByName
        model.CreatedByUid = item.CreatedByUid
        model.CreatedByName = item.CreatedByName
        ' The creation time arrives in UTC and is converted to the machine's local time zone for
        ' display.
        model.CreatedByDate = item.CreatedByUtcDate.ToLocalTime

        model.CatList = New List(Of FormModels.CalCatItem)
        If item.CatList?.Count > 0 Then
            For Each cCat As DorvaZa.CalEdit.CalCatItem In item.CatList
                Dim mCat As New FormModels.CalCatItem() With {
                    .CalCatID = cCat.CalCatID, .CatName = cCat.CatName, .IsInactive = cCat.IsInactive,
                    .IsColored = cCat.IsColored, .ColorBack = cCat.ColorBack, .ColorFore = cCat.ColorFore
                }
                model.CatList.Add(mCat)
            Next
        End If

        model.ContactList = New List(Of FormModels.CalContactItem)
        If item.ContactList?.Count > 0 Then
            For Each cContact As DorvaZa.CalEdit.CalContactItem In item.ContactList
                Dim mContact As New FormModels.CalContactItem() With {
                    .EntryID = cContact.EntryID, .ContactName = cContact.ContactName
                }
                model.ContactList.Add(mContact)
            Next
        End If

        model.ReminderList = New List(Of FormModels.CalReminderItem)
        If item.ReminderList?.Count > 0 Then
            For Each cReminder As DorvaZa.CalEdit.CalReminderItem In item.ReminderList
                ' Reminders loaded from the server are marked IsNew = False, so a later save
                ' through FormModelToItem sends them as existing ones. ApptStartDate again comes
                ' from the task's StartDate.
                Dim mReminder As New FormModels.CalReminderItem() With {
                    .IsNew = False, .ReminderID = cReminder.ReminderID, .ApptStartDate = item.StartDate,
                    .MyUid = sMyUid, .OwnerUid = cReminder.OwnerUid, .OwnerName = cReminder.OwnerName,
                    .AlarmDate = cReminder.AlarmDate, .IsDisplayRelative = False,
                    .IsTask = True, .IsAppt = False, .IsAllDay = False
                    }
                model.ReminderList.Add(mReminder)
            Next
        End If

        Return model
    End Function

End Class
End Namespace
