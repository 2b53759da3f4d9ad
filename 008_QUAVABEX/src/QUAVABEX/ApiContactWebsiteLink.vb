' Manages the links between contact entries and website folders. GetContactWebsiteLinks reads an
' entry's existing links. AddLinks and DeleteLinks change one website folder for many entries,
' while ContactAddLinks and ContactDeleteLinks change many folders for a single entry. No method
' here catches exceptions, and none checks permission on the result, so sError reports only
' non-Success HTTP outcomes.
Option Strict On

Imports OaApiClient.ContactWebsiteLink
Imports DorvaZa
Imports DorvaZa.Constants
Imports DorvaZa.ContactWebsiteLink

Namespace QUAVABEX
Public NotInheritable Class ApiContactWebsiteLink

    Public Shared Function GetContactWebsiteLinks(ByVal sEntryID As String,
                                                  Optional ByRef sError As String = Nothing) As GetListResult


        ' Exceptions raised while sending propagate to the caller; only the action result is
        ' turned into sError.
        Dim request As New GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID
        }

        Dim apiAction As New GetList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to Load the Contact ContactWebsiteLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Dim resultObject As GetListResult = apiAction.ResultObject
        ' An absent list is replaced with an empty one, so the caller can iterate
        ' ContactWebsiteLinks at once. A Nothing result is returned unchanged.
        If resultObject IsNot Nothing AndAlso resultObject.ContactWebsiteLinks Is Nothing Then
            resultObject.ContactWebsiteLinks = New List(Of ContactWebsiteLinkItem)
        End If
        Return resultObject
    End Function

    ''' <summary>
    ''' Sends one request that applies a single website and folder type to every entry id in
    ''' sEntryIDs. The server result is returned as is.
    ''' </summary>
    Public Shared Function AddLinks(ByVal sWebsiteID As String,
                                    ByVal iFolderType As EmWebsiteContactLink.FolderType_Enum,
                                    ByVal sEntryIDs As List(Of String),
                                    Optional ByRef sError As String = Nothing) As AddListResult


        Dim request As New AddListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .WebsiteID = sWebsiteID,
            .FolderType = CInt(iFolderType),
            .EntryIDs = sEntryIDs
        }

        Dim apiAction As New AddList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to create the ContactWebsiteLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Return apiAction.ResultObject
    End Function

    ''' <summary>
    ''' Takes the same inputs as AddLinks and removes links instead; only the request type, action
    ''' and error text differ.
    ''' </summary>
    Public Shared Function DeleteLinks(ByVal sWebsiteID As String,
                                       ByVal iFolderType As EmWebsiteContactLink.FolderType_Enum,
                                       ByVal sEntryIDs As List(Of String),
                                       Optional ByRef sError As String = Nothing) As DeleteListResult

        Dim request As New DeleteListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .WebsiteID = sWebsiteID,
            .FolderType = CInt(iFolderType),
            .EntryIDs = sEntryIDs
        }

        Dim apiAction As New DeleteList(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to delete the ContactWebsiteLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Return apiAction.ResultObject
    End Function

    ''' <summary>
    ''' Works in the other direction: one contact entry is linked to each website folder described
    ''' in Folders, all in one request.
    ''' </summary>
    Public Shared Function ContactAddLinks(ByVal sEntryID As String,
                                           ByVal Folders As List(Of FolderItem),
                                           Optional ByRef sError As String = Nothing) As ContactAddResult

        Dim request As New ContactAddRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID,
            .Folders = Folders
        }

        Dim apiAction As New ContactAdd(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to add the ContactWebsiteLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Return apiAction.ResultObject
    End Function

    ''' <summary>
    ''' Removes the given folders from one entry. Its error text is the same as DeleteLinks, so the
    ''' message alone does not show which call failed.
    ''' </summary>
    Public Shared Function ContactDeleteLinks(ByVal sEntryID As String,
                                           ByVal Folders As List(Of FolderItem),
                                           Optional ByRef sError As String = Nothing) As ContactDeleteResult

        Dim request As New ContactDeleteRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .EntryID = sEntryID,
            .Folders = Folders
        }

        Dim apiAction As New ContactDelete(ApiHttpClient.gApiHttpClient)
        If apiAction.DoAction(request) <> OaApiClientActionResult.Success Then
            sError = "Unable to delete the ContactWebsiteLinks." &
                      Environment.NewLine &
                      Environment.NewLine &
                      apiAction.HttpError.Message
            Return Nothing
        End If

        Return apiAction.ResultObject
    End Function

End Class
End Namespace
