' Fetches server-rendered dashboard panels for one contact entry through the web API client, with
' one shared method per panel. Each method builds a request stamped with the session aid and sid
' from ApiCredentials, the local time zone id and the MAIN1.gBootstrap4 flag. It adds the entry ID
' and any panel-specific options, runs the matching OaApiClient command over the shared
' ApiHttpClient.gApiHttpClient, and hands back its ResultObject. On a non-SUCCESS return code each
' method writes a panel-specific message into sError and returns Nothing. The methods hold no
' state of their own and read the shared credentials and client on every call, so they can be
' called in any order.
Namespace QUAVABEX
''' <summary>
''' Provides genrated page details for Dashboard displays
''' </summary>
Public NotInheritable Class ApiDashboardHtml

    ''' <summary>
    ''' Returns the contact-info panel. ShowLinks, ShowDetails, CSZFormat and ShowKeyFolders are
    ''' copied to the request unchanged, so their meaning and accepted values are settled by the
    ''' server. sError is Optional ByRef: if the caller omits it, VB passes a temporary and the
    ''' failure text is lost, leaving the Nothing return as the only signal. On success sError is
    ''' not touched, so a caller reusing a variable should test the return value rather than sError.
    ''' </summary>
    Public Shared Function GetContactInfo(sEntryID As String, ShowLinks As Boolean, ShowDetails As Boolean, CSZFormat As String, ShowKeyFolders As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetContactInfoResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetContactInfoRequest
        ' aid and sid are read from the shared ApiCredentials fields at call time, so changing the
        ' session there affects the next request from any method in this class.
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        ' The local time zone id goes with every request; it is whatever TimeZoneInfo.Local.Id
        ' reports on this platform, a Windows zone name or an IANA id.
        oRequest.tzid = TimeZoneInfo.Local.Id
        ' The flag is read from the global MAIN1.gBootstrap4 at call time, so toggling it changes
        ' every later request from this class.
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.ShowLinks = ShowLinks
        oRequest.ShowDetails = ShowDetails
        oRequest.CSZFormat = CSZFormat
        oRequest.ShowKeyFolders = ShowKeyFolders
        ' A new command object is created per call and bound to the shared HTTP client; its
        ' HttpError and ResultObject describe only this one DoAction call.
        Dim CommandObj As New OaApiClient.DashboardHtml.GetContactInfo(ApiHttpClient.gApiHttpClient)
        ' DoAction sends the request and returns an InterfaceModels.eReturnCode; only SUCCESS
        ' counts as usable, and every other code takes the error branch.
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            ' The message is the panel name, a blank line, then the HTTP error text; for example,
            ' an HttpError message of "Timeout" gives "Unable to Load the Contact Info.", an empty
            ' line, and "Timeout".
            sError = "Unable to Load the Contact Info." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        ' The result object is returned as is, with no null or permission-denied check like those
        ' in ApiEBounce and ApiECampaignGroupConsole, so any such checks fall to the caller.
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Calendar panel for the entry, scoped to sUserID; Show24HourClock is forwarded unchanged.
    ''' </summary>
    Public Shared Function GetCalendar(sEntryID As String, sUserID As String, Show24HourClock As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetCalendarResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetCalendarRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.UserID = sUserID
        oRequest.Show24HourClock = Show24HourClock
        ' Today's date comes from this machine's clock and goes through
        ' ApiDateHelper.NoTimezoneDateOnly before sending. Shortly after local midnight, the new
        ' local day is the one sent.
        oRequest.TodayDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(Date.Now)
        Dim CommandObj As New OaApiClient.DashboardHtml.GetCalendar(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Calendar." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Category links panel; beyond the common fields it sends only the entry ID.
    ''' </summary>
    Public Shared Function GetCatLinks(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetCatLinksResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetCatLinksRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetCatLinks(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Category Links." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Custom-fields panel; sPanelID is forwarded unchanged with the entry ID, so each distinct
    ''' panel ID costs a separate round trip.
    ''' </summary>
    Public Shared Function GetCustoms(sEntryID As String, sPanelID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetCustomsResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetCustomsRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.PanelID = sPanelID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetCustoms(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Custom Fields." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    Public Shared Function GetContactLinks(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetContactLinksResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetContactLinksRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetContactLinks(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact ContactLinks." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Data sheet panel for the entry and user; ApiDataSheet.GetContactDataSheets uses a different
    ''' request type and returns structured data-sheet items instead of this panel result.
    ''' </summary>
    Public Shared Function GetDataSheet(sEntryID As String, sUserID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetDataSheetResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetDataSheetRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.UserID = sUserID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetDataSheet(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact DataSheet." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' SortNewestFirst is only forwarded and the ordering is applied by the server; GetLogs and
    ''' GetNotations send the same flag.
    ''' </summary>
    Public Shared Function GetDocLinks(sEntryID As String, SortNewestFirst As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetDocLinksResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetDocLinksRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.SortNewestFirst = SortNewestFirst
        Dim CommandObj As New OaApiClient.DashboardHtml.GetDocLinks(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact DocLinks." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    Public Shared Function GetFolders(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetFoldersResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetFoldersRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetFolders(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Folders." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    Public Shared Function GetMailingLists(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetMailingListsResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetMailingListsRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetMailingLists(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Mailing Lists." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Logs panel, built the same way as GetDocLinks, with SortNewestFirst deciding the server-side
    ''' order.
    ''' </summary>
    Public Shared Function GetLogs(sEntryID As String, SortNewestFirst As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetLogsResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetLogsRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.SortNewestFirst = SortNewestFirst

        Dim CommandObj As New OaApiClient.DashboardHtml.GetLogs(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Logs." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Private notes panel; the request carries no user ID, so the only identity sent is the
    ''' session aid and sid.
    ''' </summary>
    Public Shared Function GetMyNotes(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetMyNotesResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetMyNotesRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetMyNotes(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Private Notes." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Notations panel; SortNewestFirst is forwarded as in GetDocLinks and GetLogs.
    ''' </summary>
    Public Shared Function GetNotations(sEntryID As String, SortNewestFirst As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetNotationsResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetNotationsRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.SortNewestFirst = SortNewestFirst
        Dim CommandObj As New OaApiClient.DashboardHtml.GetNotations(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Notations." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    Public Shared Function GetNotes(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetNotesResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetNotesRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetNotes(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact Notes." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    Public Shared Function GetReferralLinks(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetReferralLinksResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetReferralLinksRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetReferralLinks(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact ReferralLinks." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' IncludeDeleted is forwarded unchanged and the filtering happens on the server. The bounce
    ''' records for one sent email are loaded separately through ApiEBounce.GetBounceList.
    ''' </summary>
    Public Shared Function GetSentEmails(sEntryID As String, IncludeDeleted As Boolean, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetSentEmailsResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetSentEmailsRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        oRequest.IncludeDeleted = IncludeDeleted
        Dim CommandObj As New OaApiClient.DashboardHtml.GetSentEmails(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact SentEmails." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
    ''' <summary>
    ''' Website links panel; like the others, it returns Nothing on failure and the raw result on
    ''' success.
    ''' </summary>
    Public Shared Function GetWebsiteLinks(sEntryID As String, Optional ByRef sError As String = Nothing) As DorvaZa.DashboardHtml.GetWebsiteLinksResult
        Dim oRequest As New DorvaZa.DashboardHtml.GetWebsiteLinksRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Bootstrap4 = MAIN1.gBootstrap4
        oRequest.EntryID = sEntryID
        Dim CommandObj As New OaApiClient.DashboardHtml.GetWebsiteLinks(ApiHttpClient.gApiHttpClient)
        Dim iReturn = CommandObj.DoAction(oRequest)
        If iReturn <> InterfaceModels.eReturnCode.SUCCESS Then
            sError = "Unable to Load the Contact WebsiteLinks." & Environment.NewLine & Environment.NewLine & CommandObj.HttpError.Message
            Return Nothing
        End If
        Return CommandObj.ResultObject
    End Function
End Class
End Namespace
