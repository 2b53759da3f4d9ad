' Converts appointments between the screen's form model and the API's item type, and runs the
' server calls that load and save an existing appointment. GetEditAppt loads the appointment
' through GetEditApptApi, rejects a permission-denied result and converts the item with
' ItemToFormModel. SaveEditAppt goes the other way: it builds an item with FormModelToItem, sends
' it, and checks the result. Every call takes the credentials from ApiCredentials and the shared
' client from ApiHttpClient. Failures return Nothing and put a message in the ByRef sError.
#Region " Imports "

Imports System.Net.Http
Imports System.Net.Http.Headers
Imports OaApiClient.CalEdit
Imports DorvaZa
Imports DorvaZa.CalEdit
Imports QUAVABEX.FormModels

#End Region

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditApptEdit

#Region " GetEditAppt Web Api - Aggregates multiple api calls for convenience. "

    ''' <summary>
    ''' Loads the appointment with its contacts, categories and reminders and returns a form model.
    ''' It returns Nothing when the call fails, when permission is denied, or when the item is
    ''' missing, and in each case except the last it sets sError.
    ''' </summary>
    Public Shared Function GetEditAppt(sApptID As String,
                                       Optional ByRef sError As String = Nothing
                                       ) As FormModels.CalEditAppt
        Try
            Dim bGetContacts As Boolean = True
            Dim bGetCats As Boolean = True
            Dim bGetReminders As Boolean = True
            Dim ApiResult As EditApptGetResult

            ' When GetEditApptApi fails it has already filled sError and returned Nothing, so
            ' control falls through to the final Return Nothing with that message kept.
            ApiResult = GetEditApptApi(sApptID, bGetContacts, bGetCats, bGetReminders, sError)

            If ApiResult IsNot Nothing Then
                ' GetEditApptApi does not look at PermissionDenied, so this check is the only one
                ' on the load path.
                If ApiResult.PermissionDenied Then
                    sError = "Permission denied"
                    Return Nothing
                End If

                Return ItemToFormModel(ApiResult.Item)
            End If

        Catch ex As Exception
            ' Puts the full exception text, stack trace included, in sError and replaces any
            ' earlier message.
            sError = ex.ToString()
        End Try

        Return Nothing
    End Function

#End Region

#Region " GetEditAppt Api Calls "

    ''' <summary>
    ''' Returns the raw result without checking permission, so callers must inspect PermissionDenied
    ''' themselves. The three Boolean flags pick which sublists the request asks for.
    ''' </summary>
    Public Shared Function GetEditApptApi(sApptID As String,
                                          bGetContacts As Boolean,
                                          bGetCats As Boolean,
                                          bGetReminders As Boolean,
                                          Optional ByRef sError As String = Nothing
                                          ) As EditApptGetResult
        Try
            ' Each request carries the account and session values from ApiCredentials and the
            ' local machine's time zone Id.
            Dim request As New EditApptGetRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id
            }

            request.ApptID = sApptID

            request.GetCats = bGetCats
            request.GetContacts = bGetContacts
            request.GetReminders = bGetReminders

            'Send Api Request to Server

            Dim apiaction As New EditApptGet(ApiHttpClient.gApiHttpClient)

            ' Any nonzero return from DoAction counts as failure. The message is fixed text, a
            ' blank line, and the HTTP error's message.
            If apiaction.DoAction(request) <> 0 Then
                'There was a problem with the Api call
                sError = "Unable to get the Appt." & Environment.NewLine & Environment.NewLine & apiaction.HttpError.Message
                Return Nothing
            End If

            'No error, so get the result from the action object

            Return apiaction.ResultObject

        Catch ex As Exception
            sError = ex.ToString()
        End Try

        Return Nothing
    End Function

    Public Shared Function SaveEditAppt(model As FormModels.CalEditAppt,
                                        Optional ByRef sError As String = Nothing
                                        ) As EditApptSaveResult
        Try
            Dim Item = FormModelToItem(model)

            Dim request As New EditApptSaveRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id
            }

            ' The Save flags come from the model's change tracking, but Item is always fully
            ' filled no matter which flags are set.
            request.SaveItem = model.Result_IsChangedAppt
            request.SaveCats = model.Result_IsChangedCats
            request.SaveContacts = model.Result_IsChangedContacts
            request.SaveReminders = model.Result_IsChangedReminders

            request.Item = Item

            'Send Api Request to Server

            Dim apiaction As New EditApptSave(ApiHttpClient.gApiHttpClient)

            If apiaction.DoAction(request) <> 0 Then
                'There was a problem with the Api call
                sError = "Unable to save the Appt." & Environment.NewLine & Environment.NewLine & apiaction.HttpError.Message
                Return Nothing
            End If

            'No error, so get the result from the action object
            Dim result = apiaction.ResultObject

            ' Permission is checked after the HTTP call succeeds, so a denied save still returns
            ' Nothing with sError set.
            If result.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return result

        Catch ex As Exception
            sError = ex.ToString()
        End Try

        Return Nothing
    End Function

#End Region

#Region " Api Request/Result Item and FormModel Converters "

    ''' <summary>
    ''' Copies only the fields the user can edit. Names, repeat details, creator details and
    ''' category names are loaded by ItemToFormModel but never sent back.
    ''' </summary>
    Public Shared Function FormModelToItem(model As FormModels.CalEditAppt) As DorvaZa.CalEdit.CalEditAppt

        Dim item As New DorvaZa.CalEdit.CalEditAppt()

        item.ApptID = model.ApptID
        item.Subject = model.Subject
        item.Location = model.Location
        item.Comment = model.Comment
        item.IsAllDay = model.IsAllDay
        item.StartDate = model.StartDate
        item.EndDate = model.EndDate
        item.Status = model.Status
        item.IsPrivate = model.IsPrivate
        item.AssignedToUid = model.AssignedToUid
        item.AssignedByUid = model.AssignedByUid


        ' Each target list is always created, so the item never carries a null list.
        item.CatList = New List(Of DorvaZa.CalEdit.CalCatItem)

        ' For a null list, CatList?.Count gives Nothing, and Nothing > 0 is treated as False by
        ' If, so a null list and an empty list both leave the new list empty.
        If model.CatList?.Count > 0 Then
            For Each modelitem In model.CatList
                Dim catitem As New DorvaZa.CalEdit.CalCatItem With {
                    .CalCatID = modelitem.CalCatID,
                    .IsInactive = modelitem.IsInactive,
                    .IsColored = modelitem.IsColored,
                    .ColorBack = modelitem.ColorBack,
                    .ColorFore = modelitem.ColorFore
                }

                item.CatList.Add(catitem)
            Next modelitem
        End If


        item.ContactList = New List(Of DorvaZa.CalEdit.CalContactItem)

        If model.ContactList?.Count > 0 Then
            For Each modelitem In model.ContactList
                Dim contactitem As New DorvaZa.CalEdit.CalContactItem With {
                    .EntryID = modelitem.EntryID,
                    .ContactName = modelitem.ContactName
                }

                item.ContactList.Add(contactitem)
            Next modelitem
        End If


        item.ReminderList = New List(Of DorvaZa.CalEdit.CalReminderItem)

        If model.ReminderList?.Count > 0 Then
            For Each modelitem In model.ReminderList
                ' Each reminder takes its ApptStartDate and all-day state from the appointment,
                ' not from the reminder. An all-day appointment therefore gives IsAppt False and
                ' IsAllDay True, and a timed one gives IsAppt True and IsAllDay False.
                Dim reminderitem As New DorvaZa.CalEdit.CalReminderItem With {
                    .IsNew = modelitem.IsNew,
                    .ReminderID = modelitem.ReminderID,
                    .ApptStartDate = model.StartDate,
                    .OwnerUid = modelitem.OwnerUid,
                    .AlarmDate = modelitem.AlarmDate,
                    .IsDisplayRelative = modelitem.IsDisplayRelative,
                    .IsAppt = Not model.IsAllDay,
                    .IsTask = False,
                    .IsAllDay = model.IsAllDay
                }

                item.ReminderList.Add(reminderitem)
            Next modelitem
        End If

        Return item
    End Function

    Public Shared Function ItemToFormModel(item As DorvaZa.CalEdit.CalEditAppt) As FormModels.CalEditAppt

        ' A missing item yields Nothing, which GetEditAppt passes straight back to its caller.
        If item Is Nothing Then
            Return Nothing
        End If

        ' The current user's id is read once and stamped on the model and on every reminder.
        Dim mystUid = ApiCredentials.gApiUid

        Dim model As New FormModels.CalEditAppt()

        model.MyUid = mystUid

        model.ApptID = item.ApptID
        model.Subject = item.Subject
        model.Location = item.Location
        model.Comment = item.Comment
        model.IsAllDay = item.IsAllDay
        model.StartDate = item.StartDate
        model.EndDate = item.EndDate
        model.Status = item.Status

        model.IsRepeating = item.IsRepeating
        model.IsRepeatException = item.IsRepeatException
        model.RepeatDescription = item.RepeatDescription
        model.RepeatID = item.RepeatID

        model.IsPrivate = item.IsPrivate
        model.AssignedToUid = item.AssignedToUid
        model.AssignedToName = item.AssignedToName
        model.AssignedByUid = item.AssignedByUid
        model.AssignedByName = item.AssignedByName
        model.CreatedByUid = item.CreatedByUid
        model.CreatedByName = item.CreatedByName
        ' The server sends the creation time in UTC, and it is converted to the machine's local
        ' time for display.
        model.CreatedByDate = item.CreatedByUtcDate.ToLocalTime()


        model.CatList = New List(Of FormModels.CalCatItem)

        If item.CatList?.Count > 0 Then
            For Each itemcat In item.CatList
                Dim catitem As New FormModels.CalCatItem With {
                    .CalCatID = itemcat.CalCatID,
                    .CatName = itemcat.CatName,
                    .IsInactive = itemcat.IsInactive,
                    .IsColored = itemcat.IsColored,
                    .ColorBack = itemcat.ColorBack,
                    .ColorFore = itemcat.ColorFore
                }

                model.CatList.Add(catitem)
            Next itemcat
        End If


        model.ContactList = New List(Of FormModels.CalContactItem)

        If item.ContactList?.Count > 0 Then
            For Each itemcontact In item.ContactList
                Dim contactitem As New FormModels.CalContactItem With {
                    .EntryID = itemcontact.EntryID,
                    .ContactName = itemcontact.ContactName
                }

                model.ContactList.Add(contactitem)
            Next itemcontact
        End If


        model.ReminderList = New List(Of FormModels.CalReminderItem)

        If item.ReminderList?.Count > 0 Then
            For Each itemreminder In item.ReminderList
                ' Reminders loaded from the server are always marked IsNew False. Only reminders
                ' added in the form can carry True back through FormModelToItem.
                Dim reminderitem As New FormModels.CalReminderItem With {
                    .IsNew = False,
                    .ReminderID = itemreminder.ReminderID,
                    .ApptStartDate = item.StartDate,
                    .MyUid = mystUid,
                    .OwnerUid = itemreminder.OwnerUid,
                    .OwnerName = itemreminder.OwnerName,
                    .AlarmDate = itemreminder.AlarmDate,
                    .IsDisplayRelative = itemreminder.IsDisplayRelative,
                    .IsAppt = Not model.IsAllDay,
                    .IsTask = False,
                    .IsAllDay = model.IsAllDay
                }

                model.ReminderList.Add(reminderitem)
            Next itemreminder
        End If

        Return model
    End Function

#End Region

End Class
End Namespace
