' A user control that edits a contact's addresses, phone numbers, emails and websites, each in its
' own sub-editor (conAddress, conPhones, conEmail, conWeb) under a header row of drop, title,
' previous and next buttons. ShowData stores the contact and shows the first entry of each section
' through EditAddress, EditPhone, EditEmail and EditWeb. Those functions add blank items to the
' lists when needed, hand the chosen item to the sub-editor and set the captions. The drop buttons
' open a copy of the shared mPopup menu, and mlPopupType records which section opened it so the
' shared Delete, Clear and Move handlers change the right list. After each list change the Order
' values are renumbered and the entry is shown again, and NewMessage carries user-facing text to
' the host.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports DorvaZa

Namespace QUAVABEX
Partial Public Class apiContactDataThin
	''' <summary>
	''' Event data for NewDisplay. The constructor copies each argument into the public field of the
	''' same name, and the ProgId attribute gives the type a COM identifier.
	''' </summary>
	<ProgId("NewDisplayEventArgs_NET.NewDisplayEventArgs")> Public NotInheritable Class NewDisplayEventArgs : Inherits EventArgs
		Public mbShowPublic As Boolean
		Public mbShowPrivate As Boolean
		Public mbShowProxy As Boolean
		Public msShowProxyUid As String
		Public lDisplayType As Integer
		Public lIndex As Integer

		Public Sub New(mbShowPublic As Boolean,
					   mbShowPrivate As Boolean,
					   mbShowProxy As Boolean,
					   msShowProxyUid As String,
					   lDisplayType As Integer,
					   lIndex As Integer)

			Me.mbShowPublic = mbShowPublic
			Me.mbShowPrivate = mbShowPrivate
			Me.mbShowProxy = mbShowProxy
			Me.msShowProxyUid = msShowProxyUid
			Me.lDisplayType = lDisplayType
			Me.lIndex = lIndex
		End Sub
	End Class

	''' <summary>
	''' Event data for NewMessage. Each Edit function raises it with an empty string when it
	''' succeeds, which gives the host a way to clear an earlier message.
	''' </summary>
	<ProgId("NewMessageEventArgs_NET.NewMessageEventArgs")> Public NotInheritable Class NewMessageEventArgs : Inherits EventArgs
		Public sNewMessage As String

		Public Sub New(ByVal sNewMessage As String)
			Me.sNewMessage = sNewMessage
		End Sub
	End Class

	''' <summary>
	''' Raised at the end of apiContactDataThin_Resize, after the layout is done and mlMinHeight is
	''' recomputed, so a handler can read the new MinHeight.
	''' </summary>
	Public Event Resize(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event NewMessage(ByVal Sender As Object, ByVal e As NewMessageEventArgs)
	Public Event NewShowValues(ByVal Sender As Object, ByVal e As System.EventArgs)
	''' <summary>
	''' Raised by dropEmail2 only when the contact grants CanEditInfo. ShowEmailOptions takes the
	''' name parts that build the candidate list.
	''' </summary>
	Public Event EmailOptionsClicked(ByVal Sender As Object, ByVal e As System.EventArgs)
	''' <summary>
	''' Raised through CheckCompanyListing when the address editor reports a company change and
	''' after address deletes, swaps and moves to the first position.
	''' </summary>
	Public Event CompanyChange(ByVal Sender As Object, ByVal e As System.EventArgs)
	Public Event NewDisplay(ByVal Sender As Object, ByVal e As NewDisplayEventArgs)

	Public ProxyTabCaption As String

	''' <summary>
	''' Recomputed on every resize as the larger of the address column's bottom and the email
	''' section's bottom.
	''' </summary>
	Public ReadOnly Property MinHeight() As Integer
		Get
			MinHeight = mlMinHeight
		End Get
	End Property
	''' <summary>
	''' The getter reads from conAddress only. The setter gives one ListBox to all four sub-editors
	''' so they share it, and On Error Resume Next lets the remaining editors still be set if one
	''' assignment fails.
	''' </summary>
	Public Property DropListBox() As ListBox
		Get
			DropListBox = conAddress.DropListBox
		End Get
		Set(ByVal value As ListBox)
			On Error Resume Next
			conAddress.DropListBox() = value
			conPhones.DropListBox() = value
			conEmail.DropListBox() = value
			conWeb.DropListBox() = value
		End Set
	End Property

	Private mContact As Contact.EditGetResult
	''' <summary>
	''' The setter only stores the reference and shows nothing. ShowData is the path that both
	''' stores the contact and refreshes the editors.
	''' </summary>
	Public Property Contact() As Contact.EditGetResult
		Get
			Contact = mContact
		End Get
		Set(value As Contact.EditGetResult)
			On Error Resume Next
			mContact = value
		End Set
	End Property

	Private mlMinHeight As Integer

	''' <summary>
	''' Set by the DisplayPopupMenu routines just before the shared popup opens. The mDelete, mClear
	''' and Move click handlers branch on it, so it must name the section that opened the menu.
	''' </summary>
	Private mlPopupType As Integer
	Private Const cPopupType_Address As Integer = 0
	Private Const cPopupType_Phone As Integer = 1
	Private Const cPopupType_Email As Integer = 2
	Private Const cPopupType_Web As Integer = 3

	Private mbDisableAutotext As Boolean
	''' <summary>
	''' The setter stores the flag and pushes it into each sub-editor. Errors are ignored so that
	''' one failing editor does not stop the rest.
	''' </summary>
	Public Property DisableAutotext() As Boolean
		Get
			DisableAutotext = mbDisableAutotext
		End Get
		Set(ByVal value As Boolean)
			On Error Resume Next
			mbDisableAutotext = value
			conAddress.DisableAutotext() = value
			conPhones.DisableAutotext() = value
			conEmail.DisableAutotext() = value
			conWeb.DisableAutotext() = value
		End Set
	End Property

	''' <summary>
	''' Placeholder row added when no email candidate can be built. The selection handler compares
	''' against it so that choosing it changes nothing.
	''' </summary>
	Private Const constNoOptions As String = "<no options available>"

	''' <summary>
	''' Forwards the field list to each of the four sub-editors in turn. On Error Resume Next lets
	''' one failure leave the others set up.
	''' </summary>
	Public Sub SetupFields(ByVal uFields As FieldList.ContactEditListResult)
		On Error Resume Next

		conAddress.SetupFields(uFields)
		conPhones.SetupFields(uFields)
		conEmail.SetupFields(uFields)
		conWeb.SetupFields(uFields)
	End Sub

	''' <summary>
	''' EditAddress clamps a negative index to 0. An index past the end appends a new blank address,
	''' unless the limit is reached or the current last address is empty.
	''' </summary>
	Private Sub cmdAddressNext_Click(sender As Object, e As EventArgs) Handles cmdAddressNext.Click
		On Error Resume Next
		EditAddress(conAddress.ItemIndex + 1)
		conAddress.Focus()
	End Sub
	Private Sub cmdAddressPrev_Click(sender As Object, e As EventArgs) Handles cmdAddressPrev.Click
		On Error Resume Next
		EditAddress(conAddress.ItemIndex - 1)
		conAddress.Focus()
	End Sub

	Private Sub cmdEmailNext_Click(sender As Object, e As EventArgs) Handles cmdEmailNext.Click
		On Error Resume Next
		EditEmail(conEmail.ItemIndex + 1)
		conEmail.Focus()
	End Sub
	Private Sub cmdEmailPrev_Click(sender As Object, e As EventArgs) Handles cmdEmailPrev.Click
		On Error Resume Next
		EditEmail(conEmail.ItemIndex - 1)
		conEmail.Focus()
	End Sub

	''' <summary>
	''' conPhones(0) is the list index shown in the first slot, so adding MaxDisplayCount moves a
	''' whole page. With 4 slots per page and slot 0 at index 4, Next asks for 8 and Prev asks for
	''' 0.
	''' </summary>
	Private Sub cmdPhonesNext_Click(sender As Object, e As EventArgs) Handles cmdPhonesNext.Click
		On Error Resume Next
		EditPhone(conPhones(0) + conPhones.MaxDisplayCount)
	End Sub
	Private Sub cmdPhonesPrev_Click(sender As Object, e As EventArgs) Handles cmdPhonesPrev.Click
		On Error Resume Next
		EditPhone(conPhones(0) - conPhones.MaxDisplayCount)
	End Sub

	''' <summary>
	''' Only moves focus. The other title buttons promote the current entry to the first position.
	''' </summary>
	Private Sub cmdWeb_Click(sender As Object, e As EventArgs) Handles cmdWeb.Click
		On Error Resume Next
		conWeb.Focus()
	End Sub
	Private Sub cmdWebNext_Click(sender As Object, e As EventArgs) Handles cmdWebNext.Click
		On Error Resume Next
		EditWeb(conWeb.ItemIndex + 1)
		conWeb.Focus()
	End Sub
	Private Sub cmdWebPrev_Click(sender As Object, e As EventArgs) Handles cmdWebPrev.Click
		On Error Resume Next
		EditWeb(conWeb.ItemIndex - 1)
		conWeb.Focus()
	End Sub

	''' <summary>
	''' Forwards the address editor's company change to the host as CompanyChange.
	''' </summary>
	Private Sub conAddress_CompanyChange(sender As Object, e As EventArgs) Handles conAddress.CompanyChange
		On Error Resume Next
		CheckCompanyListing()
	End Sub

	Private Sub CheckCompanyListing()
		On Error Resume Next
		RaiseEvent CompanyChange(Me, Nothing)
	End Sub

	''' <summary>
	''' The popup opens just below the drop button. Its coordinates are relative to this control
	''' because ShowContextMenu shows the menu relative to Me. Any exception is swallowed.
	''' </summary>
	Private Sub dropAddress_Click(sender As Object, e As EventArgs) Handles dropAddress.Click
		Try
			DisplayPopupMenuAddress(dropAddress.Location.X, dropAddress.Location.Y + dropAddress.Size.Height)
			conAddress.Focus()
		Catch
			'nop
		End Try
	End Sub
	Private Sub dropEmail1_Click(sender As Object, e As EventArgs) Handles dropEmail1.Click
		Try
			DisplayPopupMenuEmail(dropEmail1.Location.X, dropEmail1.Location.Y + dropEmail1.Size.Height)
			conEmail.Focus()
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Unlike the other drop buttons, this handler does not move focus back to the phones editor.
	''' </summary>
	Private Sub dropPhones_Click(sender As Object, e As EventArgs) Handles dropPhones.Click
		Try
			DisplayPopupMenuPhone(dropPhones.Location.X, dropPhones.Location.Y + dropPhones.Size.Height)
		Catch
			'nop
		End Try
	End Sub
	Private Sub dropWeb_Click(sender As Object, e As EventArgs) Handles dropWeb.Click
		Try
			DisplayPopupMenuWeb(dropWeb.Location.X, dropWeb.Location.Y + dropWeb.Size.Height)
			conWeb.Focus()
		Catch
			'nop
		End Try
	End Sub

	''' <summary>
	''' With the null-conditional chain, a missing contact or missing rights gives Nothing, which
	''' the If treats as False, so no event is raised.
	''' </summary>
	Private Sub dropEmail2_Click(sender As Object, e As EventArgs) Handles dropEmail2.Click
		On Error Resume Next
		If mContact?.Rights?.CanEditInfo Then
			RaiseEvent EmailOptionsClicked(Me, e)
		End If
	End Sub

	''' <summary>
	''' Created on the first call to ShowEmailOptions and reused after that. WithEvents wires it to
	''' the SelectedIndexChanged and Leave handlers below.
	''' </summary>
	Private WithEvents mListEmailInsert As ListBox
	''' <summary>
	''' Builds candidate local parts of an email address from a person's name and shows them in a
	''' floating list just above the email header row. Picking a candidate goes through SetEmail,
	''' which keeps the current domain.
	''' </summary>
	Public Sub ShowEmailOptions(ByVal sFirst As String, ByVal sMid As String, ByVal sLast As String)
		On Error Resume Next
		Dim sOption1 As String = ""
		Dim sOption2 As String = ""
		Dim sOption3 As String = ""
		Dim sOption4 As String = ""
		Dim sOption5 As String = ""
		Dim sOption6 As String = ""
		Dim sOption7 As String = ""
		Dim sOption8 As String = ""

		' First and last names lose their spaces and are lowercased, and the middle name is cut to
		' its lowercased first character. For example, "Mary Ann", "Lee", "Smith" become
		' "maryann", "l", "smith".
		sFirst = sFirst.Replace(" ", "").ToLower
		sMid = sMid.Trim
		If sMid.Length > 0 Then sMid = sMid(0).ToString.ToLower
		sLast = sLast.Replace(" ", "").ToLower
		' Combined forms need both a first and a last name. Continuing the example: msmith,
		' maryannsmith, maryann.smith, maryann_smith, smithm, maryanns, and with the middle
		' initial mlsmith and mls. A one-letter first name would make sOption1 equal to sOption2,
		' so sOption1 stays empty in that case. The same holds for sOption7 with a one-letter last
		' name.
		If sFirst.Length > 0 AndAlso sLast.Length > 0 Then
			If sFirst.Length > 1 Then sOption1 = sFirst(0) & sLast
			sOption2 = sFirst & sLast
			sOption3 = sFirst & "." & sLast
			sOption4 = sFirst & "_" & sLast
			sOption6 = sLast & sFirst(0)
			If sLast.Length > 1 Then sOption7 = sFirst & sLast(0)
			If sMid.Length > 0 Then
				sOption5 = sFirst(0) & sMid & sLast
				sOption8 = sFirst(0) & sMid & sLast(0)
			End If
		End If

		Dim sOptions(10) As String

		If mListEmailInsert Is Nothing Then
			mListEmailInsert = New ListBox
			mListEmailInsert.TabStop = False
			mListEmailInsert.Visible = False
			Me.Controls.Add(mListEmailInsert)
		End If
		With mListEmailInsert
			.Items.Clear()
			' The array fixes the display order, with the middle-initial form placed second. The
			' last and first names alone come at the end, so a single name still yields at least
			' one candidate.
			sOptions(0) = sOption1
			sOptions(1) = sOption5
			sOptions(2) = sOption2
			sOptions(3) = sOption3
			sOptions(4) = sOption4
			sOptions(5) = sOption6
			sOptions(6) = sOption7
			sOptions(7) = sOption8
			sOptions(8) = sLast
			sOptions(9) = sFirst
			Dim i As Integer
			For i = 0 To 9
				' Only non-empty candidates are listed, each ending in "@" so that SetEmail can
				' append the domain of the current address.
				If sOptions(i).Length > 0 Then .Items.Add(sOptions(i) & "@")
			Next
			If .Items.Count = 0 Then .Items.Add(constNoOptions)

			' The list spans the email header row, from the left edge of dropEmail1 to the right
			' edge of cmdEmailNext.
			Dim lLeft As Integer = dropEmail1.Left
			Dim lWidth As Integer = cmdEmailNext.Left + cmdEmailNext.Width - lLeft
			' The height allows 20 pixels per row plus 4, with at least 3 rows. For example, 8
			' candidates give 164. The height is capped at the gap between the top of conPhones
			' and the top of dropEmail1, and the bottom edge sits on the email header, so the list
			' opens upward.
			Dim lTemp As Integer = .Items.Count
			If lTemp < 3 Then lTemp = 3
			Dim lHeight As Integer = 4 + 20 * lTemp
			If lHeight > dropEmail1.Top - conPhones.Top Then lHeight = dropEmail1.Top - conPhones.Top
			Dim lTop As Integer = dropEmail1.Top - lHeight
			.SetBounds(lLeft, lTop, lWidth, lHeight)
			' Top is recomputed from the actual Height because a ListBox may round its height to
			' whole rows, and the bottom edge must stay on the header.
			.Top = dropEmail1.Top - .Height
			.Visible = True
			.BringToFront()
			' Taking focus means that clicking elsewhere raises Leave, which hides the list again.
			.Focus()
		End With
	End Sub

	''' <summary>
	''' Returns 0 on success, -721 when the copy cannot be built and -720 on any other exception.
	''' The menu is assigned to Me.ContextMenuStrip, so right-clicking the control also shows it.
	''' The previously shown copy is disposed when it is replaced, so only one copy lives at a time.
	''' </summary>
	Private Function ShowContextMenu(ByRef uMainMenu As ToolStripMenuItem, ByVal MouseX As Integer, ByVal MouseY As Integer) As Integer
		Try
			Dim uContextMenu As ContextMenuStrip = Nothing
			ShowContextMenu = myCreateContextMenu(uContextMenu, uMainMenu)
			If ShowContextMenu = 0 AndAlso uContextMenu IsNot Nothing Then
				Me.ContextMenuStrip = uContextMenu
				If mShownContextMenu IsNot Nothing AndAlso mShownContextMenu IsNot uContextMenu Then mShownContextMenu.Dispose()
				mShownContextMenu = uContextMenu
				Me.ContextMenuStrip.Show(Me, MouseX, MouseY)
			End If
		Catch ex As Exception
			ShowContextMenu = -720
		End Try
	End Function
	''' <summary>
	''' The copied items keep no link to the originals except their text. This handler finds the
	''' first ToolStripMenuItem in the source menu with the same Text and calls PerformClick, which
	''' runs that item's own handler, such as mDelete_Click. If two items share a text, the first
	''' one wins.
	''' </summary>
	Private Sub ContextMenuClicked(sender As Object, e As EventArgs)
		If TypeOf sender Is ToolStripMenuItem AndAlso mContextMainMenu IsNot Nothing Then
			Dim uItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
			For Each uItem2 As ToolStripItem In mContextMainMenu.DropDownItems
				If TypeOf uItem2 Is ToolStripMenuItem AndAlso uItem2.Text = uItem.Text Then
					uItem2.PerformClick()
					Exit Sub
				End If
			Next
		End If
	End Sub
	''' <summary>
	''' Copies only enabled items. Separators become new separators, and menu items become new
	''' entries with the same text and image, all routed to ContextMenuClicked. mContextMainMenu is
	''' cleared first and set only after a full build, so a failed build leaves no stale source. The
	''' result is 0 by default, or -721 on an exception.
	''' </summary>
	Private Function myCreateContextMenu(ByRef uContextMenu As ContextMenuStrip, ByRef uMainMenu As ToolStripMenuItem) As Integer
		Try
			mContextMainMenu = Nothing
			uContextMenu = New ContextMenuStrip
			With uContextMenu
				.Items.Clear()
				For Each uItem As ToolStripItem In uMainMenu.DropDownItems
					If uItem.Enabled Then
						If TypeOf uItem Is ToolStripSeparator Then
							.Items.Add(New ToolStripSeparator)
						ElseIf TypeOf uItem Is ToolStripMenuItem Then
							.Items.Add(uItem.Text, uItem.Image, AddressOf ContextMenuClicked)
						End If
					End If
				Next
			End With
			mContextMainMenu = uMainMenu
		Catch ex As Exception
			myCreateContextMenu = -721
		End Try
	End Function
	''' <summary>
	''' The source menu of the current copy, used to route clicks back to its items.
	''' mShownContextMenu holds the last copy shown so it can be disposed when replaced.
	''' </summary>
	Private mContextMainMenu As ToolStripMenuItem = Nothing
	Private mShownContextMenu As ContextMenuStrip = Nothing


	''' <summary>
	''' Works on the active phone slot, mapped to its list index through conPhones(ActiveItemIndex).
	''' Without edit rights it sends a message instead of opening the menu. Otherwise it sets the
	''' item captions and decides which move entries apply, then shows the shared menu.
	''' </summary>
	Private Sub DisplayPopupMenuPhone(ByVal iMouseX As Integer, ByVal iMouseY As Integer)
		On Error Resume Next
		Dim uPhone As Contact.PhoneItem = conPhones.ItemObject(conPhones.ActiveItemIndex)
		If uPhone IsNot Nothing Then
			If Not mContact.Rights.CanEditInfo Then
				RaiseEvent NewMessage(Me, New NewMessageEventArgs("You don't have permission to edit the Contact Data for this contact."))
			Else
				mlPopupType = cPopupType_Phone
				Dim Index As Integer = conPhones(conPhones.ActiveItemIndex)
				' Index is 0-based, and the captions show 1-based positions. For Index 2 the
				' captions read "Phone #3", "up one to #2" and "down one to #4".
				Dim sPhone As String = " Phone #" & (Index + 1).ToString
				Dim bCanMoveUp As Boolean
				Dim bCanMoveUpOne As Boolean
				Dim bCanMoveDown As Boolean
				Dim lCount As Integer = mContact.Phones.Count
				' Moves apply only when there are at least two items and this one is not empty.
				' Moving down into the last position is allowed only if that last item is not
				' empty. For example, with 3 items and an empty last one, index 1 cannot move down
				' but index 0 can.
				If lCount > 1 AndAlso Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyPhone(uPhone, False) Then
					If Index > 0 Then
						bCanMoveUp = True
						bCanMoveUpOne = True
					End If
					If Index < lCount - 1 Then
						If Index = lCount - 2 Then
							bCanMoveDown = Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyPhone(mContact.Phones(Index + 1), False)
						Else
							bCanMoveDown = True
						End If
					End If
				End If
				mClear.Text = "Clear Fields (except Type) of " & sPhone
				mDelete.Text = "Delete " & sPhone
				mMoveToTop.Text = "Move " & sPhone & " up to #1"
				mMoveUpOne.Text = "Move " & sPhone & " up one to #" & Index.ToString
				mMoveDownOne.Text = "Move " & sPhone & " down one to #" & (Index + 2).ToString
				' Enabled is set along with Visible because myCreateContextMenu copies items by
				' Enabled. Enabled therefore decides whether the shown copy contains the move
				' entries and the separator.
				mMoveToTop.Visible = bCanMoveUp
				mMoveUpOne.Visible = bCanMoveUpOne
				mMoveDownOne.Visible = bCanMoveDown
				mDeleteSep.Visible = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				mMoveToTop.Enabled = bCanMoveUp
				mMoveUpOne.Enabled = bCanMoveUpOne
				mMoveDownOne.Enabled = bCanMoveDown
				mDeleteSep.Enabled = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				Me.ShowContextMenu(mPopup, iMouseX, iMouseY)
			End If
		End If
	End Sub
	''' <summary>
	''' Same flow as the phone menu, but for the single address shown in conAddress. The top entry
	''' reads "Make this Address the Mailing Address" because position 0 is the one EditAddress
	''' captions as the Mailing Address.
	''' </summary>
	Private Sub DisplayPopupMenuAddress(ByVal iMouseX As Integer, ByVal iMouseY As Integer)
		On Error Resume Next
		Dim uAddress As Contact.AddressItem = conAddress.ItemObject
		If uAddress IsNot Nothing Then
			If Not mContact.Rights.CanEditInfo Then
				RaiseEvent NewMessage(Me, New NewMessageEventArgs("You don't have permission to edit the Contact Data for this contact."))
			Else
				mlPopupType = cPopupType_Address
				Dim Index As Integer = conAddress.ItemIndex
				Dim sAddress As String = "this Address"
				Dim sSpecial As String = "Mailing Address"
				Dim bCanMoveUp As Boolean
				Dim bCanMoveUpOne As Boolean
				Dim bCanMoveDown As Boolean
				Dim lCount As Integer = mContact.Addresses.Count
				If lCount > 1 AndAlso Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyAddress(uAddress, False) Then
					If Index > 0 Then
						bCanMoveUp = True
						bCanMoveUpOne = True
					End If
					If Index < lCount - 1 Then
						If Index = lCount - 2 Then
							bCanMoveDown = Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyAddress(mContact.Addresses(Index + 1), False)
						Else
							bCanMoveDown = True
						End If
					End If
				End If
				mClear.Text = "Clear Fields (except Type) of " & sAddress
				mDelete.Text = "Delete " & sAddress
				If sSpecial.Length > 0 Then
					mMoveToTop.Text = "Make " & sAddress & " the " & sSpecial
				Else
					mMoveToTop.Text = "Move " & sAddress & " up to #1"
				End If
				mMoveUpOne.Text = "Move " & sAddress & " up one to #" & (Index).ToString
				mMoveDownOne.Text = "Move " & sAddress & " down one to #" & (Index + 2).ToString
				mMoveToTop.Visible = bCanMoveUp
				mMoveUpOne.Visible = bCanMoveUpOne
				mMoveDownOne.Visible = bCanMoveDown
				mDeleteSep.Visible = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				mMoveToTop.Enabled = bCanMoveUp
				mMoveUpOne.Enabled = bCanMoveUpOne
				mMoveDownOne.Enabled = bCanMoveDown
				mDeleteSep.Enabled = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				Me.ShowContextMenu(mPopup, iMouseX, iMouseY)
			End If
		End If
	End Sub
	''' <summary>
	''' Same flow for the email shown in conEmail. Position 0 is captioned as the Default Email.
	''' </summary>
	Private Sub DisplayPopupMenuEmail(ByVal iMouseX As Integer, ByVal iMouseY As Integer)
		On Error Resume Next
		Dim uEmail As Contact.EmailItem = conEmail.ItemObject
		If uEmail IsNot Nothing Then
			If Not mContact.Rights.CanEditInfo Then
				RaiseEvent NewMessage(Me, New NewMessageEventArgs("You don't have permission to edit the Contact Data for this contact."))
			Else
				mlPopupType = cPopupType_Email
				Dim Index As Integer = conEmail.ItemIndex
				Dim sEmail As String = "this Email"
				Dim sSpecial As String = "Default Email"
				Dim bCanMoveUp As Boolean
				Dim bCanMoveUpOne As Boolean
				Dim bCanMoveDown As Boolean
				Dim lCount As Integer = mContact.Emails.Count
				If lCount > 1 AndAlso Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyEmail(uEmail, False) Then
					If Index > 0 Then
						bCanMoveUp = True
						bCanMoveUpOne = True
					End If
					If Index < lCount - 1 Then
						If Index = lCount - 2 Then
							bCanMoveDown = Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyEmail(mContact.Emails(Index + 1), False)
						Else
							bCanMoveDown = True
						End If
					End If
				End If
				mClear.Text = "Clear Fields (except Type) of " & sEmail
				mDelete.Text = "Delete " & sEmail
				If sSpecial.Length > 0 Then
					mMoveToTop.Text = "Make " & sEmail & " the " & sSpecial
				Else
					mMoveToTop.Text = "Move " & sEmail & " up to #1"
				End If
				mMoveUpOne.Text = "Move " & sEmail & " up one to #" & (Index).ToString
				mMoveDownOne.Text = "Move " & sEmail & " down one to #" & (Index + 2).ToString
				mMoveToTop.Visible = bCanMoveUp
				mMoveUpOne.Visible = bCanMoveUpOne
				mMoveDownOne.Visible = bCanMoveDown
				mDeleteSep.Visible = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				mMoveToTop.Enabled = bCanMoveUp
				mMoveUpOne.Enabled = bCanMoveUpOne
				mMoveDownOne.Enabled = bCanMoveDown
				mDeleteSep.Enabled = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				Me.ShowContextMenu(mPopup, iMouseX, iMouseY)
			End If
		End If
	End Sub
	''' <summary>
	''' Same flow for the website shown in conWeb.
	''' </summary>
	Private Sub DisplayPopupMenuWeb(ByVal iMouseX As Integer, ByVal iMouseY As Integer)
		On Error Resume Next
		Dim uWeb As Contact.WebItem = conWeb.ItemObject
		If uWeb IsNot Nothing Then
			If Not mContact.Rights.CanEditInfo Then
				RaiseEvent NewMessage(Me, New NewMessageEventArgs("You don't have permission to edit the Contact Data for this contact."))
			Else
				mlPopupType = cPopupType_Web
				Dim Index As Integer = conWeb.ItemIndex
				Dim sWebsite As String = "this Website"
				Dim sSpecial As String = "Default Website"
				Dim bCanMoveUp As Boolean
				Dim bCanMoveUpOne As Boolean
				Dim bCanMoveDown As Boolean
				Dim lCount As Integer = mContact.Webs.Count
				If lCount > 1 AndAlso Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyWeb(uWeb, False) Then
					If Index > 0 Then
						bCanMoveUp = True
						bCanMoveUpOne = True
					End If
					If Index < lCount - 1 Then
						If Index = lCount - 2 Then
							bCanMoveDown = Not Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyWeb(mContact.Webs(Index + 1), False)
						Else
							bCanMoveDown = True
						End If
					End If
				End If
				mClear.Text = "Clear Fields (except Type) of " & sWebsite
				mDelete.Text = "Delete " & sWebsite
				If sSpecial.Length > 0 Then
					mMoveToTop.Text = "Make " & sWebsite & " the " & sSpecial
				Else
					mMoveToTop.Text = "Move " & sWebsite & " up to #1"
				End If
				mMoveUpOne.Text = "Move " & sWebsite & " up one to #" & (Index).ToString
				mMoveDownOne.Text = "Move " & sWebsite & " down one to #" & (Index + 2).ToString
				mMoveToTop.Visible = bCanMoveUp
				mMoveUpOne.Visible = bCanMoveUpOne
				mMoveDownOne.Visible = bCanMoveDown
				mDeleteSep.Visible = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				mMoveToTop.Enabled = bCanMoveUp
				mMoveUpOne.Enabled = bCanMoveUpOne
				mMoveDownOne.Enabled = bCanMoveDown
				mDeleteSep.Enabled = bCanMoveUp OrElse bCanMoveUpOne OrElse bCanMoveDown
				Me.ShowContextMenu(mPopup, iMouseX, iMouseY)
			End If
		End If
	End Sub


	''' <summary>
	''' Selection changes while the list is hidden are ignored. Picking a real candidate writes it
	''' into the current email, then focus moves into the email editor and the list hides.
	''' </summary>
	Private Sub mListEmailInsert_SelectedIndexChanged(sender As Object, e As EventArgs) Handles mListEmailInsert.SelectedIndexChanged
		On Error Resume Next
		With mListEmailInsert
			If .Visible Then
				Dim sText As String = .Text
				If sText.Length > 0 AndAlso sText <> constNoOptions Then SetEmail(sText)
				conEmail.SetFocusTo(1)
				.Visible = False
			End If
		End With
	End Sub
	''' <summary>
	''' Hides the candidate list as soon as it loses focus.
	''' </summary>
	Private Sub mListEmailInsert_Leave(sender As Object, e As EventArgs) Handles mListEmailInsert.Leave
		On Error Resume Next
		mListEmailInsert.Visible = False
	End Sub
	''' <summary>
	''' Everything after the first "@" of the current trimmed address is appended to the chosen
	''' candidate, which already ends in "@". If the current address has no "@", the whole trimmed
	''' text is appended, so "abc" with the candidate "msmith@" gives "msmith@abc". RefreshData then
	''' redraws the editor.
	''' </summary>
	Private Sub SetEmail(ByVal sEmail As String)
		On Error Resume Next
		Dim sTemp As String = conEmail.ItemObject.Address.Trim
		Dim lIndex As Integer = sTemp.IndexOf("@"c)
		If lIndex >= 0 Then sTemp = sTemp.Substring(lIndex + 1)
		sEmail &= sTemp
		conEmail.ItemObject.Address = sEmail
		conEmail.RefreshData()
	End Sub

	''' <summary>
	''' Branches on the section that opened the menu. Phones use the list index of the active slot,
	''' not the slot number.
	''' </summary>
	Public Sub mDelete_Click(ByVal sender As Object, e As EventArgs) Handles mDelete.Click
		Try
			Select Case mlPopupType
				Case cPopupType_Address
					DeleteAddress(conAddress.ItemIndex)
					conAddress.Focus()
				Case cPopupType_Phone
					DeletePhone(conPhones(conPhones.ActiveItemIndex))
				Case cPopupType_Email
					DeleteEmail(conEmail.ItemIndex)
					conEmail.Focus()
				Case cPopupType_Web
					DeleteWeb(conWeb.ItemIndex)
					conWeb.Focus()
			End Select
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Removes the item, renumbers Order and shows the item now at the same position, or the new
	''' last one. If the list becomes empty, the index becomes -1, and EditAddress clamps it to 0
	''' and adds a fresh blank address. A Nothing list or contact makes the Count test Nothing,
	''' which counts as False.
	''' </summary>
	Private Sub DeleteAddress(ByVal index As Integer)
		Try
			If mContact?.Addresses?.Count > 0 Then
				Dim lCount As Integer = mContact.Addresses.Count
				If index >= 0 AndAlso index < lCount Then
					mContact.Addresses.RemoveAt(index)
					SetAddressOrder()
					If index >= mContact.Addresses.Count Then index = mContact.Addresses.Count - 1
					EditAddress(index)
					CheckCompanyListing()
				End If
			End If
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' A blank phone is appended after the removal, so the list keeps its length as a whole number
	''' of pages. For example, with 8 phones and 4 slots, deleting index 2 shifts indexes 3 to 7 up
	''' by one and leaves a blank at index 7.
	''' </summary>
	Private Sub DeletePhone(ByVal index As Integer)
		Try
			If mContact?.Phones?.Count > 0 Then
				Dim lCount As Integer = mContact.Phones.Count
				If index >= 0 AndAlso index < lCount Then
					mContact.Phones.RemoveAt(index)
					mContact.Phones.Add(NewPhone(mContact.Phones.Count))
					SetPhoneOrder()
					If index >= mContact.Phones.Count Then index = mContact.Phones.Count - 1
					EditPhone(index)
				End If
			End If
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Same as DeleteAddress, but without a CompanyChange event.
	''' </summary>
	Private Sub DeleteEmail(ByVal index As Integer)
		Try
			If mContact?.Emails?.Count > 0 Then
				Dim lCount As Integer = mContact.Emails.Count
				If index >= 0 AndAlso index < lCount Then
					mContact.Emails.RemoveAt(index)
					SetEmailOrder()
					If index >= mContact.Emails.Count Then index = mContact.Emails.Count - 1
					EditEmail(index)
				End If
			End If
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Same as DeleteEmail, for websites.
	''' </summary>
	Private Sub DeleteWeb(ByVal index As Integer)

		Try
			If mContact?.Webs?.Count > 0 Then
				Dim lCount As Integer = mContact.Webs.Count
				If index >= 0 AndAlso index < lCount Then
					mContact.Webs.RemoveAt(index)
					SetWebOrder()
					If index >= mContact.Webs.Count Then index = mContact.Webs.Count - 1
					EditWeb(index)
				End If
			End If
		Catch
			'nop
		End Try

	End Sub

	''' <summary>
	''' Clears the fields of the entry in the section that opened the menu. Phones pass the list
	''' index of the active slot.
	''' </summary>
	Public Sub mClear_Click(sender As Object, e As EventArgs) Handles mClear.Click
		Try
			Select Case mlPopupType
				Case cPopupType_Address
					conAddress.ClearFields(True)
				Case cPopupType_Phone
					conPhones.ClearFields(conPhones(conPhones.ActiveItemIndex), True)
				Case cPopupType_Email
					conEmail.ClearFields(True)
				Case cPopupType_Web
					conWeb.ClearFields(True)
			End Select
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Swaps the current entry with the next one. At the last entry, index + 1 equals Count, and
	''' the swap routine's range check turns the call into a no-op.
	''' </summary>
	Public Sub mMoveDownOne_Click(sender As Object, e As EventArgs) Handles mMoveDownOne.Click
		On Error Resume Next
		Select Case mlPopupType
			Case cPopupType_Address
				Dim index1 As Integer = conAddress.ItemIndex
				SwapItemsAddress(index1, index1 + 1)
				conAddress.Focus()
			Case cPopupType_Phone
				Dim index1 As Integer = conPhones(conPhones.ActiveItemIndex)
				SwapItemsPhone(index1, index1 + 1)
			Case cPopupType_Email
				Dim index1 As Integer = conEmail.ItemIndex
				SwapItemsEmail(index1, index1 + 1)
				conEmail.Focus()
			Case cPopupType_Web
				Dim index1 As Integer = conWeb.ItemIndex
				SwapItemsWeb(index1, index1 + 1)
				conWeb.Focus()
		End Select
	End Sub
	''' <summary>
	''' Swaps with the previous entry. At index 0 the lower index is -1, which the range check
	''' rejects.
	''' </summary>
	Public Sub mMoveUpOne_Click(sender As Object, e As EventArgs) Handles mMoveUpOne.Click
		On Error Resume Next
		Select Case mlPopupType
			Case cPopupType_Address
				Dim index2 As Integer = conAddress.ItemIndex
				SwapItemsAddress(index2 - 1, index2)
				conAddress.Focus()
			Case cPopupType_Phone
				Dim index2 As Integer = conPhones(conPhones.ActiveItemIndex)
				SwapItemsPhone(index2 - 1, index2)
			Case cPopupType_Email
				Dim index2 As Integer = conEmail.ItemIndex
				SwapItemsEmail(index2 - 1, index2)
				conEmail.Focus()
			Case cPopupType_Web
				Dim index2 As Integer = conWeb.ItemIndex
				SwapItemsWeb(index2 - 1, index2)
				conWeb.Focus()
		End Select
	End Sub
	''' <summary>
	''' Promotes the current entry of the section that opened the menu to the first position. The
	''' MoveToFirst functions do nothing for index 0.
	''' </summary>
	Public Sub mMoveToTop_Click(sender As Object, e As EventArgs) Handles mMoveToTop.Click
		On Error Resume Next
		Select Case mlPopupType
			Case cPopupType_Address
				MoveToFirstAddress(conAddress.ItemIndex)
				conAddress.Focus()
			Case cPopupType_Phone
				MoveToFirstPhone(conPhones(conPhones.ActiveItemIndex))
			Case cPopupType_Email
				MoveToFirstEmail(conEmail.ItemIndex)
				conEmail.Focus()
			Case cPopupType_Web
				MoveToFirstWeb(conWeb.ItemIndex)
				conWeb.Focus()
		End Select
	End Sub

	''' <summary>
	''' Rejects equal or out-of-range indexes, then orders them so that index1 is less than index2.
	''' Both items are removed by reference and inserted again at the lower index first, which keeps
	''' index2 valid. For example, A,B,C,D swapped at 1 and 3 gives A,C then A,D,C then A,D,C,B.
	''' </summary>
	Private Sub SwapItemsAddress(ByVal index1 As Integer, ByVal index2 As Integer)
		If mContact?.Addresses?.Count > 1 Then
			Dim lCount As Integer = mContact.Addresses.Count
			If index1 <> index2 AndAlso index1 >= 0 AndAlso index2 >= 0 AndAlso index1 < lCount AndAlso index2 < lCount Then
				If index1 > index2 Then
					Dim iTemp As Integer = index1
					index1 = index2
					index2 = iTemp
				End If
				With mContact.Addresses
					Dim uItem1 = .Item(index1)
					Dim uItem2 = .Item(index2)
					.Remove(uItem1)
					.Remove(uItem2)
					.Insert(index1, uItem2)
					.Insert(index2, uItem1)
				End With
				SetAddressOrder()
				' The editor follows the moved item. On a move down the editor showed index1 and
				' now shows index2, and on a move up it showed index2 and now shows index1.
				If index1 = conAddress.ItemIndex Then
					EditAddress(index2)
				Else
					EditAddress(index1)
				End If
				CheckCompanyListing()
			End If
		End If
	End Sub
	''' <summary>
	''' Same swap for phones. The active slot's list index decides which index to show, and
	''' EditPhone then shows the page that contains it.
	''' </summary>
	Private Sub SwapItemsPhone(ByVal index1 As Integer, ByVal index2 As Integer)
		If mContact?.Phones?.Count > 1 Then
			Dim lCount As Integer = mContact.Phones.Count
			If index1 <> index2 AndAlso index1 >= 0 AndAlso index2 >= 0 AndAlso index1 < lCount AndAlso index2 < lCount Then
				If index1 > index2 Then
					Dim iTemp As Integer = index1
					index1 = index2
					index2 = iTemp
				End If
				With mContact.Phones
					Dim uItem1 = .Item(index1)
					Dim uItem2 = .Item(index2)
					.Remove(uItem1)
					.Remove(uItem2)
					.Insert(index1, uItem2)
					.Insert(index2, uItem1)
				End With
				SetPhoneOrder()
				If index1 = conPhones(conPhones.ActiveItemIndex) Then
					EditPhone(index2)
				Else
					EditPhone(index1)
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Same swap for emails, without a CompanyChange event.
	''' </summary>
	Private Sub SwapItemsEmail(ByVal index1 As Integer, ByVal index2 As Integer)
		If mContact?.Emails?.Count > 1 Then
			Dim lCount As Integer = mContact.Emails.Count
			If index1 <> index2 AndAlso index1 >= 0 AndAlso index2 >= 0 AndAlso index1 < lCount AndAlso index2 < lCount Then
				If index1 > index2 Then
					Dim iTemp As Integer = index1
					index1 = index2
					index2 = iTemp
				End If
				With mContact.Emails
					Dim uItem1 = .Item(index1)
					Dim uItem2 = .Item(index2)
					.Remove(uItem1)
					.Remove(uItem2)
					.Insert(index1, uItem2)
					.Insert(index2, uItem1)
				End With
				SetEmailOrder()
				If index1 = conEmail.ItemIndex Then
					EditEmail(index2)
				Else
					EditEmail(index1)
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Same swap for websites.
	''' </summary>
	Private Sub SwapItemsWeb(ByVal index1 As Integer, ByVal index2 As Integer)
		If mContact?.Webs?.Count > 1 Then
			Dim lCount As Integer = mContact.Webs.Count
			If index1 <> index2 AndAlso index1 >= 0 AndAlso index2 >= 0 AndAlso index1 < lCount AndAlso index2 < lCount Then
				If index1 > index2 Then
					Dim iTemp As Integer = index1
					index1 = index2
					index2 = iTemp
				End If
				With mContact.Webs
					Dim uItem1 = .Item(index1)
					Dim uItem2 = .Item(index2)
					.Remove(uItem1)
					.Remove(uItem2)
					.Insert(index1, uItem2)
					.Insert(index2, uItem1)
				End With
				SetWebOrder()
				If index1 = conWeb.ItemIndex Then
					EditWeb(index2)
				Else
					EditWeb(index1)
				End If
			End If
		End If
	End Sub


	''' <summary>
	''' Lays out two columns: addresses on the left, and phones, websites and emails stacked on the
	''' right. While the control is visible, layout is suspended on it and on every child, then
	''' resumed in reverse at the end, so the many SetBounds calls are applied in one pass.
	''' </summary>
	Private Sub apiContactDataThin_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		On Error Resume Next
		Dim bUpdating As Boolean = Me.Visible
		If bUpdating Then
			Me.SuspendLayout()
			Me.SuspendLayout()
			dropAddress.SuspendLayout()
			cmdAddress.SuspendLayout()
			cmdAddressPrev.SuspendLayout()
			cmdAddressNext.SuspendLayout()
			conAddress.SuspendLayout()
			dropPhones.SuspendLayout()
			cmdPhones.SuspendLayout()
			cmdPhonesPrev.SuspendLayout()
			cmdPhonesNext.SuspendLayout()
			conPhones.SuspendLayout()
			dropWeb.SuspendLayout()
			cmdWeb.SuspendLayout()
			cmdWebPrev.SuspendLayout()
			cmdWebNext.SuspendLayout()
			conWeb.SuspendLayout()
			dropEmail1.SuspendLayout()
			dropEmail2.SuspendLayout()
			cmdEmail.SuspendLayout()
			cmdEmailPrev.SuspendLayout()
			cmdEmailNext.SuspendLayout()
			conEmail.SuspendLayout()
		End If

		' The left column takes 45.5% of the client width, then comes a 15-pixel gap, and the
		' right column takes the rest. A width of 800 gives 364 and 421.
		Dim rWid1 As Integer = CInt(Me.ClientRectangle.Width * 0.455)
		Dim rPad1 As Integer = 15
		Dim rWid2 As Integer = Me.ClientRectangle.Width - rWid1 - rPad1
		Dim rOwner As Integer = 0
		Dim rOwnerTop As Integer = 0
		Dim rLeft As Integer = rOwner
		Dim rTop As Integer = rOwnerTop

		' With only X and Y specified, the zero width and height are ignored, so the button keeps
		' its designed size.
		dropAddress.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += dropAddress.Width
		' The title button fills whatever the drop, previous and next buttons leave in the column.
		' Refresh repaints it at the new width, which matters because EditAddress sizes the
		' caption with CanDrawText.
		Dim lWid As Integer = rWid1 - dropAddress.Width - cmdAddressPrev.Width - cmdAddressNext.Width
		cmdAddress.SetBounds(rLeft, rTop, lWid, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
		cmdAddress.Refresh()
		rLeft += lWid
		cmdAddressPrev.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += cmdAddressPrev.Width
		cmdAddressNext.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft = rOwner
		rTop += dropAddress.Height
		lWid = rWid1
		' The editor gets the full column width and a height of 10, and its MinHeight is then read
		' to place what follows.
		conAddress.SetBounds(rLeft, rTop, lWid, 10)
		Dim lHei As Integer = conAddress.MinHeight
		mlMinHeight = rTop + lHei

		rOwner = rWid1 + rPad1
		rOwnerTop = 0
		rLeft = rOwner
		rTop = rOwnerTop

		dropPhones.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += dropPhones.Width
		lWid = rWid2 - dropPhones.Width - cmdPhonesPrev.Width - cmdPhonesNext.Width
		cmdPhones.SetBounds(rLeft, rTop, lWid, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
		cmdPhones.Refresh()
		rLeft += lWid
		cmdPhonesPrev.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += cmdPhonesPrev.Width
		cmdPhonesNext.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft = rOwner
		rTop += dropPhones.Height
		lWid = rWid2
		conPhones.SetBounds(rLeft, rTop, lWid, 10)
		lHei = conPhones.MinHeight
		' The websites section starts 8 pixels below the bottom of the phones editor.
		rOwnerTop = rTop + lHei + 8

		rLeft = rOwner
		rTop = rOwnerTop
		dropWeb.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += dropWeb.Width
		lWid = rWid2 - dropWeb.Width - cmdWebPrev.Width - cmdWebNext.Width
		cmdWeb.SetBounds(rLeft, rTop, lWid, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
		cmdWeb.Refresh()
		rLeft += lWid
		cmdWebPrev.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += cmdWebPrev.Width
		cmdWebNext.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft = rOwner
		rTop += dropWeb.Height
		lWid = rWid2
		conWeb.SetBounds(rLeft, rTop, lWid, 10)
		lHei = conWeb.MinHeight
		rOwnerTop = rTop + lHei + 8

		rLeft = rOwner
		rTop = rOwnerTop
		' The email header has two drop buttons side by side, so the title button loses both of
		' their widths.
		dropEmail1.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft = rOwner + dropEmail1.Width
		dropEmail2.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += dropEmail2.Width
		lWid = rWid2 - dropEmail1.Width - dropEmail2.Width - cmdEmailPrev.Width - cmdEmailNext.Width
		cmdEmail.SetBounds(rLeft, rTop, lWid, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
		cmdEmail.Refresh()
		rLeft += lWid
		cmdEmailPrev.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft += cmdEmailPrev.Width
		cmdEmailNext.SetBounds(rLeft, rTop, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		rLeft = rOwner
		rTop += dropEmail1.Height
		lWid = rWid2
		conEmail.SetBounds(rLeft, rTop, lWid, 10)
		lHei = conEmail.MinHeight
		' MinHeight is the greater of the address column's bottom and the e-mail section's bottom.
		' Height is set to it on every resize unless the container docks the control, whose layout
		' sets the height back (under Mono the two would resize each other without end).
		If mlMinHeight < rTop + lHei Then mlMinHeight = rTop + lHei
		If Me.Dock = DockStyle.None Then Me.Height = mlMinHeight

		If bUpdating Then
			dropAddress.ResumeLayout()
			cmdAddress.ResumeLayout()
			cmdAddressPrev.ResumeLayout()
			cmdAddressNext.ResumeLayout()
			conAddress.ResumeLayout()
			dropPhones.ResumeLayout()
			cmdPhones.ResumeLayout()
			cmdPhonesPrev.ResumeLayout()
			cmdPhonesNext.ResumeLayout()
			conPhones.ResumeLayout()
			dropWeb.ResumeLayout()
			cmdWeb.ResumeLayout()
			cmdWebPrev.ResumeLayout()
			cmdWebNext.ResumeLayout()
			conWeb.ResumeLayout()
			dropEmail1.ResumeLayout()
			dropEmail2.ResumeLayout()
			cmdEmail.ResumeLayout()
			cmdEmailPrev.ResumeLayout()
			cmdEmailNext.ResumeLayout()
			conEmail.ResumeLayout()
			Me.ResumeLayout()
			Me.ResumeLayout()
		End If

		' Raised even when the control is hidden and the suspend/resume steps were skipped.
		RaiseEvent Resize(Me, e)
	End Sub

	''' <summary>
	''' Returns 0 when all four sections are shown, -1 for a Nothing contact and -3 for an
	''' unexpected error. Otherwise it returns the first non-zero code from the Edit functions,
	''' which stops the remaining sections. The reference is stored and not copied, so edits made
	''' here change the caller's object.
	''' </summary>
	Public Function ShowData(ByRef uContact As Contact.EditGetResult) As Integer
		Dim lRet As Integer
		On Error GoTo Trap

		mContact = uContact
		If mContact Is Nothing Then
			lRet = -1
		End If

		If lRet = 0 Then lRet = EditAddress(0)
		If lRet = 0 Then lRet = EditPhone(0)
		If lRet = 0 Then lRet = EditEmail(0)
		If lRet = 0 Then lRet = EditWeb(0)

EarlyExit:
		On Error Resume Next
		ShowData = lRet
		Exit Function

Trap:
		lRet = -3
		Resume EarlyExit
	End Function

	''' <summary>
	''' Shows the address at index. Return codes are -1 with no contact, -613 at the limit, -614
	''' when the last address is still empty, -101 on an exception, or else the sub-editor's
	''' ShowData result. Every pass that reaches the end of the With block raises NewMessage, with
	''' an empty text when nothing went wrong.
	''' </summary>
	Private Function EditAddress(ByVal index As Integer) As Integer
		Dim lRet As Integer
		Try
			If mContact Is Nothing Then
				EditAddress = -1
				Exit Function
			End If
			If mContact.Addresses Is Nothing Then mContact.Addresses = New List(Of Contact.AddressItem)

			Dim sMessage As String = ""
			With mContact.Addresses
				'nothing should leave this routine except lRet and sMessage unless AddressItem is added/edited
				Dim m As apiContactAddressThin = conAddress
				Dim cPrev As rbButtonThin = cmdAddressPrev
				Dim cNext As rbButtonThin = cmdAddressNext
				Dim cTitle As rbButtonThin = cmdAddress
				Const constSingular As String = "Address"
				Const constPlural As String = "Addresses"
				Const constSpTitle As String = "Mailing Address"
				Const constSpButton As String = "Set to Mailing Address"

				Dim uItem As Contact.AddressItem = Nothing

				If index < 0 Then index = 0
				Dim lCount As Integer = .Count

				' An index past the end always becomes a new item at lCount, not at the requested
				' position, so asking for 10 with 3 addresses appends at index 3.
				If lCount > index Then
					uItem = .Item(index)
				Else
					' 50 is the upper bound on the number of addresses.
					If lCount >= 50 Then
						' !!! MANUAL MAX
						sMessage = "You have reached the limit on " & constPlural.ToLower & "."
						' The empty-last check applies only when the editor is on the last item.
						' With 3 addresses, the editor on index 2 and index 2 empty, Next returns
						' -614 and shows the message.
						lRet = -613
					ElseIf lCount > 0 AndAlso m.ItemIndex = lCount - 1 Then
						'nothing should leave this block unless an AddressItem is added
						uItem = .Item(lCount - 1)
						If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyAddress(uItem, False) Then
							sMessage = "You must enter data for this " & constSingular.ToLower & " before adding a new one."
							lRet = -614
						End If
					End If
					If lRet = 0 Then
						index = lCount
						lCount += 1
						uItem = NewAddress(index)
						.Add(uItem)
					End If
				End If
				If lRet = 0 Then
					' The sub-editor is read-only without CanEditInfo. ItemIndex is set afterward,
					' and the Next, Prev, Delete and Move handlers read it to learn the position.
					lRet = m.ShowData(uItem, Not mContact.Rights.CanEditInfo)
					m.ItemIndex = index
				End If

				If lRet = 0 Then
					Dim sText As String
					' Index 0 is captioned "Mailing Address" and later ones "Address #n". The
					' suffix " - Set to Mailing Address" is added only if CanDrawText says it
					' fits, for example "Address #3 - Set to Mailing Address". Clicking the title
					' calls MoveToFirstAddress, which matches that label.
					If index > 0 Then
						sText = constSingular & " #" & (index + 1).ToString
					ElseIf constSpTitle.Length > 0 Then
						sText = constSpTitle
					Else
						sText = constSingular
					End If
					If index > 0 AndAlso constSpButton.Length > 0 AndAlso cTitle.CanDrawText(sText & " - " & constSpButton) Then
						sText &= " - " & constSpButton
					End If
					cTitle.Caption() = sText
					cPrev.Enabled = (index > 0)
					cNext.Enabled = (lCount > index - 1)
				End If

				RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMessage))
			End With

		Catch Ex As Exception
			lRet = -101
		End Try
		Return lRet
	End Function
	''' <summary>
	''' Same flow as EditAddress for emails, with index 0 captioned "Default Email".
	''' </summary>
	Private Function EditEmail(ByVal index As Integer) As Integer
		Dim lRet As Integer
		Try
			If mContact Is Nothing Then
				EditEmail = -1
				Exit Function
			End If
			If mContact.Emails Is Nothing Then mContact.Emails = New List(Of Contact.EmailItem)

			Dim sMessage As String = ""
			With mContact.Emails
				'nothing should leave this routine except lRet and sMessage unless EmailItem is added/edited
				Dim m As apiContactEmailThin = conEmail
				Dim cPrev As rbButtonThin = cmdEmailPrev
				Dim cNext As rbButtonThin = cmdEmailNext
				Dim cTitle As rbButtonThin = cmdEmail
				Const constSingular As String = "Email"
				Const constPlural As String = "Emails"
				Const constSpTitle As String = "Default Email"
				Const constSpButton As String = "Set to Default Email"

				Dim uItem As Contact.EmailItem = Nothing

				If index < 0 Then index = 0
				Dim lCount As Integer = .Count

				If lCount > index Then
					uItem = .Item(index)
				Else
					If lCount >= 50 Then
						' !!! MANUAL MAX
						sMessage = "You have reached the limit on " & constPlural.ToLower & "."
						lRet = -613
					ElseIf lCount > 0 AndAlso m.ItemIndex = lCount - 1 Then
						'nothing should leave this block unless an EmailItem is added
						uItem = .Item(lCount - 1)
						If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyEmail(uItem, False) Then
							sMessage = "You must enter data for this " & constSingular.ToLower & " before adding a new one."
							lRet = -614
						End If
					End If
					If lRet = 0 Then
						index = lCount
						lCount += 1
						uItem = NewEmail(index)
						.Add(uItem)
					End If
				End If
				If lRet = 0 Then
					lRet = m.ShowData(uItem, Not mContact.Rights.CanEditInfo)
					m.ItemIndex = index
				End If

				If lRet = 0 Then
					Dim sText As String
					If index > 0 Then
						sText = constSingular & " #" & (index + 1).ToString
					ElseIf constSpTitle.Length > 0 Then
						sText = constSpTitle
					Else
						sText = constSingular
					End If
					If index > 0 AndAlso constSpButton.Length > 0 AndAlso cTitle.CanDrawText(sText & " - " & constSpButton) Then
						sText &= " - " & constSpButton
					End If
					cTitle.Caption() = sText
					cPrev.Enabled = (index > 0)
					cNext.Enabled = (lCount > index - 1)
				End If

				RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMessage))
			End With

		Catch Ex As Exception
			lRet = -101
		End Try
		Return lRet
	End Function
	''' <summary>
	''' Same flow for websites. Both special strings are empty, so index 0 is captioned "Website"
	''' and no suffix is added.
	''' </summary>
	Private Function EditWeb(ByVal index As Integer) As Integer

		Dim lRet As Integer
		Try
			If mContact Is Nothing Then
				EditWeb = -1
				Exit Function
			End If
			If mContact.Webs Is Nothing Then mContact.Webs = New List(Of Contact.WebItem)

			Dim sMessage As String = ""
			With mContact.Webs
				'nothing should leave this routine except lRet and sMessage unless WebItem is added/edited
				Dim m As apiContactWebThin = conWeb
				Dim cPrev As rbButtonThin = cmdWebPrev
				Dim cNext As rbButtonThin = cmdWebNext
				Dim cTitle As rbButtonThin = cmdWeb
				Const constSingular As String = "Website"
				Const constPlural As String = "Websites"
				Const constSpTitle As String = ""
				Const constSpButton As String = ""

				Dim uItem As Contact.WebItem = Nothing

				If index < 0 Then index = 0
				Dim lCount As Integer = .Count

				If lCount > index Then
					uItem = .Item(index)
				Else
					If lCount >= 50 Then
						' !!! MANUAL MAX
						sMessage = "You have reached the limit on " & constPlural.ToLower & "."
						lRet = -613
					ElseIf lCount > 0 AndAlso m.ItemIndex = lCount - 1 Then
						'nothing should leave this block unless an WebItem is added
						uItem = .Item(lCount - 1)
						If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyWeb(uItem, False) Then
							sMessage = "You must enter data for this " & constSingular.ToLower & " before adding a new one."
							lRet = -614
						End If
					End If
					If lRet = 0 Then
						index = lCount
						lCount += 1
						uItem = NewWeb(index)
						.Add(uItem)
					End If
				End If
				If lRet = 0 Then
					lRet = m.ShowData(uItem, Not mContact.Rights.CanEditInfo)
					m.ItemIndex = index
				End If

				If lRet = 0 Then
					Dim sText As String
					If index > 0 Then
						sText = constSingular & " #" & (index + 1).ToString
					ElseIf constSpTitle.Length > 0 Then
						sText = constSpTitle
					Else
						sText = constSingular
					End If
					If index > 0 AndAlso constSpButton.Length > 0 AndAlso cTitle.CanDrawText(sText & " - " & constSpButton) Then
						sText &= " - " & constSpButton
					End If
					cTitle.Caption() = sText
					cPrev.Enabled = (index > 0)
					cNext.Enabled = (lCount > index - 1)
				End If

				RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMessage))
			End With

		Catch Ex As Exception
			lRet = -101
		End Try
		Return lRet
	End Function
	''' <summary>
	''' Phones are shown a page at a time, one item per slot of conPhones. The list is always padded
	''' to whole pages, and each slot records its list index, which the rest of this control reads
	''' through conPhones(slot). Return codes match those of EditAddress.
	''' </summary>
	Private Function EditPhone(ByVal index As Integer) As Integer

		Dim lRet As Integer
		Dim lTopIndex As Integer
		Try
			If mContact Is Nothing Then
				EditPhone = -1
				Exit Function
			End If
			If mContact.Phones Is Nothing Then mContact.Phones = New List(Of Contact.PhoneItem)

			Dim sMessage As String = ""
			With mContact.Phones
				'nothing should leave this routine except lRet and sMessage unless PhoneItem is added/edited
				Dim m As apiContactPhonesThin = conPhones
				Dim cPrev As rbButtonThin = cmdPhonesPrev
				Dim cNext As rbButtonThin = cmdPhonesNext
				Dim cTitle As rbButtonThin = cmdPhones
				Const constSingular As String = "Phone"
				Const constPlural As String = "Phone Numbers"

				If index < 0 Then index = 0
				Dim lMaxDisplayCount As Integer = m.MaxDisplayCount
				Dim lCount As Integer = .Count
				' Pads the list to a multiple of MaxDisplayCount, with at least one page. With 4
				' slots, 5 phones gain 3 blanks to make 8, and an empty list gains 4.
				' NewPhone(lCount) gives each blank an Order equal to its position.
				Dim lMod As Integer = lCount Mod lMaxDisplayCount

				If lMod > 0 OrElse lCount = 0 Then
					For i As Integer = lMod To lMaxDisplayCount - 1
						.Add(NewPhone(lCount))
						lCount += 1
					Next i
				End If

				' Past the end, the limit is 15 pages. A new page is refused if the last slot
				' already shows the final list index and the last phone is empty. Otherwise a full
				' page of blanks is added and index points to its first entry.
				If lCount <= index Then
					If lCount >= 15 * lMaxDisplayCount Then
						' !!! MANUAL MAX
						sMessage = "You have reached the limit on phone numbers."
						lRet = -613
					ElseIf lCount > 0 AndAlso m(lMaxDisplayCount - 1) >= lCount - 1 AndAlso Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyPhone(.Item(lCount - 1), False) Then
						'nothing should leave this block unless any PhoneItem is added
						sMessage = "You must enter data for these phone numbers before adding a new one."
						lRet = -614
					End If
					If lRet = 0 Then
						index = lCount
						For i As Integer = 0 To lMaxDisplayCount - 1
							.Add(NewPhone(lCount))
							lCount += 1
						Next
					End If
				End If

				If lRet = 0 Then
					' The page start is index rounded down to a multiple of the page size, so
					' index 6 with 4 slots starts at 4. The loop stops at the first slot whose
					' ShowData fails.
					lTopIndex = index - (index Mod lMaxDisplayCount)
					Dim bReadOnly As Boolean = Not mContact.Rights.CanEditInfo
					For i As Integer = 0 To lMaxDisplayCount - 1
						Dim uItem As Contact.PhoneItem = .Item(lTopIndex + i)
						lRet = m.ShowData(i, uItem, bReadOnly)
						If lRet <> 0 Then Exit For
						m(i) = lTopIndex + i
					Next
				End If

				If lRet = 0 Then
					Dim sText As String = constPlural
					' Pages after the first carry a range, such as "Phone Numbers #5-8". Next
					' stays enabled because asking past the end adds a page. Focus goes to the
					' requested slot within the page.
					If index > lMaxDisplayCount - 1 Then sText = sText & " #" & (lTopIndex + 1).ToString & "-" & (lTopIndex + lMaxDisplayCount).ToString
					cTitle.Caption() = sText
					cPrev.Enabled = index > lMaxDisplayCount - 1
					cNext.Enabled = True
					m.SetFocusToType(index - lTopIndex)
				End If

				RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMessage))
			End With

		Catch Ex As Exception
			lRet = -101
		End Try
		Return lRet
	End Function

	''' <summary>
	''' Clicking the address title promotes the current address to the first position and passes any
	''' refusal text on to the host.
	''' </summary>
	Private Sub cmdAddress_Click(sender As Object, e As EventArgs) Handles cmdAddress.Click
		Try
			Dim sMsg As String = MoveToFirstAddress(conAddress.ItemIndex)
			conAddress.Focus()
			RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMsg))
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Needs edit rights and an index from 1 to Count - 1. The item is moved, not swapped, so
	''' A,B,C,D with index 2 becomes C,A,B,D. The Order values are renumbered, index 0 is shown and
	''' CompanyChange is raised. IsEmptyAddress is called here with True, not the False used
	''' elsewhere.
	''' </summary>
	Private Function MoveToFirstAddress(ByVal index As Integer) As String
		Dim sMessage As String = ""
		If mContact?.Addresses?.Count > 0 AndAlso mContact?.Rights?.CanEditInfo Then
			With mContact.Addresses
				Dim lCount As Integer = .Count
				If index > 0 AndAlso index < lCount Then
					Dim uItem As Contact.AddressItem = .Item(index)

					If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyAddress(uItem, True) Then
						sMessage = "You must enter an Address address before making it the default Address."
					Else
						Dim uTemp As Contact.AddressItem = .Item(0)
						.Remove(uItem)
						.Insert(0, uItem)
						SetAddressOrder()

						EditAddress(0)

						CheckCompanyListing()
					End If

				End If
			End With
		End If
		Return sMessage
	End Function

	''' <summary>
	''' Clicking the email title promotes the current email and forwards the returned text.
	''' </summary>
	Private Sub cmdEmail_Click(sender As Object, e As EventArgs) Handles cmdEmail.Click
		Try
			Dim sMsg As String = MoveToFirstEmail(conEmail.ItemIndex)
			conEmail.Focus()
			RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMsg))
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Same move-to-front as MoveToFirstAddress, for emails, without a CompanyChange event.
	''' </summary>
	Private Function MoveToFirstEmail(ByVal index As Integer) As String
		Dim sMessage As String = ""
		If mContact?.Emails?.Count > 0 AndAlso mContact?.Rights?.CanEditInfo Then
			With mContact.Emails
				Dim lCount As Integer = .Count
				If index > 0 AndAlso index < lCount Then
					Dim uItem As Contact.EmailItem = .Item(index)

					If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyEmail(uItem, True) Then
						sMessage = "You must enter an email address before making it the default email."
					Else
						Dim uTemp As Contact.EmailItem = .Item(0)
						.Remove(uItem)
						.Insert(0, uItem)
						SetEmailOrder()

						EditEmail(0)

					End If

				End If
			End With
		End If
		Return sMessage
	End Function

	''' <summary>
	''' Same move-to-front for websites.
	''' </summary>
	Private Function MoveToFirstWeb(ByVal index As Integer) As String
		Dim sMessage As String = ""
		If mContact?.Webs?.Count > 0 AndAlso mContact?.Rights?.CanEditInfo Then
			With mContact.Webs
				Dim lCount As Integer = .Count
				If index > 0 AndAlso index < lCount Then
					Dim uItem As Contact.WebItem = .Item(index)

					If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyWeb(uItem, True) Then
						sMessage = "You must enter an website before making it the default website."
					Else
						Dim uTemp As Contact.WebItem = .Item(0)
						.Remove(uItem)
						.Insert(0, uItem)
						SetWebOrder()

						EditWeb(0)

					End If

				End If
			End With
		End If
		Return sMessage
	End Function

	''' <summary>
	''' Clicking the phones title promotes the phone in the active slot, using its list index.
	''' </summary>
	Private Sub cmdPhones_Click(sender As Object, e As EventArgs) Handles cmdPhones.Click
		Try
			Dim sMsg As String = MoveToFirstPhone(conPhones(conPhones.ActiveItemIndex))
			RaiseEvent NewMessage(Me, New NewMessageEventArgs(sMsg))
		Catch
			'nop
		End Try
	End Sub
	''' <summary>
	''' Same move-to-front for phones. EditPhone(0) then shows the first page.
	''' </summary>
	Private Function MoveToFirstPhone(ByVal index As Integer) As String
		Dim sMessage As String = ""
		If mContact?.Phones?.Count > 0 AndAlso mContact?.Rights?.CanEditInfo Then
			With mContact.Phones
				Dim lCount As Integer = .Count
				If index > 0 AndAlso index < lCount Then
					Dim uItem As Contact.PhoneItem = .Item(index)

					If Api.ModelsEx.ContactEditGetEmptyEx.IsEmptyPhone(uItem, True) Then
						sMessage = "You must enter a phone number before making it the default."
					Else
						Dim uTemp As Contact.PhoneItem = .Item(0)
						.Remove(uItem)
						.Insert(0, uItem)
						SetPhoneOrder()

						EditPhone(0)
					End If

				End If
			End With
		End If
		Return sMessage
	End Function

	''' <summary>
	''' Rewrites each Order to the item's list position, 0 to n-1, so Order matches the list after
	''' every removal or insertion.
	''' </summary>
	Private Sub SetAddressOrder()
		If mContact?.Addresses?.Count > 0 Then
			Dim iCount As Integer
			For Each uTemp As Contact.AddressItem In mContact.Addresses
				uTemp.Order = iCount
				iCount += 1
			Next
		End If
	End Sub
	Private Sub SetPhoneOrder()
		If mContact?.Phones?.Count > 0 Then
			Dim iCount As Integer
			For Each uTemp As Contact.PhoneItem In mContact.Phones
				uTemp.Order = iCount
				iCount += 1
			Next
		End If
	End Sub
	Private Sub SetEmailOrder()
		If mContact?.Emails?.Count > 0 Then
			Dim iCount As Integer
			For Each uTemp As Contact.EmailItem In mContact.Emails
				uTemp.Order = iCount
				iCount += 1
			Next
		End If
	End Sub
	Private Sub SetWebOrder()
		If mContact?.Webs?.Count > 0 Then
			Dim iCount As Integer
			For Each uTemp As Contact.WebItem In mContact.Webs
				uTemp.Order = iCount
				iCount += 1
			Next
		End If
	End Sub

	''' <summary>
	''' A new blank address whose fields are empty strings. Its Order is the position where the
	''' caller adds it.
	''' </summary>
	Private Function NewAddress(ByVal order As Integer) As Contact.AddressItem
		Dim uTemp As New Contact.AddressItem()
		uTemp.RecordID = ""
		uTemp.Order = order
		uTemp.Type = ""
		uTemp.Position = ""
		uTemp.Company = ""
		uTemp.Dept = ""
		uTemp.StreetA = ""
		uTemp.StreetB = ""
		uTemp.City = ""
		uTemp.State = ""
		uTemp.Zip = ""
		uTemp.Country = ""
		uTemp.County = ""
		Return uTemp
	End Function
	Private Function NewEmail(ByVal order As Integer) As Contact.EmailItem
		Dim uTemp As New Contact.EmailItem()
		uTemp.RecordID = ""
		uTemp.Order = order
		uTemp.Type = ""
		uTemp.Address = ""
		Return uTemp
	End Function
	Private Function NewWeb(ByVal order As Integer) As Contact.WebItem
		Dim uTemp As New Contact.WebItem()
		uTemp.RecordID = ""
		uTemp.Order = order
		uTemp.Type = ""
		uTemp.Address = ""
		Return uTemp
	End Function
	''' <summary>
	''' A blank phone, used both for page padding and for refilling the page after a delete.
	''' </summary>
	Private Function NewPhone(ByVal order As Integer) As Contact.PhoneItem
		Dim uTemp As New Contact.PhoneItem()
		uTemp.RecordID = ""
		uTemp.Order = order
		uTemp.Type = ""
		uTemp.Country = ""
		uTemp.AreaCode = ""
		uTemp.Number = ""
		uTemp.Extension = ""
		Return uTemp
	End Function
End Class
End Namespace
