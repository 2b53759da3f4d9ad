' Normalizes, tests and formats contact email entries, each holding a Type label and an Address.
' CleanList and CleanItem trim both strings and turn blank ones into empty strings, using
' ClearItem to build a blank entry for a Nothing slot. FormatEmail renders one entry, and
' FormatAllItems joins the non-empty renderings.
Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiContactEmailItem

	Public Shared Function IsEmpty(ByVal obj As Contact.EmailItem, ByVal ExcludeType As Boolean) As Boolean
		Dim b As Boolean = String.IsNullOrWhiteSpace(obj.Address)

		' With ExcludeType only a blank Address counts as empty; otherwise Type must be blank too,
		' so Type "Work" with no Address is empty only when ExcludeType is True.
		If ExcludeType Then
			Return b
		Else
			Return (b AndAlso String.IsNullOrWhiteSpace(obj.Type))
		End If
	End Function

	Public Shared Function DefaultEmailAddress(ByVal items As List(Of Contact.EmailItem)) As String
		'Default address is the first one
		If items?.Count > 0 Then
			If String.IsNullOrWhiteSpace(items(0).Address) Then
				Return ""
			Else
				Return items(0).Address.Trim
			End If
		Else
			Return ""
		End If
	End Function

	Public Shared Function FormatAllItems(ByVal items As List(Of Contact.EmailItem), ByVal Optional sItemBreakDelimiter As String = Nothing) As String
		Dim s As String = ""

		If items?.Count > 0 Then
			' Only Nothing selects the newline; an empty delimiter is kept and joins the items
			' with no separator.
			If sItemBreakDelimiter Is Nothing Then sItemBreakDelimiter = Environment.NewLine

			For Each obj In items
				If obj IsNot Nothing Then
					Dim t As String = FormatEmail(obj)

					' Entries with a blank Address format to "" and are skipped, so no doubled
					' delimiters appear.
					If t.Length > 0 Then
						If s.Length = 0 Then
							s = t
						Else
							s &= sItemBreakDelimiter & t
						End If
					End If
				End If
			Next
		End If

		Return s
	End Function

	Public Shared Function FormatEmail(ByVal obj As Contact.EmailItem) As String
		If Not String.IsNullOrWhiteSpace(obj.Address) Then
			If String.IsNullOrWhiteSpace(obj.Type) Then
				Return obj.Address.Trim
			Else
				Return obj.Type.Trim & ": " & obj.Address.Trim
			End If
		Else
			Return ""
		End If
	End Function

	Public Shared Sub CleanList(ByRef lst As List(Of Contact.EmailItem))
		If lst Is Nothing Then
			lst = New List(Of Contact.EmailItem)
		Else
			If lst.Count > 0 Then
				For i As Integer = 0 To lst.Count - 1
					Dim obj As Contact.EmailItem = lst(i)
					' ClearItem takes obj ByRef, so a Nothing slot gets a fresh blank entry, which
					' the next lines clean and write back into the list.
					If obj Is Nothing Then ClearItem(obj)
					CleanItem(obj)
					lst(i) = obj
				Next
			End If
		End If
	End Sub

	Public Shared Sub CleanItem(ByVal obj As Contact.EmailItem)
		On Error Resume Next	'If an error, object cannot be null, etc.

		If obj Is Nothing Then
			ClearItem(obj)
		Else
			If Not String.IsNullOrWhiteSpace(obj.Type) Then
				obj.Type = obj.Type.Trim
			Else
				obj.Type = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.Address) Then
				obj.Address = obj.Address.Trim
			Else
				obj.Address = ""
			End If
		End If
	End Sub

	Public Shared Sub ClearItem(ByRef obj As Contact.EmailItem)
		On Error Resume Next	'If an error, object cannot be null, etc.

		If obj Is Nothing Then
			obj = New Contact.EmailItem
		End If

		obj.Type = ""
		obj.Address = ""
	End Sub
End Class
End Namespace
