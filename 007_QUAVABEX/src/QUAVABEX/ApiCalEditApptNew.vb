' Gets a prefilled new appointment from the server and saves it once the user has edited it.
' GetNewAppt sends the caller's starting values, such as the start date, the default duration, and
' the assignee, subject, comment or contact. It turns the returned item into a form model that
' includes a list of user names for assignment. SaveNewAppt converts the form model back with
' FormModelToItem and returns the server's save result. Both calls share credentials and the HTTP
' client, fill sError on failure, and return Nothing after an HTTP failure, a denied permission or
' an exception.
#Region " Imports "

Imports System.Net.Http
Imports System.Net.Http.Headers
Imports OaApiClient.CalEdit
Imports DorvaZa
Imports DorvaZa.CalEdit
Imports DorvaZa.UserName
Imports QUAVABEX.FormModels

#End Region

Namespace QUAVABEX
Public NotInheritable Class ApiCalEditApptNew

#Region " GetNewAppt Api Calls "

    Public Shared Function GetNewAppt(bIsAllDay As Boolean,
                                      dStartDate As DateTime,
                                      iDefaultDuration As Integer,
                                      Optional sAssignedToUid As String = "",
                                      Optional sSubject As String = "",
                                      Optional sComment As String = "",
                                      Optional sContactID As String = "",
                                      Optional ByRef sError As String = Nothing
                                      ) As FormModels.CalNewAppt
        Try
            Dim request As New NewApptGetRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id
            }

            'Optional inputs
            request.IsAllDay = bIsAllDay
            ' The optional string arguments are passed to the request unchanged, so the server
            ' decides how it treats their defaults.
            request.StartDate = dStartDate

            request.AssignedToUid = sAssignedToUid
            request.Subject = sSubject
            request.Comment = sComment
            request.ContactID = sContactID
            request.DefaultDuration = iDefaultDuration

            'Send Api Request to Server

            Dim apiaction As New NewApptGet(ApiHttpClient.gApiHttpClient)

            If apiaction.DoAction(request) <> 0 Then
                'There was a problem with the Api call
                sError = "Unable to get the new Appt." & Environment.NewLine & Environment.NewLine & apiaction.HttpError.Message
                Return Nothing
            End If

            'No error, so get the result from the action object
            Dim result = apiaction.ResultObject

            ' Permission is checked before conversion, so a denied request never reaches
            ' ItemToFormModel.
            If result.PermissionDenied Then
                sError = "Permission denied"
                Return Nothing
            End If

            ' The returned item goes straight to ItemToFormModel, which, unlike the edit version,
            ' has no guard for Nothing.
            Return ItemToFormModel(result.Item)

        Catch ex As Exception
            sError = ex.ToString()
        End Try

        Return Nothing
    End Function

#End Region

#Region "SaveNewAppt Api Call "

    Public Shared Function SaveNewAppt(model As FormModels.CalNewAppt,
                                       Optional ByRef sError As String = Nothing
                                       ) As NewApptSaveResult
        Try
            Dim Item = FormModelToItem(model)

            Dim request As New NewApptSaveRequest With {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = System.TimeZoneInfo.Local.Id
            }

            ' Unlike the edit save, the request has no change flags: the whole item is always
            ' sent.
            request.Item = Item

            'Send Api Request to Server

            Dim apiaction As New NewApptSave(ApiHttpClient.gApiHttpClient)

            If apiaction.DoAction(request) <> 0 Then
                'There was a problem with the Api call
                sError = "Unable to save the Appt." & Environment.NewLine & Environment.NewLine & apiaction.HttpError.Message
                Return Nothing
            End If

            'No error, so get the result from the action object
            Dim result = apiaction.ResultObject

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
    ''' Sends back only the fields the user fills in. ContactName, IsContactValid and UserNames come
    ''' from the server and are dropped here.
    ''' </summary>
    Public Shared Function FormModelToItem(model As FormModels.CalNewAppt) As DorvaZa.CalEdit.CalNewAppt

        ' IsContactLinked is sent as True only when the contact is also valid. For example, valid
        ' False and linked True sends False, while ContactID is still copied as it is.
        Dim item As New DorvaZa.CalEdit.CalNewAppt With {
            .AssignedToUid = model.AssignedToUid,
            .Subject = model.Subject,
            .Location = model.Location,
            .Comment = model.Comment,
            .IsAllDay = model.IsAllDay,
            .StartDate = model.StartDate,
            .EndDate = model.EndDate,
            .IsPrivate = model.IsPrivate,
            .IsContactLinked = model.IsContactValid AndAlso model.IsContactLinked,
            .ContactID = model.ContactID
        }

        Return item
    End Function

    Public Shared Function ItemToFormModel(item As DorvaZa.CalEdit.CalNewAppt) As FormModels.CalNewAppt

        ' UserNames is converted into a form list so the screen can offer assignees, including
        ' disabled users marked by IsDisabled.
        Dim model As New FormModels.CalNewAppt With {
            .AssignedToUid = item.AssignedToUid,
            .Subject = item.Subject,
            .Location = item.Location,
            .Comment = item.Comment,
            .IsAllDay = item.IsAllDay,
            .StartDate = item.StartDate,
            .EndDate = item.EndDate,
            .IsPrivate = item.IsPrivate,
            .IsContactValid = item.IsContactValid,
            .IsContactLinked = item.IsContactLinked,
            .ContactID = item.ContactID,
            .ContactName = item.ContactName,
            .UserNames = ConvertUserNames(item.UserNames)
        }

        Return model
    End Function

    ''' <summary>
    ''' Returns an empty list, never Nothing, when the source is null or empty, because the
    ''' null-conditional count compares as False.
    ''' </summary>
    Private Shared Function ConvertUserNames(names As List(Of DorvaZa.UserName.UserNameItem)) As List(Of FormModels.UserNameItem)

        Dim list As New List(Of FormModels.UserNameItem)

        If names?.Count > 0 Then
            For Each name In names
                ' The display name is built by ApiUserNameItem.FirstAndLastName rather than copied
                ' from a single field.
                Dim item As New FormModels.UserNameItem With {.UserID = name.UserID, .UserName = ApiUserNameItem.FirstAndLastName(name), .IsDisabled = name.IsDisabled}
                list.Add(item)
            Next name
        End If

        Return list
    End Function

#End Region

End Class
End Namespace
