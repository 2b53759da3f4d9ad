' Lets the user map one address of a contact, or a typed one, as a street, city/state or zip pin.
' The caller runs SetupForm before showing the form; it resets the result, titles the frame from
' the contact's name, loads the address whose RecordID matches the given ID and checks the map
' option. The OK handler checks the fields that option needs, calls ApiMap.Pin and keeps the URL
' that matches the option. Then it hides the form, so the caller can read IsOK, Url and
' ErrorDescription.
#Region "OPTIONS"

Option Strict On
Option Explicit On

#End Region

Imports DorvaZa

Namespace QUAVABEX
Public Class frmMapAddressPin


#Region "CONSTRUCTOR"

	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		'Add any initialization after the InitializeComponent() call.
	End Sub


#End Region


#Region "VARIABLES"

	Private miAddress As Integer
	Private mContact As DorvaZa.Contact.EditGetResult


#End Region


#Region "FORM EVENTS"

	''' <summary>
	''' Returns 0 on success, or -2115 with ErrorDescription filled when an error is raised. The
	''' three result fields are reset first so a reused form does not keep the previous outcome.
	''' </summary>
	Function SetupForm(uContact As DorvaZa.Contact.EditGetResult, Optional sDefaultAddressID As String = "", Optional iMapType As Integer = 0) As Integer


		On Error GoTo PROC_ERR

		_ErrorDescription = ""
		_IsOK = False
		_Url = ""

		SetupForm = 0

		' form icon
		Me.Icon = My.Resources.ico101

		mContact = uContact


		' form title
		Dim sCaption As String = ""
		If Not uContact Is Nothing Then
			sCaption = ApiContactNameItem.FormatFirstLastOrCompany(uContact.Name)
		End If
		If String.IsNullOrWhiteSpace(sCaption) Then
			sCaption = "Address to Map"
		End If
		fraContact.Text = sCaption


		' figure out address index
		miAddress = 0
		' With no matching RecordID the index stays 0, the first address. For example, IDs A, B, C
		' and a default of C give index 2.
		If Not uContact Is Nothing AndAlso Not String.IsNullOrWhiteSpace(sDefaultAddressID) Then

			Dim iIndex As Integer = 0
			For Each uRecord As Contact.AddressItem In uContact.Addresses
				If uRecord.RecordID = sDefaultAddressID Then
					miAddress = iIndex
					Exit For
				End If
				iIndex += 1
			Next

		End If


		' show selected address
		myShowAddress()


		' check the map choice
		If iMapType = 1 Then
			optMap1.Checked = True
		ElseIf iMapType = 2 Then
			optMap2.Checked = True
		Else
			' Any map type other than 1 or 2, including the default 0, selects the street option.
			optMap0.Checked = True
		End If

PROC_EXIT:
		On Error Resume Next
		Return SetupForm

PROC_ERR:
		_ErrorDescription = "Unable to setup the driving directions form: " & Err.Description
		SetupForm = -2115
		Resume PROC_EXIT

	End Function


	''' <summary>
	''' Hiding with IsOK False leaves Url as it was set by SetupForm or the last OK attempt.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		On Error Resume Next

		_IsOK = False

		Me.Hide()

	End Sub


	Private Sub cmdClearContact_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearContact.Click

		On Error Resume Next

		txtContactStreet.Text = ""
		txtContactCity.Text = ""
		txtContactState.Text = ""
		txtContactZip.Text = ""
		txtContactCountry.Text = ""

		txtContactStreet.Focus()

	End Sub


	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		On Error Resume Next

		_IsOK = False
		_Url = ""

		Dim bAddressGood As Boolean
		Dim sMsg As String = ""
		Dim uReq As New Map.MapAddress
		With uReq

			.Street = txtContactStreet.Text.Trim
			.City = txtContactCity.Text.Trim
			.State = txtContactState.Text.Trim
			.Zip = txtContactZip.Text.Trim
			.Country = txtContactCountry.Text.Trim

			' Zip maps need only the zip, and city maps need city or state. For example, an empty
			' city with state "OH" sums to 2 and passes.
			If optMap2.Checked Then
				If .Zip.Length = 0 Then
					sMsg = "You must enter the zip/postal code."
				Else
					bAddressGood = True
				End If

			ElseIf optMap1.Checked Then
				If .City.Length + .State.Length = 0 Then
					sMsg = "You must enter the city/state."
				Else
					bAddressGood = True
				End If

			Else
				' Street maps need a street plus at least one of zip, city or state.
				If .Street.Length = 0 OrElse .Zip.Length + .City.Length + .State.Length = 0 Then
					sMsg = "You must enter the street and city/state or zip/postal code."
				Else
					bAddressGood = True
				End If

			End If

		End With


		' verify address
		Dim uRes As DorvaZa.Map.PinResult
		Dim sUrl As String = Nothing
		If bAddressGood Then

			' Reset so that only a non-null, permitted API result marks the address good.
			bAddressGood = False

			uRes = ApiMap.Pin(uReq, sMsg)
			If uRes Is Nothing Then
				sMsg = "Unable to complete the api request."
			ElseIf uRes.PermissionDenied Then
				sMsg = uRes.ErrorMessage
			Else
				' The URL is picked from the same radio button that chose the validation rule
				' above.
				If optMap2.Checked Then
					sUrl = uRes.ZipUrl
				ElseIf optMap1.Checked Then
					sUrl = uRes.CityUrl
				Else
					sUrl = uRes.StreetUrl
				End If
				bAddressGood = True
			End If

		End If


		' save url
		If bAddressGood Then
			_Url = sUrl
			_IsOK = True
			Me.Hide()
		Else
			' Covers a failed Pin call that left no message.
			If String.IsNullOrWhiteSpace(sMsg) Then sMsg = "Unable to map the address"
			MAIN1.oaMsgBox(Me, sMsg, "")
		End If

	End Sub

	Private Sub btnPrev_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

		On Error Resume Next

		' The index may go below zero here; myShowAddress clamps it back into range.
		miAddress -= 1
		myShowAddress()

	End Sub

	Private Sub btnNext_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

		On Error Resume Next

		miAddress += 1
		myShowAddress()

	End Sub


	''' <summary>
	''' Clamps miAddress to the contact's address list and fills the text boxes from that entry. A
	''' contact with no addresses gets blank fields.
	''' </summary>
	Private Sub myShowAddress()

		On Error Resume Next

		Dim bIsMulti As Boolean = False
		Dim bPrevEnabled As Boolean = True
		Dim bNextEnabled As Boolean = True

		' keep it in bounds
		If miAddress < 0 Then miAddress = 0

		If Not mContact Is Nothing Then
			With mContact

				If .Addresses.Count > 0 Then

					' With 3 addresses an index of 3 becomes 2, so Next past the last entry stays
					' on it.
					If miAddress >= .Addresses.Count Then miAddress = .Addresses.Count - 1

					txtContactStreet.Text = .Addresses(miAddress).StreetA
					txtContactCity.Text = .Addresses(miAddress).City

					txtContactState.Text = .Addresses(miAddress).State
					txtContactZip.Text = .Addresses(miAddress).Zip
					txtContactCountry.Text = .Addresses(miAddress).Country

					If .Addresses.Count > 1 Then bIsMulti = True

				Else

					txtContactStreet.Text = ""
					txtContactCity.Text = ""
					txtContactState.Text = ""
					txtContactZip.Text = ""
					txtContactCountry.Text = ""

				End If

			End With
		End If

		' Prev and Next appear only when the contact has two or more addresses.
		btnPrev.Visible = bIsMulti
		btnNext.Visible = bIsMulti
		btnPrev.Enabled = bPrevEnabled
		btnNext.Enabled = bNextEnabled

	End Sub


#End Region


#Region "PROPERTIES"

	''' <summary>
	''' Only SetupForm fills this. Messages from the OK handler go to a message box instead.
	''' </summary>
	Private _ErrorDescription As String
	ReadOnly Property ErrorDescription() As String
		Get
			Return _ErrorDescription
		End Get
	End Property


	Private _IsOK As Boolean
	ReadOnly Property IsOK() As Boolean
		Get
			Return _IsOK
		End Get
	End Property

	Private _Url As String
	ReadOnly Property Url() As String
		Get
			Return _Url
		End Get
	End Property


#End Region

End Class
End Namespace
