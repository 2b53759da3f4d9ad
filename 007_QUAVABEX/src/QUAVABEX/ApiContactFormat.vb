' Builds one plain-text block describing a contact: the full name with title, then the address,
' phone, email and web sections, then optional notes, in that fixed order. Each non-empty section
' is followed by a blank line, while the name line gets a single line break.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiContactFormat

	Public Shared Function FormatContactInfo( _
		ByVal contact As Contact.EditGetResult, _
		Optional ByVal bIncludeAddressType As Boolean = False, _
		Optional ByVal bIncludeNotes As Boolean = False, _
		Optional ByVal bIncludeMyNotes As Boolean = False _
	) As String
		Dim s As String = ""

		' Any exception ends the build and returns the text gathered so far; a Nothing Name, for
		' example, yields "" because FormatFull returns "" and reading Company then fails.
		Try
			Dim ns As String = ApiContactNameItem.FormatFull(contact.Name, True)
			If ns.Length > 0 Then s = ns & Environment.NewLine

			Dim nsCompany As String = ""
			If Not String.IsNullOrWhiteSpace(contact.Name.Company) Then nsCompany = contact.Name.Company.Trim

			ns = ApiContactAddressItem.FormatAllItems(contact.Addresses, bIncludeAddressType, Nothing)
			' The company line is written only when an address block exists and does not already
			' contain the company text, so with no addresses the company is left out.
			If (nsCompany.Length > 0) AndAlso (ns.Length > 0) AndAlso (Not ns.Contains(nsCompany)) Then
				s &= nsCompany & Environment.NewLine & Environment.NewLine
			End If
			If ns.Length > 0 Then
				s &= ns & Environment.NewLine & Environment.NewLine
			End If

			ns = ApiContactPhoneItem.FormatAllItems(contact.Phones, Nothing)
			If ns.Length > 0 Then
				s &= ns & Environment.NewLine & Environment.NewLine
			End If

			ns = ApiContactEmailItem.FormatAllItems(contact.Emails)
			If ns.Length > 0 Then
				s &= ns & Environment.NewLine & Environment.NewLine
			End If

			ns = ApiContactWebItem.FormatAllItems(contact.Webs, Nothing)
			If ns.Length > 0 Then
				s &= ns & Environment.NewLine & Environment.NewLine
			End If

			If bIncludeNotes AndAlso (Not String.IsNullOrWhiteSpace(contact.Notes)) Then
				s &= "*** Notes ***" & Environment.NewLine & contact.Notes.Trim & Environment.NewLine & Environment.NewLine
			End If

			If bIncludeMyNotes AndAlso (Not String.IsNullOrWhiteSpace(contact.MyNotes)) Then
				s &= "*** My Notes ***" & Environment.NewLine & contact.MyNotes.Trim & Environment.NewLine & Environment.NewLine
			End If

		Catch
		End Try

		Return s
	End Function
End Class
End Namespace
