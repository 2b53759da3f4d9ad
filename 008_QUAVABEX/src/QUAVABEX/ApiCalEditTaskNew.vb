' Wraps the calendar new-task calls to the server. GetNewTask asks for a prefilled new task built
' from a start date and optional assignee, subject, comment and contact, and SaveNewTask sends an
' edited task back. Data moves between the server item type and the form model through
' ItemToFormModel and FormModelToItem, so a form filled from GetNewTask can later pass its model
' to SaveNewTask. Both calls read credentials from ApiCredentials and use the shared ApiHttpClient
' client. On failure they return Nothing and put a message in sError.
Option Strict On

Imports OaApiClient.CalEdit
Imports DorvaZa
Imports DorvaZa.CalEdit

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditTaskNew

    ''' <summary>
    ''' The optional strings default to empty, so the request never carries Nothing for them. sError
    ''' is written only on failure, so a message left from an earlier call survives a successful
    ''' one.
    ''' </summary>
    Public Shared Function GetNewTask(ByVal dStartDate As Date,
                                      Optional ByVal sAssignedToUid As String = "",
                                      Optional ByVal sSubject As String = "",
                                      Optional ByVal sComment As String = "",
                                      Optional ByVal sContactID As String = "",
                                      Optional ByRef sError As String = Nothing) As FormModels.CalNewTask
        Try
            ' tzid carries the local machine's time zone id alongside StartDate, so the date goes
            ' out together with the zone it was taken in.
            Dim request As New NewTaskGetRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .StartDate = dStartDate,
                .AssignedToUid = sAssignedToUid,
                .Subject = sSubject,
                .Comment = sComment,
                .ContactID = sContactID
            }

            Dim apiAction As New NewTaskGet(ApiHttpClient.gApiHttpClient)
            ' Any result other than Success counts as failure. The HTTP error message is appended,
            ' after a blank line, to a fixed lead-in.
            If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
                sError = "Unable to get the new task." &
                          Environment.NewLine &
                          Environment.NewLine &
                          apiAction.HttpError.Message
                Return Nothing
            End If

            Dim resultObject As NewTaskGetResult = apiAction.ResultObject
            ' A call that succeeds at the HTTP level can still be refused. In that case the result
            ' is dropped and only the short fixed message is returned.
            If resultObject.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return ItemToFormModel(resultObject.Item)
        Catch ex As Exception
            sError = ex.ToString()
            Return Nothing
        End Try
    End Function

    Public Shared Function SaveNewTask(ByVal model As FormModels.CalNewTask,
                                       Optional ByRef sError As String = Nothing) As NewTaskSaveResult
        Try
            Dim item As CalNewTask = FormModelToItem(model)

            Dim request As New NewTaskSaveRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .Item = item
            }

            Dim apiAction As New NewTaskSave(ApiHttpClient.gApiHttpClient)
            If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
                sError = "Unable to save the task." &
                          Environment.NewLine &
                          Environment.NewLine &
                          apiAction.HttpError.Message
                Return Nothing
            End If

            Dim resultObject As NewTaskSaveResult = apiAction.ResultObject
            If resultObject.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            Return resultObject
        Catch ex As Exception
            sError = ex.ToString()
            Return Nothing
        End Try
    End Function

    Public Shared Function FormModelToItem(ByVal model As FormModels.CalNewTask) As CalNewTask
        ' IsContactLinked is sent as True only when the form also marks the contact valid: valid
        ' False with linked True gives False. ContactName, UserNames and IsContactValid are not
        ' copied back into the item.
        Return New CalNewTask With {
            .AssignedToUid = model.AssignedToUid,
            .Subject = model.Subject,
            .Comment = model.Comment,
            .StartDate = model.StartDate,
            .IsDueDateValid = model.IsDueDateValid,
            .DueDate = model.DueDate,
            .Priority = model.Priority,
            .SubPriority = model.SubPriority,
            .IsPrivate = model.IsPrivate,
            .IsContactLinked = model.IsContactValid AndAlso model.IsContactLinked,
            .ContactID = model.ContactID
        }
    End Function

    Public Shared Function ItemToFormModel(ByVal item As CalNewTask) As FormModels.CalNewTask
        ' Copies the item into the form model field for field, and adds the contact name and the
        ' assignee list converted to form entries.
        Return New FormModels.CalNewTask With {
            .AssignedToUid = item.AssignedToUid,
            .Subject = item.Subject,
            .Comment = item.Comment,
            .StartDate = item.StartDate,
            .IsDueDateValid = item.IsDueDateValid,
            .DueDate = item.DueDate,
            .Priority = item.Priority,
            .SubPriority = item.SubPriority,
            .IsPrivate = item.IsPrivate,
            .IsContactValid = item.IsContactValid,
            .IsContactLinked = item.IsContactLinked,
            .ContactID = item.ContactID,
            .ContactName = item.ContactName,
            .UserNames = ConvertUserNames(item.UserNames)
        }
    End Function

    Private Shared Function ConvertUserNames(ByVal names As List(Of DorvaZa.UserName.UserNameItem)) As List(Of FormModels.UserNameItem)
        Dim ret As New List(Of FormModels.UserNameItem)

        ' A Nothing or empty input skips the loop and yields an empty list, so UserNames on the
        ' form model is never Nothing.
        If names?.Count > 0 Then
            For Each item As DorvaZa.UserName.UserNameItem In names
                ' Each entry keeps its id and disabled flag. The display name comes from
                ' ApiUserNameItem.FirstAndLastName.
                ret.Add(New FormModels.UserNameItem With {
                    .UserID = item.UserID,
                    .UserName = ApiUserNameItem.FirstAndLastName(item),
                    .IsDisabled = item.IsDisabled
                })
            Next
        End If

        Return ret
    End Function

End Class
End Namespace
