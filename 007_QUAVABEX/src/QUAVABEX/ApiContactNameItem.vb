Imports DorvaZa

Namespace QUAVABEX
Public NotInheritable Class ApiContactNameItem

	''' <summary>
	''' ByRef so that a Nothing name is replaced by a cleared item. Each field ends up trimmed, or
	''' "" when blank. The formatters below rely on this for single spacing.
	''' </summary>
	Public Shared Sub CleanItem(ByRef obj As Contact.NameItem)
		On Error Resume Next	'If an error, object cannot be null, etc.

		If obj Is Nothing Then
			ClearItem(obj)
		Else
			If Not String.IsNullOrWhiteSpace(obj.Title) Then
				obj.Title = obj.Title.Trim
			Else
				obj.Title = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.First) Then
				obj.First = obj.First.Trim
			Else
				obj.First = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.Middle) Then
				obj.Middle = obj.Middle.Trim
			Else
				obj.Middle = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.Last) Then
				obj.Last = obj.Last.Trim
			Else
				obj.Last = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.Post) Then
				obj.Post = obj.Post.Trim
			Else
				obj.Post = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.Nickname) Then
				obj.Nickname = obj.Nickname.Trim
			Else
				obj.Nickname = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.Company) Then
				obj.Company = obj.Company.Trim
			Else
				obj.Company = ""
			End If

			If Not String.IsNullOrWhiteSpace(obj.ReferBy) Then
				obj.ReferBy = obj.ReferBy.Trim
			Else
				obj.ReferBy = ""
			End If
		End If
	End Sub

	Public Shared Sub ClearItem(ByRef obj As Contact.NameItem)
		On Error Resume Next	'If an error, object cannot be null, etc.

		If obj Is Nothing Then
			obj = New Contact.NameItem
		End If

		obj.Title = ""
		obj.First = ""
		obj.Middle = ""
		obj.Last = ""
		obj.Post = ""
		obj.Nickname = ""
		obj.Company = ""
		obj.ReferBy = ""
	End Sub

	Public Shared Function FormatFirstLastAndCompany(ByVal name As Contact.NameItem, Optional ByVal sSeparator As String = " - ") As String
		'First Last - Company
		Try
			If name IsNot Nothing Then
				Dim sFirst As String = ""
				Dim sLast As String = ""
				If Not String.IsNullOrEmpty(name.First) Then sFirst = name.First.Trim
				If Not String.IsNullOrEmpty(name.Last) Then sLast = name.Last.Trim

				' Trimming the pair drops the joining space when either part is empty: First "F"
				' and Last "" give "F". With Company "C" the result is "F - C".
				Dim sName As String = (sFirst & " " & sLast).Trim

				If String.IsNullOrWhiteSpace(name.Company) Then
					Return sName
				ElseIf sName.Length = 0 Then
					Return name.Company.Trim
				Else
					Return sName & sSeparator & name.Company.Trim
				End If
			End If
		Catch
		End Try

		Return ""
	End Function

	Public Shared Function FormatFirstLastOrCompany(ByVal name As Contact.NameItem) As String
		'First Last (or Company if First and Last not set)
		Try
			If name IsNot Nothing Then
				Dim sFirst As String = ""
				Dim sLast As String = ""
				If Not String.IsNullOrEmpty(name.First) Then sFirst = name.First.Trim
				If Not String.IsNullOrEmpty(name.Last) Then sLast = name.Last.Trim

				Dim sName As String = (sFirst & " " & sLast).Trim
				If sName.Length > 0 Then Return sName

				' Company is used only when First and Last are both blank.
				If Not String.IsNullOrWhiteSpace(name.Company) Then Return name.Company.Trim
			End If
		Catch
		End Try

		Return ""
	End Function

	Public Shared Function FormatFirstLast(ByVal name As Contact.NameItem) As String
		'First Last (leave off any Company name from output)
		Try
			If name IsNot Nothing Then
				Dim sFirst As String = ""
				Dim sLast As String = ""
				If Not String.IsNullOrEmpty(name.First) Then sFirst = name.First.Trim
				If Not String.IsNullOrEmpty(name.Last) Then sLast = name.Last.Trim

				Return (sFirst & " " & sLast).Trim
			End If
		Catch
		End Try

		Return ""
	End Function

	Public Shared Function FormatFirstMiddleLast(ByVal name As Contact.NameItem) As String
		'First Middle Last (leave off any Company name from output)
		Try
			If name IsNot Nothing Then
				Dim sFirst As String = ""
				Dim sLast As String = ""
				If Not String.IsNullOrEmpty(name.First) Then sFirst = name.First.Trim
				If Not String.IsNullOrEmpty(name.Last) Then sLast = name.Last.Trim

				If String.IsNullOrWhiteSpace(name.Middle) Then Return (sFirst & " " & sLast).Trim

				' The inner Trim prevents a leading space when First is empty: Middle "M" and Last
				' "L" give "M L".
				Return ((sFirst & " " & name.Middle.Trim).Trim & " " & sLast).Trim
			End If
		Catch
		End Try

		Return ""
	End Function

	Public Shared Function FormatLastFirst(ByVal name As Contact.NameItem) As String
		'Last, First OR Last (if First is empty) OR First (if Last is empty)
		Try
			If name IsNot Nothing Then
				Dim sFirst As String = ""
				Dim sLast As String = ""
				If Not String.IsNullOrEmpty(name.First) Then sFirst = name.First.Trim
				If Not String.IsNullOrEmpty(name.Last) Then sLast = name.Last.Trim

				' No comma is written when either part is missing.
				If sLast.Length = 0 Then Return sFirst
				If sFirst.Length = 0 Then Return sLast

				Return sLast & ", " & sFirst
			End If
		Catch
		End Try

		Return ""
	End Function

	''' <summary>
	''' Parts are joined with one space but are not trimmed one by one. Single spacing therefore
	''' holds only for names already passed through CleanItem. Title is included only with
	''' bUseTitle.
	''' </summary>
	Public Shared Function FormatFull(ByVal name As Contact.NameItem, ByVal bUseTitle As Boolean) As String
		Try
			If name IsNot Nothing Then
				Dim s As String = ""

				If bUseTitle AndAlso (Not String.IsNullOrEmpty(name.Title)) Then
					s &= name.Title.Trim
				End If

				If Not String.IsNullOrEmpty(name.First) Then s = (s & " " & name.First).Trim
				If Not String.IsNullOrEmpty(name.Middle) Then s = (s & " " & name.Middle).Trim
				If Not String.IsNullOrEmpty(name.Last) Then s = (s & " " & name.Last).Trim
				If Not String.IsNullOrEmpty(name.Post) Then s = (s & " " & name.Post).Trim

				Return s.Trim
			End If
		Catch
		End Try

		Return ""
	End Function

	''' <summary>
	''' When Last is empty only First is returned and Title is dropped. There is no null check, so
	''' name must not be Nothing, nor First in that case.
	''' </summary>
	Public Shared Function FormatTitleFirstLast(ByVal name As Contact.NameItem) As String
		'Format a name in title, first, last order. This method automatically strips off Post.
		If String.IsNullOrEmpty(name.Last) Then Return name.First.Trim Else Return (name.Title & " " & name.First & " " & name.Last).Trim
	End Function

	''' <summary>
	''' Same rule for an empty Last as FormatTitleFirstLast. Replace collapses the double space left
	''' by an empty Middle: "Dr F  L" becomes "Dr F L".
	''' </summary>
	Public Shared Function FormatTitleFirstMiddleLast(ByVal name As Contact.NameItem) As String
		'Format a name in title, first, middle, last order. This method automatically strips off Post.
		If String.IsNullOrEmpty(name.Last) Then Return name.First.Trim Else Return (name.Title & " " & name.First & " " & name.Middle & " " & name.Last).Trim.Replace("  ", " ")
	End Function

	''' <summary>
	''' The result has the form "Last Post, Title First Middle". Last "L", Post "Jr", Title "Dr"
	''' with bUseTitle, and First "F" give "L Jr, Dr F". The comma is added only when Last or Post
	''' is set and a later part follows. name must not be Nothing.
	''' </summary>
	Public Shared Function FormatFullLastFirst(ByVal name As Contact.NameItem, Optional ByVal bUseTitle As Boolean = False) As String
		Dim s As String = ""

		'Add Last and Post
		If Not String.IsNullOrEmpty(name.Last) Then s = (s & " " & name.Last).Trim
		If Not String.IsNullOrEmpty(name.Post) Then s = (s & " " & name.Post).Trim

		'Append a comma
		If s.Length > 0 AndAlso (Not String.IsNullOrEmpty(name.First) OrElse Not String.IsNullOrEmpty(name.Middle) OrElse (bUseTitle AndAlso Not String.IsNullOrEmpty(name.Title))) Then s &= ","

		'Add Title, First, and Middle
		If bUseTitle AndAlso (Not String.IsNullOrEmpty(name.Title)) Then s = (s & " " & name.Title.Trim).Trim

		If Not String.IsNullOrEmpty(name.First) Then s = (s & " " & name.First).Trim
		If Not String.IsNullOrEmpty(name.Middle) Then s = (s & " " & name.Middle).Trim

		Return s.Trim
	End Function
End Class
End Namespace
