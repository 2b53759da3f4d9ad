' Loads a contact from the service and normalizes it. Each of the three loaders fills an
' EditGetRequest with the shared aid and sid credentials, the local time zone id, the entry id and
' the section flags. It then sends the request through the shared HTTP client and, when the action
' succeeds, passes a non-null, non-denied result to CleanContact before returning it. The loaders
' differ only in how the section flags are chosen: all on, taken from an ApiContactItemSelect, or
' given as arguments.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiContactItem

	Public Shared Sub CleanContact(ByVal obj As Contact.EditGetResult)
		If obj Is Nothing Then
			obj = New Contact.EditGetResult
		End If

		' Trims every string and turns blank ones into "", and CleanList replaces a Nothing list
		' with an empty one.
		ApiContactNameItem.CleanItem(obj.Name)
		ApiContactAddressItem.CleanList(obj.Addresses)
		ApiContactPhoneItem.CleanList(obj.Phones)
		ApiContactEmailItem.CleanList(obj.Emails)
		ApiContactWebItem.CleanList(obj.Webs)

		If String.IsNullOrWhiteSpace(obj.Notes) Then obj.Notes = ""
		If String.IsNullOrWhiteSpace(obj.MyNotes) Then obj.MyNotes = ""
	End Sub

	Public Shared Function GetContactAll(ByVal sEntryID As String, Optional ByRef sError As String = Nothing) As Contact.EditGetResult
		Dim req As New Contact.EditGetRequest
		req.aid = ApiCredentials.gApiAid
		req.sid = ApiCredentials.gApiSid
		req.tzid = TimeZoneInfo.Local.Id

		req.EntryID = sEntryID

		'Get everything all at once
		req.GetAddress = True
		req.GetPhone = True
		req.GetEmail = True
		req.GetWeb = True
		req.GetNotes = True
		req.GetMyNotes = True
		req.GetCustoms = True
		req.GetCatLinks = True
		req.GetDetails = True

		Dim api As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
		' Any non-zero DoAction result counts as failure: sError gets a message ending with the
		' HTTP error text, and Nothing is returned.
		If Not api.DoAction(req) = 0 Then
			sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine & api.HttpError.Message
			Return Nothing
		End If

		' A permission-denied result is returned uncleaned, so its strings and lists may still be
		' Nothing or untrimmed.
		If (api.ResultObject IsNot Nothing) AndAlso (Not api.ResultObject.PermissionDenied) Then CleanContact(api.ResultObject)
		Return api.ResultObject
	End Function

	Public Shared Function GetSelect(ByVal sEntryID As String, ByVal sel As ApiContactItemSelect, Optional ByRef sError As String = Nothing) As Contact.EditGetResult
		' A Nothing selection becomes a new ApiContactItemSelect whose flags all default to False,
		' so the request asks for no optional sections.
		If sel Is Nothing Then sel = New ApiContactItemSelect
		Dim req As New Contact.EditGetRequest
		req.aid = ApiCredentials.gApiAid
		req.sid = ApiCredentials.gApiSid
		req.tzid = TimeZoneInfo.Local.Id

		req.EntryID = sEntryID

		req.GetAddress = sel.GetAddress
		req.GetPhone = sel.GetPhone
		req.GetEmail = sel.GetEmail
		req.GetWeb = sel.GetWeb
		req.GetNotes = sel.GetNotes
		req.GetMyNotes = sel.GetMyNotes
		req.GetCustoms = sel.GetCustom
		req.GetCatLinks = sel.GetCatLinks
		req.GetDetails = sel.GetDetails

		Dim api As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
		If Not api.DoAction(req) = 0 Then
			sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine & api.HttpError.Message
			Return Nothing
		End If

		If (api.ResultObject IsNot Nothing) AndAlso (Not api.ResultObject.PermissionDenied) Then CleanContact(api.ResultObject)
		Return api.ResultObject
	End Function

	Public Shared Function GetContact(ByVal sEntryID As String, ByVal GetAddress As Boolean, ByVal GetPhone As Boolean, ByVal GetEmail As Boolean, ByVal GetWeb As Boolean, ByVal GetDetails As Boolean, Optional ByRef sError As String = Nothing) As Contact.EditGetResult
		Dim req As New Contact.EditGetRequest
		req.aid = ApiCredentials.gApiAid
		req.sid = ApiCredentials.gApiSid
		req.tzid = TimeZoneInfo.Local.Id

		req.EntryID = sEntryID

		req.GetAddress = GetAddress
		req.GetPhone = GetPhone
		req.GetEmail = GetEmail
		req.GetWeb = GetWeb
		' The Notes, MyNotes, Customs and CatLinks flags are not set here and keep whatever value
		' a new request starts with.
		req.GetDetails = GetDetails

		Dim api As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
		If Not api.DoAction(req) = 0 Then
			sError = "Unable to get the Contact." & Environment.NewLine & Environment.NewLine & api.HttpError.Message
			Return Nothing
		End If

		If (api.ResultObject IsNot Nothing) AndAlso (Not api.ResultObject.PermissionDenied) Then CleanContact(api.ResultObject)
		Return api.ResultObject
	End Function
End Class

''' <summary>
''' Section choice passed to GetSelect; every flag starts False, and SelectAll turns on all nine.
''' </summary>
Public Class ApiContactItemSelect
	Public Property GetAddress As Boolean
	Public Property GetPhone As Boolean
	Public Property GetEmail As Boolean
	Public Property GetWeb As Boolean
	Public Property GetNotes As Boolean
	Public Property GetMyNotes As Boolean
	Public Property GetCustom As Boolean
	Public Property GetCatLinks As Boolean
	Public Property GetDetails As Boolean

	Public Sub SelectAll()
		GetAddress = True
		GetPhone = True
		GetEmail = True
		GetWeb = True
		GetNotes = True
		GetMyNotes = True
		GetCustom = True
		GetCatLinks = True
		GetDetails = True
	End Sub
End Class
End Namespace
