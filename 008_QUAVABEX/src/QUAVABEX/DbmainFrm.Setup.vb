' Prepares the main phone book form: it fills fixed combo box and tab contents, adds overlaid
' folder icons, and then runs a chained initialization that loads user data, settings, categories,
' folders and fields from the API before drawing the search results. Each initialization step runs
' only while iReturn is still 0, so the first failure skips every later step. The category tree
' handlers keep the chosen category IDs on dropCat as a space-separated list in StringData1 and a
' count in StringData2. Progress text goes to the centered cmdMessage overlay, which MessageShow
' or MessageUpdate shows and MessageHide hides.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Collections.Generic

Namespace QUAVABEX
Partial Class DbmainFrm
	Inherits System.Windows.Forms.Form
''' <summary>
''' Runs only when the category tree shows checkboxes. A node whose Name is not a valid, non-null
''' GUID acts as an exclusive option: checking it unchecks the other checked root nodes and clears
''' dropCat. Checking a category node adds its ID and raises the count, and unchecking it removes
''' the ID. On Error Resume Next means a failing step is skipped rather than ending the handler.
''' </summary>
Private Sub tvCat_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCat.AfterCheck
	On Error Resume Next

	Dim bNode As TreeNode
	Dim sSelectedCatID As String
	Dim sSelected As String
	Dim i As Integer

	bNode = e.Node
	If tvCat.CheckBoxes AndAlso bNode IsNot Nothing Then
		sSelectedCatID = bNode.Name
		sSelected = ""
		If AccGuidHelper.IsValidGuidAndNotNullGuid(sSelectedCatID, "B") = False Then
			'the non-options select
			If bNode.Checked = True Then
				'if a top level option is selected unselect all others
				For Each cNode As TreeNode In tvCat.Nodes
					' Only root-level nodes are visited. Unchecking a category node here raises
					' AfterCheck again for that node and runs the removal branch, and the
					' dropCat.Clear that follows resets whatever is left.
					If (bNode.Name <> cNode.Name) Then
						If (cNode.Checked = True) Then
							'this will uncheck the other checked based on the reord id
							cNode.Checked = False
						End If
					End If
				Next
				'unselect selected categories if any are selected
				dropCat.Clear()
			End If
		ElseIf bNode.Checked = True Then
			'selected categories 
			sSelected = dropCat.StringData1

			' Contains is a substring test on the joined list. For example, "{A} {B}" plus a new
			' "{C}" becomes "{A} {B} {C}" and the count goes from "2" to "3". Trim drops the
			' leading space when the list started empty.
			If (sSelected.Contains(sSelectedCatID) = False) Then
				'if category not already included, add it and increment count
				dropCat.StringData1 = (sSelected & Chr(32) & sSelectedCatID).Trim
				' Val of an empty StringData2 gives 0, so the first selection sets the count to 1.
				dropCat.StringData2 = (CInt(Val(dropCat.StringData2)) + 1).ToString
				dropCat.Text = ("< " & dropCat.StringData2 & " selected >")
			End If
			'show none are selected
			tvCat.Nodes("{00000000-0000-0000-0000-000000000000}").Checked = False
		Else
			sSelected = dropCat.StringData1
			' Cutting an ID out of the middle leaves two spaces between its neighbours, which the
			' Replace collapses. For example, removing "{B}" from "{A} {B} {C}" gives "{A}  {C}"
			' and then "{A} {C}".
			i = sSelected.IndexOf(sSelectedCatID)
			If (i >= 0) Then
				'if category already included, remove it and decrement count
				sSelected = (sSelected.Substring(0, i) & sSelected.Substring(i + sSelectedCatID.Length)).Trim
				dropCat.StringData1 = sSelected.Replace("  ", Space(1))
				i = CInt(Val(dropCat.StringData2))
				' If the count would fall to 0, Clear resets the text and data instead of showing
				' "< 0 selected >".
				If (i > 1) Then
					dropCat.StringData2 = (i - 1).ToString
					dropCat.Text = ("< " & dropCat.StringData2 & " selected >")
				Else
					dropCat.Clear()
				End If
			End If

		End If

	End If
	' The tag is reset after every check change, including when CheckBoxes is off and nothing else
	' ran.
	tvCat.Tag = ""
End Sub
''' <summary>
''' In single-select mode the selected node replaces dropCat's text and ID, and the count is emptied
''' because only one category applies. No selection, or a non-category node, clears dropCat.
''' </summary>
Private Sub tvCat_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCat.AfterSelect
	If Not tvCat.CheckBoxes Then
		Dim sSelectedCatID As String = ""
		If tvCat.SelectedNode IsNot Nothing Then
			sSelectedCatID = tvCat.SelectedNode.Name
		End If

		If AccGuidHelper.IsValidGuidAndNotNullGuid(sSelectedCatID, "B") = False Then
			dropCat.Clear()
			Exit Sub
		Else
			dropCat.Text = tvCat.SelectedNode.Text
			dropCat.StringData1 = sSelectedCatID
			dropCat.StringData2 = ""
		End If
	End If
End Sub
''' <summary>
''' The timer is disabled before the call, so each StartCalendarDelayed arms exactly one
''' StartCalendar run.
''' </summary>
Private Sub TimerStartCalendar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerStartCalendar.Tick
	TimerStartCalendar.Enabled = False
	AccAppHelper.StartCalendar(mbStartCalendarMinimized)
End Sub
''' <summary>
''' Stores the minimized flag and arms a 100 ms timer. The calendar then starts from the timer tick,
''' after the current event handling has returned.
''' </summary>
Public Sub StartCalendarDelayed(Optional ByVal bMinimized As Boolean = False)
	mbStartCalendarMinimized = bMinimized
	TimerStartCalendar.Interval = 100
	TimerStartCalendar.Enabled = True
End Sub
''' <summary>
''' Centers the message on the form's scaled size. Passing only X and Y to SetBounds moves the
''' control without resizing it. Refreshing the whole form lets the message appear during long
''' synchronous work.
''' </summary>
Public Sub MessageShow(ByVal sMessage As String)

	'
	'DisplayMessageOn output to indicate what to wait
	'
	On Error Resume Next

	cmdMessage.Text = sMessage

	cmdMessage.SetBounds((GDIForm.ScaleWidth(Me) - cmdMessage.Width) \ 2, (GDIForm.ScaleHeight(Me) - cmdMessage.Height) \ 2, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
	cmdMessage.BringToFront()
	cmdMessage.Visible = True
	Refresh()

End Sub
''' <summary>
''' Same placement as MessageShow, but it repaints only cmdMessage, which is cheaper for the
''' repeated progress steps in InitializePB.
''' </summary>
Public Sub MessageUpdate(ByVal sMessage As String)

	'
	'DisplayMessageOn output to indicate what to wait
	'
	On Error Resume Next

	cmdMessage.Text = sMessage

	cmdMessage.SetBounds((GDIForm.ScaleWidth(Me) - cmdMessage.Width) \ 2, (GDIForm.ScaleHeight(Me) - cmdMessage.Height) \ 2, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
	cmdMessage.BringToFront()
	cmdMessage.Visible = True
	cmdMessage.Refresh()

End Sub
Public Sub MessageHide()

	'
	'Send DisplayMessageOff to output
	'
	On Error Resume Next

	cmdMessage.Visible = False
	Refresh()

End Sub
''' <summary>
''' Sets the form's initial appearance before InitializePB. Because of On Error Resume Next, a
''' failing step does not stop the steps after it, and mbSetupFormDone is set at the end in every
''' case.
''' </summary>
Public Sub SetupForm()
	'
	'Set Database/Main/VB form variables and controls to initial appearance aspects
	'
	On Error Resume Next

	AppStatus = "BUSY"

	' Main Menu stuff
	ButtonPadCaption = ""
	ButtonPadDefault = 1

	Me.Icon = My.Resources.ico101

	' variable control setups for this class
	mySetupForm()

	' From here on gPBUserSettings is not Nothing, but InitializePB replaces it with an object
	' loaded for gApiUid.
	gPBUserSettings = New AccPBUserSettingsNet

	mySetupDashboard(Me)

	If gFeatureStatus.IsDisableEmailMarketingUser Then 'disabled
		'Remove Marketing menu
		MainMenu1.Items.Remove(mnuMarketing)
		toolstripMarketing.Visible = False
	End If

	' search criteria label sizes
	Dim iLabelWidth As Integer = cboSC0.Left - SCLab0.Left + 1
	SCLab0.Width = iLabelWidth
	SCLab1.Width = iLabelWidth
	SCLab2.Width = iLabelWidth
	SCLab3.Width = iLabelWidth
	iLabelWidth = cboSC4.Left - SCLab4.Left + 1
	SCLab4.Width = iLabelWidth
	SCLab5.Width = iLabelWidth
	SCLab6.Width = iLabelWidth
	SCLab7.Width = iLabelWidth

	' The label height is the combo height minus the label's offset from the combo top, so the
	' label bottoms line up with the combo bottoms. For example, a combo at top 40 with height 21
	' and a label at top 43 give a height of 18, so both end at 61.
	Dim iLabelHeight As Integer = cboSC0.Height - (SCLab0.Top - cboSC0.Top)
	SCLab0.Height = iLabelHeight
	SCLab1.Height = iLabelHeight
	SCLab2.Height = iLabelHeight
	SCLab3.Height = iLabelHeight
	SCLab4.Height = iLabelHeight
	SCLab5.Height = iLabelHeight
	SCLab6.Height = iLabelHeight
	SCLab7.Height = iLabelHeight

	mbSetupFormDone = True
End Sub
''' <summary>
''' Fills the fixed combo box lists, the letter tabs and the folder icon variants, then tags the
''' dashboard tab pages. The dashboard tab tags and combo item texts must be in place before
''' mySetupWithUserSettings restores the saved choices.
''' </summary>
Private Sub mySetupForm()
	'
	'set form variables and some specific controls on form
	'
	On Error Resume Next

	Me.Text = My.Application.Info.ProductName

	Dim com As ComboBox
	com = cboSearch2Field
	com.Items.Add("Last Name")
	com.Items.Add("First Name")
	com.Items.Add("Company")
	com.Items.Add("Last, First")
	com.Items.Add("Last, Company")
	com.Items.Add("Last, First, Company")
	' mySetupWithUserSettings later picks the saved entry by exact text, so these strings must
	' match the stored Search2Field values.
	com.SelectedIndex = 0
	com = Nothing

	com = cboFolders
	com.Items.Add("Show My Folders")
	com.Items.Add("Show My Proxy Folders")
	com.Items.Add("Show 'All Contacts' Folder Only")
	com.Items.Add("Show All Folders")
	' Entries whose upper-cased text contains "PROX" are removed later for users with no proxy
	' users, so both proxy entries depend on that wording.
	com.SelectedIndex = 0
	com = Nothing

	Dim MyTabs As rbShadedTabs
	MyTabs = TabPic0
	With MyTabs
		Dim i As Integer
		' Sets up 28 tabs: 0–25 are A–Z, taken from the character code of "A" plus the index (i =
		' 2 gives "C"), 26 is "#" and 27 is "all".
		.TabCount = 28

		.TabActive = 0
		.TabOld = -1

		.TabHeight = 20

		For i = 0 To 25
			.TabText(i) = Convert.ToChar(Asc("A") + i)
		Next
		.TabText(26) = "#"
		.TabText(27) = "all"

	End With

	MyTabs = Nothing

	' searching
	SetSRCurrent("Current Search Result: Empty")
	SetSRPrevious("Previous Search Result: Empty")
	SetSRColors()

	'add overlaid icons for shared and live link folders
	Dim sFolderIconKeys() As String = Nothing

	' Keys are collected before any image is added, so the image collection is not changed while
	' it is being enumerated. Keys containing "Shared" or "Link" are skipped, so the overlay
	' images themselves and the generated variants are never overlaid again.
	Dim sKey As String
	Dim x As Integer = 0
	For Each sKey In imlFolderIcons.Images.Keys
		If sKey.Contains("Shared") = False Then
			If sKey.Contains("Link") = False Then
				ReDim Preserve sFolderIconKeys(x)
				sFolderIconKeys(x) = sKey
				x += 1
			End If
		End If

	Next
	' Each base key gets two new images, key & "Shared" and key & "Link". Each is made by drawing
	' the overlay over a copy of the folder at 0,0 and 16×16, so "Folder" yields "FolderShared"
	' and "FolderLink". Images keyed exactly "Shared" and "Link" must exist in the list.
	If x > 0 Then
		Dim oRectangle As New Rectangle(0, 0, 16, 16)
		With imlFolderIcons
			' Making the list's transparent color transparent lets only the overlay's visible
			' pixels cover the folder image.
			Using oSharedBitmap As Bitmap = New Bitmap(.Images.Item("Shared"))
				oSharedBitmap.MakeTransparent(.TransparentColor)
				Using oLinkBitmap As Bitmap = New Bitmap(.Images.Item("Link"))
					oLinkBitmap.MakeTransparent(.TransparentColor)

					For i As Integer = 0 To x - 1
						Using oFolderBitmap As Bitmap = New Bitmap(.Images.Item(sFolderIconKeys(i)))
							oFolderBitmap.MakeTransparent(.TransparentColor)
							Using oGraphic As Graphics = Graphics.FromImage(oFolderBitmap)
								oGraphic.DrawImage(oSharedBitmap, oRectangle)
								.Images.Add(sFolderIconKeys(i) & "Shared", oFolderBitmap)
							End Using
						End Using

						Using oFolderBitmap As Bitmap = New Bitmap(.Images.Item(sFolderIconKeys(i)))
							oFolderBitmap.MakeTransparent(.TransparentColor)
							Using oGraphic As Graphics = Graphics.FromImage(oFolderBitmap)
								oGraphic.DrawImage(oLinkBitmap, oRectangle)
								.Images.Add(sFolderIconKeys(i) & "Link", oFolderBitmap)
							End Using
						End Using
					Next i
				End Using
			End Using
		End With
	End If

	' The three trees share one image list, so the generated keys work in each of them.
	tvFolders.ImageList = imlFolderIcons
	tvAllPB.ImageList = imlFolderIcons
	tvImportFolders.ImageList = imlFolderIcons

	' mySetupWithUserSettings compares these tags with DashboardPanel1 and DashboardPanel2 to
	' restore the selected dashboard tabs.
	TabPageDataSheet.Tag = dashKey_MyDataSheet 'the dashKey_ is set in the designer
	TabPageMailingLists.Tag = dashKey_MailingLists
	TabPageFolders.Tag = dashKey_Folders
	TabPageMarketing.Tag = dashKey_Marketing
	TabPageCats.Tag = dashKey_Cats
	TabPageReferrals.Tag = dashKey_Referrals
	TabPageActions.Tag = dashKey_Actions
	TabPageSentEmails.Tag = dashKey_SentEmails
	TabPageNotes.Tag = dashKey_PublicNotes
	TabPageMyNotes.Tag = dashKey_MyNotes
	TabPageFields.Tag = dashKey_Panels
	TabPageLog.Tag = dashKey_Logs
	TabPageBackground.Tag = dashKey_Intel
	TabPageLinks.Tag = dashKey_Links
	TabPageDocLinks.Tag = dashKey_DocLinks


	' The switch-screen button shows only when more than one screen is attached.
	tsbSwitchScreen.Visible = Screen.AllScreens.Count() > 1

End Sub
''' <summary>
''' Returns 0 on success. Otherwise it returns the failing step's code, -1001 when an options API
''' call fails, or -331 when a runtime error is trapped. sError keeps the last failure text and is
''' shown once at the end. The order of steps matters: add-in settings come before the contact edit
''' form, the category cache comes before the tree fill, and mSRDisplay must exist before the
''' column, dimension and user-setting steps that use it.
''' </summary>
Public Function InitializePB(ByVal bAdvancedSwitch As Boolean) As Integer
	'
	'Set up Initial settings for the entire Phone Book Form object
	'   meant to be used by any application embedding this form as a class object
	'

	On Error GoTo ErrorTrap
	Dim iReturn As Integer
	Dim sError As String = ""

	Dim sBreak As String = "Initializing the Phone Book" & Environment.NewLine & Environment.NewLine
	MessageUpdate(sBreak & "Loading user data")

	'Load the user data
	iReturn = gCurrentUser.GetPostLoginData()
	If (iReturn <> 0) Then
		sError = "Unable to load the user data." & Environment.NewLine & Environment.NewLine & _
		"Contact your network administrator." & Environment.NewLine & Environment.NewLine & _
		gCurrentUser.ErrorDescription
	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Setting the title bar")
		mySetTitleBar()
	End If

	If iReturn = 0 Then
		MessageUpdate(sBreak & "Loading user information")

		gUserCache = New AccNetCacheUsersNet
		iReturn = gUserCache.GetAll(False)
		If iReturn <> 0 Then
			sError = "The User List could not be loaded." & Environment.NewLine & _
						"Contact your network administrator for more information." & _
						Environment.NewLine & Environment.NewLine & _
						gUserCache.ErrorDescription
		End If
	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Loading user rights")
		' LoadPBUserRights writes its failure text into sError through the argument.
		iReturn = mAccPBUserRights.LoadPBUserRights(sError)
	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Loading phone book settings")
		'Load the user settings

		gPBUserSettings = New AccPBUserSettingsNet
		gPBUserSettings.UserID = gApiUid
		iReturn = gPBUserSettings.GetSettings()
		If (iReturn <> 0) Then
			sError = "Unable to Load the Phone Book User Settings." & Environment.NewLine & Environment.NewLine & gPBUserSettings.ErrorDescription
		End If

	End If

	If (iReturn = 0) Then 'get the user background calendar settings
		MessageUpdate(sBreak & "Loading other settings")

		gCalUserSettings = New AccCalUserSettingsNet
		gCalUserSettings.UserID = gApiUid
		iReturn = gCalUserSettings.GetSettings()
		If (iReturn <> 0) Then
			sError = "Unable to Load the Calendar User Settings." & Environment.NewLine & Environment.NewLine & gCalUserSettings.ErrorDescription
		End If

	End If

	If (iReturn = 0) Then

		Dim oApiOptions As New DorvaZa.Options.PBViewGetRequest
		oApiOptions.aid = gApiAid
		oApiOptions.sid = gApiSid
		oApiOptions.tzid = TimeZoneInfo.Local.Id
		oApiOptions.GetDefaultOnly = False
		Dim oApi As New OaApiClient.Options.PBViewGet(gApiHttpClient)
		' A failed call stores the HTTP error message and forces -1001, which skips every later
		' step.
		If oApi.DoAction(oApiOptions) <> 0 Then
			sError = "Unable to Load the Phone Book View Settings." & Environment.NewLine & Environment.NewLine & oApi.HttpError.Message
			iReturn = -1001
		Else
			mPBViewSettings = New DorvaZa.Options.PBViewSettingsEx(oApi.ResultObject.Settings)
			mPBViewSettingsOld = New DorvaZa.Options.PBViewSettingsEx(oApi.ResultObject.Settings)
			mPBViewDefaultSettings = New DorvaZa.Options.PBViewSettingsEx(oApi.ResultObject.DefaultSettings)
		End If

	End If

	If (iReturn = 0) Then

		Dim oApiOptions As New DorvaZa.Options.AddinGetRequest
		oApiOptions.aid = gApiAid
		oApiOptions.sid = gApiSid
		oApiOptions.tzid = TimeZoneInfo.Local.Id
		oApiOptions.GetDeprecatedOnly = False
		Dim oApi As New OaApiClient.Options.AddinGet(gApiHttpClient)
		If oApi.DoAction(oApiOptions) <> 0 Then
			sError = "Unable to Load the Add-in Settings." & Environment.NewLine & Environment.NewLine & oApi.HttpError.Message
			iReturn = -1001
		Else
			mAddinSettings = oApi.ResultObject.Settings
			mAddinDeprecated = oApi.ResultObject.Deprecated
		End If

	End If

	' The contact edit form is built with the add-in settings loaded in the previous step.
	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Initializing contact edit form")
		mContactEditForm = New ContactEditForm8
		mContactEditForm.SetupForm(mAddinSettings)
	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Loading categories")
		iReturn = LoadCategoryCacheNet(sError)

	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Initializing categories")

		' Fills tvCat from the cache that LoadCategoryCacheNet just loaded.
		LoadTreeviewCatCacheNet(mCategoryCacheNet, tvCat, True, True, False)

	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Loading folders")
		iReturn = LoadFolderCacheNet(sError)

	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Loading fields and panels")
		iReturn = LoadContactEditFields(sError)
	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Finishing initialization (1)")

		mMainSearchCriteria = DbMainModLoadSearchCriteria.LoadSearchCriteria2()

	End If

	If (iReturn = 0) Then 'setup sr object
		MessageUpdate(sBreak & "Finishing initialization (2)")

		' mSRDisplay is created here because GetColumns, CalculateDimensions and
		' mySetupWithUserSettings (through DrawDisplay) all use it.
		mSRDisplay = New AccPBSRDisplay(Me)
		mSRDisplay.mPictureBox = panelSR

	End If

	If (iReturn = 0) Then 'load the user columns
		MessageUpdate(sBreak & "Finishing initialization (3)")

		mSRDisplay.GetColumns()

	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Finishing initialization (5)")

		mySetupMenus(bAdvancedSwitch) 'override the advanced settings

	End If

	If (iReturn = 0) Then 'calculate the dimensions
		MessageUpdate(sBreak & "Finishing initialization (6)")

		mySetSRTextSize(Me, False)
		mSRDisplay.CalculateDimensions()
		picSearchResultResize()
	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Finishing initialization (7)")
		'setup history
		mHistoryContacts = New List(Of AccPBHistoryContact)

		mySetupWithUserSettings()

	End If

	If (iReturn = 0) Then
		MessageUpdate(sBreak & "Finishing initialization (8)")

		' The flag is set before RedisplayAll is called, so the redisplay is enabled when it runs.
		RedisplayAllEnabled = True
		RedisplayAll(False)

	End If


' Reached both by falling through and through Resume from ErrorTrap. In both cases any error is
' shown once and the progress message is hidden before returning.
ErrorConvert:
	On Error Resume Next
	If Not String.IsNullOrWhiteSpace(sError) Then
		MAIN1.oaMsgBoxOnTop(Nothing, sError)
	End If

	MessageHide()

	Return iReturn

ErrorTrap:

	' A trapped runtime error replaces any earlier code and message.
	iReturn = -331
	sError = "Error initializing the phone book: " & Err.Description
	Resume ErrorConvert
End Function
''' <summary>
''' Returns 0 on success, and -101 on an API failure or exception with the text in sError. Missing
''' CustomFields or Panels lists are replaced with empty ones, so callers can enumerate them without
''' a null check.
''' </summary>
Public Function LoadContactEditFields(ByRef sError As String) As Integer
	Try
		Dim oApiOptions As New DorvaZa.FieldList.ContactEditListRequest
		oApiOptions.aid = gApiAid
		oApiOptions.sid = gApiSid
		oApiOptions.tzid = TimeZoneInfo.Local.Id
		Dim oApi As New OaApiClient.FieldList.ContactEditList(gApiHttpClient)
		If oApi.DoAction(oApiOptions) <> 0 Then
			sError = oApi.HttpError.Message
			Return -101
		Else
			mContactEditFields = oApi.ResultObject
			If mContactEditFields.CustomFields Is Nothing Then
				mContactEditFields.CustomFields = New List(Of DorvaZa.FieldList.ContactEditCustomItem)
			End If
			If mContactEditFields.Panels Is Nothing Then
				mContactEditFields.Panels = New List(Of DorvaZa.FieldList.ContactEditPanelItem)
			End If
		End If
		Return 0 'success
	Catch ex As Exception
		sError = ex.ToString
	End Try
	Return -101
End Function
''' <summary>
''' Loads the category cache the same way: 0 on success, -101 on failure with sError set, and an
''' empty CatList put in place when the result has none.
''' </summary>
Public Function LoadCategoryCacheNet(Optional ByRef sError As String = Nothing) As Integer
	Try
		Dim oApiOptions As New DorvaZa.CatCache.CacheListRequest
		oApiOptions.aid = gApiAid
		oApiOptions.sid = gApiSid
		oApiOptions.tzid = TimeZoneInfo.Local.Id
		Dim oApi As New OaApiClient.CatCache.CacheList(gApiHttpClient)
		If oApi.DoAction(oApiOptions) <> 0 Then
			sError = oApi.HttpError.Message
			Return -101
		Else
			mCategoryCacheNet = oApi.ResultObject
			If mCategoryCacheNet.CatList Is Nothing Then
				mCategoryCacheNet.CatList = New List(Of DorvaZa.CatCache.CacheItem)
			End If
		End If
		Return 0 'success
	Catch ex As Exception
		sError = ex.ToString
	End Try
	Return -101
End Function
''' <summary>
''' Requests every folder group, including inactive proxies and lists. Key-folder and mailing-list
''' status are requested only when those features are not disabled. Returns 0, or -101 with sError
''' set.
''' </summary>
Public Function LoadFolderCacheNet(Optional ByRef sError As String = Nothing) As Integer
	Dim iReturn As Integer = 0

	Try
		Dim oApiOptions As New DorvaZa.FolderCache.CacheListRequest
		oApiOptions.aid = gApiAid
		oApiOptions.sid = gApiSid
		oApiOptions.tzid = TimeZoneInfo.Local.Id
		oApiOptions.GetAllContactsFolder = True
		oApiOptions.GetMyFolders = True
		oApiOptions.GetMyPB = True
		oApiOptions.GetProxyFolders = True
		oApiOptions.GetProxyPB = True
		oApiOptions.GetPublicFolders = True
		oApiOptions.GetSharedFolders = True
		oApiOptions.IncludeInactiveProxies = True
		oApiOptions.IncludeLists = True
		oApiOptions.IncludeInactiveFolderStatus = True
		oApiOptions.IncludeKeyFolderStatus = Not gFeatureStatus.IsDisableKeyFolders
		oApiOptions.IncludeMailingListStatus = Not gFeatureStatus.IsDisableMailingLists

		Dim oApi As New OaApiClient.FolderCache.CacheList(gApiHttpClient)
		If oApi.DoAction(oApiOptions) <> 0 Then
			sError = oApi.HttpError.Message
			iReturn = -101
		Else
			Dim oResult As DorvaZa.FolderCache.CacheListResult = oApi.ResultObject

			mFolderCacheNet = oResult.Cache

		End If
	Catch ex As Exception
		sError = ex.ToString
		iReturn = -101

	End Try
	Return iReturn

End Function
Private Sub mySetTitleBar()
	' sets the title bar both of the main MDI form and the Phone Book form
	On Error Resume Next

	Dim sTitle As String

	sTitle = My.Application.Info.ProductName

	' For example: "Product - Footer     [First Last - Account]". The account part is added only
	' for QUAVABEX-type users.
	Dim sTitleFooter As String = gCurrentUser.AppTitle.Trim
	' With an empty footer the title is only the product name, and with an empty user name the
	' bracketed part is left off.
	If Not String.IsNullOrWhiteSpace(sTitleFooter) Then
		sTitle = My.Application.Info.ProductName & " - " & sTitleFooter
	End If

	Dim sUser As String = gCurrentUser.GetFirstLast
	If Not String.IsNullOrWhiteSpace(sUser) Then
		If gCurrentUser.IsUserType_QUAVABEX Then
			sUser = sUser & " - " & gCurrentUser.AccountNameNoQuavabex
		End If
		sTitle = sTitle & "     [" & sUser & "]"
	End If

	Me.Text = sTitle

End Sub
''' <summary>
''' Applies the loaded user settings to the search options, combo boxes, folder tree and dashboard
''' tabs, then redraws. It relies on the items and tags set in mySetupForm and on mSRDisplay
''' existing.
''' </summary>
Private Sub mySetupWithUserSettings()
	'
	'Setup controls with values from user settings
	'
	On Error Resume Next

	Dim com As ComboBox
	Dim i As Integer

	Dim sValue As String = ""
	Dim iIndex As Integer

	'Search Options

	If gPBUserSettings.IsSearchInFolder_Current Then
		optSearchContext0.Checked = True
	ElseIf gPBUserSettings.IsSearchInFolder_MyPhoneBook Then
		optSearchContext1.Checked = True
	ElseIf gPBUserSettings.IsSearchInFolder_AllContacts Then
		optSearchContext2.Checked = True
	End If

	'Search Criteria
	mySetSCLabels(Me)
	myViewAdvSearch(Me, False)
	SetFastSearchOption(gPBUserSettings.FastSearch)


	com = cboSearch2Field

	sValue = gPBUserSettings.Search2Field
	' An empty saved value, or text that matches no item, selects index 0.
	iIndex = 0
	If (sValue.Length > 0) Then
		For i = 0 To com.Items.Count - 1
			If (com.Items(i).ToString = sValue) Then
				iIndex = i
				Exit For
			End If
		Next i
	End If
	com.SelectedIndex = iIndex

	'folders setup

	com = cboFolders
	' The combo stays hidden while its items change and the folders reload, and is shown again
	' afterwards.
	com.Visible = False

	If gCurrentUser.ProxyToUsersCount = 0 Then
		' The loop runs backward so that RemoveAt does not shift items the loop has not yet
		' checked.
		For i = com.Items.Count - 1 To 0 Step -1
			If com.Items(i).ToString.ToUpper.Contains("PROX") Then
				com.Items.RemoveAt(i)
			End If
		Next
	End If

	sValue = gPBUserSettings.FolderGroup
	' If nothing matches, the selection made in mySetupForm is kept.
	If (sValue.Length > 0) Then
		For i = 0 To com.Items.Count - 1
			If (com.Items(i).ToString = sValue) Then
				com.SelectedIndex = i
				Exit For
			End If
		Next i
	End If


	'initialize folders
	ReloadFoldersNet(Me)

	com.Visible = True

	' setting for startup folder and apply
	sValue = gPBUserSettings.StartUpGetFolderID
	' Expands the folder tree to the saved startup folder ID.
	ExpandToUniqueID(tvFolders, sValue)

	'Dashboard
	For Each oTabPage As TabPage In TabControlDash1.TabPages
		If CStr(oTabPage.Tag) = gPBUserSettings.DashboardPanel1 Then
			TabControlDash1.SelectedTab = oTabPage
			Exit For
		End If
	Next
	For Each oTabPage As TabPage In TabControlDash2.TabPages
		If CStr(oTabPage.Tag) = gPBUserSettings.DashboardPanel2 Then
			TabControlDash2.SelectedTab = oTabPage
			Exit For
		End If
	Next

	RedisplayAll(True)

	'SR Text Size
	mSRDisplay.DrawDisplay(-1)

End Sub
''' <summary>
''' Sets the search scope from the selected folder node, or from the user's My Phone Book root when
''' nothing is selected. When StartUpSearch is on, it runs a last-name search for "*" when
''' IsAutoSearch_All is set and for "A" otherwise. Returns 0, or -188 with the message kept in
''' msErrorDescription.
''' </summary>
Public Function InitialSearch() As Integer
	Try
		If tvFolders.SelectedNode IsNot Nothing Then
			SRDisplay.FolderScopeID = tvFolders.SelectedNode.Name
			SRDisplay.FolderScopeName = tvFolders.SelectedNode.Text
		Else
			SRDisplay.FolderScopeID = AccFolderUniqueID.MyPBRootUniqueID(gCurrentUser.UserID)
			SRDisplay.FolderScopeName = "My Phone Book"
		End If
		SetFastSearchOption(UserSettings.FastSearch)

		If UserSettings.StartUpSearch Then

			MessageShow("Performing startup search...")
			Refresh()
			If UserSettings.IsAutoSearch_All Then
				SRDisplay.SearchByLastNameLike("*", False, AccPBSRDisplay.SearchResultIndex_Enum.Current, False, False)
			Else
				SRDisplay.SearchByLastNameLike("A", False, AccPBSRDisplay.SearchResultIndex_Enum.Current, False, False)
			End If
			MessageHide()
		End If

	Catch ex As Exception
		msErrorDescription = "Error in IntialSearch: " & ex.ToString
		Return -188
	End Try

	Return 0
End Function
End Class
End Namespace
