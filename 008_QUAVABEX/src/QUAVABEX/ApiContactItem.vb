' Wraps the contact EditGet and SetOwner service calls as shared helpers. Each getter fills a
' request with the session ids from ApiCredentials, the local time zone id and the entry id, and
' turns on the sections it wants. It then sends the request through a new client built on the
' shared ApiHttpClient. When DoAction returns zero, the result object is returned, and unless it
' is Nothing or marked PermissionDenied, the sections that getter asked for go through the
' matching Api...Item Clean helpers. Any other return value gives Nothing and writes a message
' with the HTTP error text into the optional ByRef sError. ContactChanged separately reports
' whether an update request has any section flagged.
Imports OaApiClient
Imports DorvaZa
Imports DorvaZa.Contact

Namespace QUAVABEX
''' <summary>
''' Every member is Shared, so callers use the class name directly and never hold an instance.
''' </summary>
Public NotInheritable Class ApiContactItem
    Public Sub New()

    End Sub
    '*****************************************************
    Public Shared Sub CleanContact(ByVal obj As EditGetResult)

        ' The parameter is ByVal, so this empty substitute only keeps the Clean calls below from
        ' reading members of Nothing; the caller's own variable is not replaced.
        If obj Is Nothing Then obj = New EditGetResult
        ' The name is a single object and goes through CleanItem, while the six collections each
        ' go through their own CleanList.
        ApiContactNameItem.CleanItem(obj.Name)
        ApiContactAddressItem.CleanList(obj.Addresses)
        ApiContactPhoneItem.CleanList(obj.Phones)
        ApiContactEmailItem.CleanList(obj.Emails)
        ApiContactWebItem.CleanList(obj.Webs)
        ApiContactCustomItem.CleanList(obj.Customs)
        ApiContactCatLinkItem.CleanList(obj.CatLinks)
        ' Notes that are Nothing, empty or whitespace only become an empty string, for example "
        ' " becomes "", so later code can read Notes as a non-null string.
        If String.IsNullOrWhiteSpace(obj.Notes) Then obj.Notes = ""
        If String.IsNullOrWhiteSpace(obj.MyNotes) Then obj.MyNotes = ""

    End Sub

    '*****************************************************
    Public Shared Function GetContactAll(ByVal sEntryID As String,
                                         Optional ByRef sError As String = Nothing) As EditGetResult

        ' Asks for every section the request offers; GetSelect and GetContact2 build the same
        ' request when all of their flags are True.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        ' The local machine's time zone id is sent with every request built in this class.
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetAddress = True
        apiReq.GetPhone = True
        apiReq.GetEmail = True
        apiReq.GetWeb = True
        apiReq.GetNotes = True
        apiReq.GetMyNotes = True
        apiReq.GetCustoms = True
        apiReq.GetCatLinks = True
        apiReq.GetDetails = True

        Dim apiClient As OaApiClient.Contact.EditGet

        ' A new client is made for each call, and only the HTTP client object in
        ' ApiHttpClient.gApiHttpClient is shared between calls.
        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        ' Zero is the only return value treated as success; every other value goes to the Else
        ' branch.
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactAll = apiClient.ResultObject
            ' A result marked PermissionDenied is still returned, but without cleaning, so callers
            ' must check that flag before reading its sections; a Nothing result is passed back as
            ' is.
            If GetContactAll IsNot Nothing AndAlso Not GetContactAll.PermissionDenied Then
                CleanContact(GetContactAll)
            End If
        Else
            ' sError is written only on failure, so any value the caller passed in stays unchanged
            ' after a successful call. The text is the fixed sentence, two line breaks, then the
            ' HTTP error message.
            sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            ' Nothing here marks a failed call, which is different from a returned object that has
            ' PermissionDenied set.
            GetContactAll = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetSelect(ByVal sEntryID As String,
                                     ByVal sel As ApiContactItemSelect,
                                     Optional ByRef sError As String = Nothing) As EditGetResult

        ' With no selection given, a new ApiContactItemSelect supplies the flags, so the sections
        ' requested follow that class's own defaults.
        If sel Is Nothing Then sel = New ApiContactItemSelect
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetAddress = sel.GetAddress
        apiReq.GetPhone = sel.GetPhone
        apiReq.GetEmail = sel.GetEmail
        apiReq.GetWeb = sel.GetWeb
        apiReq.GetNotes = sel.GetNotes
        apiReq.GetMyNotes = sel.GetMyNotes
        ' The selection property is GetCustom (singular), and it feeds the request's GetCustoms.
        apiReq.GetCustoms = sel.GetCustom
        apiReq.GetCatLinks = sel.GetCatLinks
        apiReq.GetDetails = sel.GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetSelect = apiClient.ResultObject
            If GetSelect IsNot Nothing AndAlso Not GetSelect.PermissionDenied Then
                CleanContact(GetSelect)
            End If
        Else
            sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetSelect = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContact(ByVal sEntryID As String,
                                      ByVal GetAddress As Boolean,
                                      ByVal GetPhone As Boolean,
                                      ByVal GetEmail As Boolean,
                                      ByVal GetWeb As Boolean,
                                      ByVal GetDetails As Boolean,
                                      Optional ByRef sError As String = Nothing) As EditGetResult

        ' Only address, phone, email, web and details can be chosen here; the notes, my-notes,
        ' customs and cat-link flags keep whatever value a new request has. GetContact2 exposes
        ' all nine flags.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetAddress = GetAddress
        apiReq.GetPhone = GetPhone
        apiReq.GetEmail = GetEmail
        apiReq.GetWeb = GetWeb
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContact = apiClient.ResultObject
            If GetContact IsNot Nothing AndAlso Not GetContact.PermissionDenied Then
                ' CleanContact still walks every section, including the ones this request did not
                ' ask for, so those sections reach the Clean helpers in whatever state the service
                ' returned.
                CleanContact(GetContact)
            End If
        Else
            sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContact = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContact2(ByVal sEntryID As String,
                                      ByVal GetAddress As Boolean,
                                      ByVal GetPhone As Boolean,
                                      ByVal GetEmail As Boolean,
                                      ByVal GetWeb As Boolean,
                                      ByVal GetNotes As Boolean,
                                      ByVal GetMyNotes As Boolean,
                                      ByVal GetCustom As Boolean,
                                      ByVal GetCatLinks As Boolean,
                                      ByVal GetDetails As Boolean,
                                      Optional ByRef sError As String = Nothing) As EditGetResult

        ' Works the same as GetSelect, but the nine flags arrive as separate parameters instead of
        ' in a selection object.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetAddress = GetAddress
        apiReq.GetPhone = GetPhone
        apiReq.GetEmail = GetEmail
        apiReq.GetWeb = GetWeb
        apiReq.GetNotes = GetNotes
        apiReq.GetMyNotes = GetMyNotes
        apiReq.GetCustoms = GetCustom
        apiReq.GetCatLinks = GetCatLinks
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContact2 = apiClient.ResultObject
            If GetContact2 IsNot Nothing AndAlso Not GetContact2.PermissionDenied Then
                CleanContact(GetContact2)
            End If
        Else
            sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContact2 = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactNameOnly(ByVal sEntryID As String,
                                              Optional ByRef sError As String = Nothing,
                                              Optional ByVal GetDetails As Boolean = False) As EditGetResult

        ' No section flag is set, so the request carries only the entry id and the optional
        ' details flag.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactNameOnly = apiClient.ResultObject
            If GetContactNameOnly IsNot Nothing AndAlso Not GetContactNameOnly.PermissionDenied Then
                ' Only the name is cleaned; the other sections were not requested, so they are
                ' left alone.
                ApiContactNameItem.CleanItem(GetContactNameOnly.Name)
            End If
        Else
            sError = "Unable to Load the Contact Name." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactNameOnly = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactAddresses(ByVal sEntryID As String,
                                               Optional ByRef sError As String = Nothing,
                                               Optional ByVal GetDetails As Boolean = False) As EditGetResult

        ' The single-section getters below share one pattern: one section flag is forced True,
        ' details are optional, and only the name plus that section are cleaned afterwards.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetAddress = True
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactAddresses = apiClient.ResultObject
            If GetContactAddresses IsNot Nothing AndAlso Not GetContactAddresses.PermissionDenied Then
                ' The name is cleaned even though no flag asks for it, the same as in
                ' GetContactNameOnly.
                ApiContactNameItem.CleanItem(GetContactAddresses.Name)
                ApiContactAddressItem.CleanList(GetContactAddresses.Addresses)
            End If
        Else
            sError = "Unable to Load the Contact Addresses." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactAddresses = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactPhones(ByVal sEntryID As String,
                                            Optional ByRef sError As String = Nothing,
                                            Optional ByVal GetDetails As Boolean = False) As EditGetResult

        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        ' Same pattern as GetContactAddresses, applied to phones.
        apiReq.GetPhone = True
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactPhones = apiClient.ResultObject
            If GetContactPhones IsNot Nothing AndAlso Not GetContactPhones.PermissionDenied Then
                ApiContactNameItem.CleanItem(GetContactPhones.Name)
                ApiContactPhoneItem.CleanList(GetContactPhones.Phones)
            End If
        Else
            sError = "Unable to Load the Contact Phones." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactPhones = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactEmails(ByVal sEntryID As String,
                                            Optional ByRef sError As String = Nothing,
                                            Optional ByVal GetDetails As Boolean = False) As EditGetResult

        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        ' Same pattern as GetContactAddresses, applied to emails.
        apiReq.GetEmail = True
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactEmails = apiClient.ResultObject
            If GetContactEmails IsNot Nothing AndAlso Not GetContactEmails.PermissionDenied Then
                ApiContactNameItem.CleanItem(GetContactEmails.Name)
                ApiContactEmailItem.CleanList(GetContactEmails.Emails)
            End If
        Else
            sError = "Unable to Load the Contact Emails." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactEmails = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactWebs(ByVal sEntryID As String,
                                          Optional ByRef sError As String = Nothing,
                                          Optional ByVal GetDetails As Boolean = False) As EditGetResult

        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        ' Same pattern as GetContactAddresses, applied to web entries.
        apiReq.GetWeb = True
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactWebs = apiClient.ResultObject
            If GetContactWebs IsNot Nothing AndAlso Not GetContactWebs.PermissionDenied Then
                ApiContactNameItem.CleanItem(GetContactWebs.Name)
                ApiContactWebItem.CleanList(GetContactWebs.Webs)
            End If
        Else
            sError = "Unable to Load the Contact Webs." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactWebs = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactCatLinks(ByVal sEntryID As String,
                                              Optional ByRef sError As String = Nothing,
                                              Optional ByVal GetDetails As Boolean = False) As EditGetResult

        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        ' Same pattern as GetContactAddresses, applied to category links.
        apiReq.GetCatLinks = True
        apiReq.GetDetails = GetDetails

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactCatLinks = apiClient.ResultObject
            If GetContactCatLinks IsNot Nothing AndAlso Not GetContactCatLinks.PermissionDenied Then
                ApiContactNameItem.CleanItem(GetContactCatLinks.Name)
                ApiContactCatLinkItem.CleanList(GetContactCatLinks.CatLinks)
            End If
        Else
            sError = "Unable to Load the Contact CatLinks." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactCatLinks = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactCustoms(ByVal sEntryID As String,
                                             Optional ByRef sError As String = Nothing) As EditGetResult

        ' Unlike the other single-section getters, this one has no GetDetails parameter and never
        ' sets the request's details flag.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetCustoms = True

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactCustoms = apiClient.ResultObject
            If GetContactCustoms IsNot Nothing AndAlso Not GetContactCustoms.PermissionDenied Then
                ApiContactNameItem.CleanItem(GetContactCustoms.Name)
                ApiContactCustomItem.CleanList(GetContactCustoms.Customs)
            End If
        Else
            sError = "Unable to Load the Contact Customs." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactCustoms = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function GetContactDashboard(ByVal sEntryID As String,
                                               Optional ByRef sError As String = Nothing) As EditGetResult

        ' Requests details plus the four contact-point sections, but not notes, my notes, customs
        ' or category links; the cleaning below covers exactly the name and those four sections.
        Dim apiReq As New EditGetRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.GetDetails = True
        apiReq.GetAddress = True
        apiReq.GetEmail = True
        apiReq.GetPhone = True
        apiReq.GetWeb = True

        Dim apiClient As OaApiClient.Contact.EditGet

        apiClient = New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            GetContactDashboard = apiClient.ResultObject
            If GetContactDashboard IsNot Nothing AndAlso Not GetContactDashboard.PermissionDenied Then
                ApiContactNameItem.CleanItem(GetContactDashboard.Name)
                ApiContactAddressItem.CleanList(GetContactDashboard.Addresses)
                ApiContactPhoneItem.CleanList(GetContactDashboard.Phones)
                ApiContactEmailItem.CleanList(GetContactDashboard.Emails)
                ApiContactWebItem.CleanList(GetContactDashboard.Webs)
            End If
        Else
            sError = "Unable to Load the Contact Dashboard data." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            GetContactDashboard = Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function SetContactOwner(ByVal sEntryID As String, ByVal sNewOwnerUid As String,
                                           Optional ByRef sError As String = Nothing) As SetOwnerResult

        ' Uses its own request and client types but the same session fields and the same rule that
        ' zero means success.
        Dim apiReq As New SetOwnerRequest
        apiReq.aid = ApiCredentials.gApiAid
        apiReq.sid = ApiCredentials.gApiSid
        apiReq.tzid = TimeZoneInfo.Local.Id
        apiReq.EntryID = sEntryID
        apiReq.NewOwnerUid = sNewOwnerUid

        Dim apiClient As OaApiClient.Contact.SetOwner

        apiClient = New OaApiClient.Contact.SetOwner(ApiHttpClient.gApiHttpClient)
        If apiClient.DoAction(apiReq) = 0 Then
            ' The owner-change result is returned as received, with no cleaning step.
            Return apiClient.ResultObject
        Else
            sError = "Unable to Load the Contact Name." & Environment.NewLine & Environment.NewLine &
                         apiClient.HttpError.Message
            Return Nothing
        End If

    End Function

    '*****************************************************
    Public Shared Function ContactChanged(req As EditUpdateRequest) As Boolean
        ' Returns True when at least one of the twelve Update flags is set. OrElse stops at the
        ' first True, so with only UpdatePhone set, UpdateReferBy and UpdateWeb are never read.
        ' req must not be Nothing, because reading its first property would throw.
        Return req.UpdateAccess OrElse req.UpdateAddress OrElse req.UpdateCustom OrElse req.UpdateEditDate OrElse req.UpdateEmail OrElse req.UpdateMyNotes OrElse req.UpdateName OrElse req.UpdateCatLink OrElse req.UpdateNotes OrElse req.UpdatePhone OrElse req.UpdateReferBy OrElse req.UpdateWeb
    End Function

End Class

End Namespace
