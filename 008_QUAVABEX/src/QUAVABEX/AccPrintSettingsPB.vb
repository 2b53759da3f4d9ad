' Holds the print settings for one print wizard and converts them to and from a single delimited
' string. The string lives in the inherited msSettings field. myCreateSettings writes every field
' at a fixed position. myParseSettings reads the positions back, but only applies some of them
' when the current mode matches. Mode is set through the SetMode methods, and the mode in effect
' at call time also decides which topic string mySetTopic puts in msTopic. Most property setters
' raise the inherited mbIsChanged flag, and only when the stored value actually changes.
Imports QUAVABEX.AccQUAVABEXData

Namespace QUAVABEX
Public Class AccPrintSettingsPB
	Inherits AccPrintSettingsBase

#Region "Constants"

#Region "User Topic Constants"

	''' <summary>
	''' One topic name per wizard mode; mySetTopic copies the one matching mMode into the inherited
	''' msTopic.
	''' </summary>
	Private Const accPBUserTopic_PrintPBWizContact As String = "PrintPBWizContact"
	Private Const accPBUserTopic_PrintPBWizSR As String = "PrintPBWizSR"
	Private Const accPBUserTopic_PrintPBWizListingOnScreen As String = "PrintPBWizListingOnScreen"
	Private Const accPBUserTopic_PrintPBWizCategories As String = "PrintPBWizCategories"
	Private Const accPBUserTopic_PrintPBWizMergeFields As String = "PrintPBWizMergeFields"
	Private Const accPBUserTopic_PrintPBWizAllFolders As String = "PrintPBWizAllFolders"
	Private Const accPBUserTopic_PrintPBWizReviewContact As String = "PrintPBWizReviewContact"

#End Region

#End Region

#Region "Local Variables"

	''' <summary>
	''' Starts as Contact, because that member is 0 and the constructor also assigns it; after that
	''' it changes only through the SetMode methods.
	''' </summary>
	Private mMode As ModeEnum

    ''' <summary>
    ''' Numbers 2 and 6 are unused. The code compares only members, never the raw numbers, except
    ''' where mySetTopic's error text calls ToString on a value that matches no member.
    ''' </summary>
    Private Enum ModeEnum
        Contact = 0
        SearchResult = 1
        ListingOnScreen = 3
        Categories = 4
        MergeFields = 5
        AllFolders = 7
        ReviewContact = 8
    End Enum

	''' <summary>
	''' Every field from here to mbUseFolders is written into the settings string by
	''' myCreateSettings, plus mbFolderLists. mbUseDataSheet, mbUseLog and mbUseBackground have no
	''' public property, so they change only through defaults or parsing.
	''' </summary>
	Private mbIsPrintPreview As Boolean
	Private msPrintID As String, msCategory As String
	Private msFormatName As String, msHeader As String, mbUseDate As Boolean, mbUsePage As Boolean, mbUseNums As Boolean
	''' <summary>
	''' miFontSize holds the size in twentieths of a point, which FontPointSize converts, so the
	''' default 240 is 12 points.
	''' </summary>
	Private mbUseBlank As Boolean, mbUseSRBold As Boolean, msFontName As String, miFontSize As Integer, mbFontBold As Boolean
	Private mbFontItalic As Boolean
	Private mbBoldName As Boolean
	Private mbPhoneRight As Boolean
	Private mbLines As Boolean, mbPerPage As Boolean, mbKeep As Boolean, mbAlphaPage As Boolean, mbAlphaHeading As Boolean
	Private mbUseAType As Boolean, mbUseACounty As Boolean, mbUseBlankPhones As Boolean, mbUseOwner As Boolean
	Private miAddressOpt As Integer, miPhoneOpt As Integer, mbUseEmail2 As Boolean, mbUseWeb As Boolean
	Private mbUseDataSheet As Boolean, mbUseCustom As Boolean, mbUseCat As Boolean, mbUseNotesPublic As Boolean
	Private mbUseNotesPersonal As Boolean
	Private mbUseEntered As Boolean, mbUseEdited As Boolean, mbUseLog As Boolean, mbUseBackground As Boolean
	''' <summary>
	''' miNumberOfCopies and miTotalPageCount have no position in the settings string.
	''' </summary>
	Private mbUseFolders As Boolean, miNumberOfCopies As Integer
	Private miTotalPageCount As Integer

	''' <summary>
	''' Only mbFolderLists is persisted. miFolderCount and msFolderIDs exist only in memory, and the
	''' array can be longer than the count.
	''' </summary>
	Private mbFolderLists As Boolean, miFolderCount As Integer, msFolderIDs() As String

#End Region

#Region "Public Properties"

	''' <summary>
	''' Every setter of this form exits when the new value equals the old one, so mbIsChanged is
	''' raised only by a real change and is never cleared here.
	''' </summary>
	Public Property IsPrintPreview As Boolean
		Get
			Return mbIsPrintPreview
		End Get
		Set(value As Boolean)
			If mbIsPrintPreview = value Then Exit Property

			mbIsPrintPreview = value
			mbIsChanged = True
		End Set
	End Property
    
	Public Property PrintID As String
		Get
			Return msPrintID
		End Get
		Set(value As String)
			' VB's string = treats Nothing and "" as equal, so changing PrintID from Nothing to ""
			' neither stores the value nor marks a change; the same holds for the other string
			' properties.
			If msPrintID = value Then Exit Property

			msPrintID = value
			mbIsChanged = True
		End Set
	End Property

	Public Property Category As String
		Get
			Return msCategory
		End Get
		Set(value As String)
			If msCategory = value Then Exit Property

			msCategory = value
			mbIsChanged = True
		End Set
	End Property

	Public Property FormatName As String
		Get
			Return msFormatName
		End Get
		Set(value As String)
			If msFormatName = value Then Exit Property

			msFormatName = value
			mbIsChanged = True
		End Set
	End Property

	Public Property Header As String
		Get
			Return msHeader
		End Get
		Set(value As String)
			If msHeader = value Then Exit Property

			msHeader = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseDate As Boolean
		Get
			Return mbUseDate
		End Get
		Set(value As Boolean)
			If mbUseDate = value Then Exit Property

			mbUseDate = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UsePage As Boolean
		Get
			Return mbUsePage
		End Get
		Set(value As Boolean)
			If mbUsePage = value Then Exit Property

			mbUsePage = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseNums As Boolean
		Get
			Return mbUseNums
		End Get
		Set(value As Boolean)
			If mbUseNums = value Then Exit Property

			mbUseNums = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseBlank As Boolean
		Get
			Return mbUseBlank
		End Get
		Set(value As Boolean)
			If mbUseBlank = value Then Exit Property

			mbUseBlank = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseSRBold As Boolean
		Get
			Return mbUseSRBold
		End Get
		Set(value As Boolean)
			If mbUseSRBold = value Then Exit Property

			mbUseSRBold = value
			mbIsChanged = True
		End Set
	End Property

	Public Property FontName As String
		Get
			Return msFontName
		End Get
		Set(value As String)
			If msFontName = value Then Exit Property

			msFontName = value
			mbIsChanged = True
		End Set
	End Property

	''' <summary>
	''' Reads and writes the same field as FontSize, scaled by 20: a stored 210 reads as 10.5.
	''' </summary>
	Public Property FontPointSize As Single
		Get
			Return miFontSize / 20
		End Get
		Set(value As Single)
            On Error Resume Next

			' Converting the Single result to Integer rounds to the nearest whole number. For
			' example, 10.52 becomes 210.4 and is stored as 210, so FontPointSize then reads 10.5
			' rather than 10.52.
			Dim i As Integer = value * 20
			If miFontSize = i Then Exit Property

			miFontSize = i
			mbIsChanged = True
		End Set
	End Property

	''' <summary>
	''' Raw twentieths of a point, with no lower bound applied here; only myParseSettings enforces
	''' the minimum of 4.
	''' </summary>
	Public Property FontSize As Integer
		Get
			Return miFontSize
		End Get
		Set(value As Integer)
			If miFontSize = value Then Exit Property

			miFontSize = value
			mbIsChanged = True
		End Set
	End Property

	Public Property FontBold As Boolean
		Get
			Return mbFontBold
		End Get
		Set(value As Boolean)
			If mbFontBold = value Then Exit Property

			mbFontBold = value
			mbIsChanged = True
		End Set
	End Property

	Public Property FontItalic As Boolean
		Get
			Return mbFontItalic
		End Get
		Set(value As Boolean)
			If mbFontItalic = value Then Exit Property

			mbFontItalic = value
			mbIsChanged = True
		End Set
	End Property

	Public Property BoldName As Boolean
		Get
			Return mbBoldName
		End Get
		Set(value As Boolean)
			If mbBoldName = value Then Exit Property

			mbBoldName = value
			mbIsChanged = True
		End Set
	End Property

	Public Property PhoneRight As Boolean
		Get
			Return mbPhoneRight
		End Get
		Set(value As Boolean)
			If mbPhoneRight = value Then Exit Property

			mbPhoneRight = value
			mbIsChanged = True
		End Set
	End Property

	
	Public Property Lines As Boolean
		Get
			Return mbLines
		End Get
		Set(value As Boolean)
			If mbLines = value Then Exit Property

			mbLines = value
			mbIsChanged = True
		End Set
	End Property

	Public Property PerPage As Boolean
		Get
			Return mbPerPage
		End Get
		Set(value As Boolean)
			If mbPerPage = value Then Exit Property

			mbPerPage = value
			mbIsChanged = True
		End Set
	End Property

	Public Property Keep As Boolean
		Get
			Return mbKeep
		End Get
		Set(value As Boolean)
			If mbKeep = value Then Exit Property

			mbKeep = value
			mbIsChanged = True
		End Set
	End Property

	Public Property AlphaPage As Boolean
		Get
			Return mbAlphaPage
		End Get
		Set(value As Boolean)
			If mbAlphaPage = value Then Exit Property

			mbAlphaPage = value
			mbIsChanged = True
		End Set
	End Property

	Public Property AlphaHeading As Boolean
		Get
			Return mbAlphaHeading
		End Get
		Set(value As Boolean)
			If mbAlphaHeading = value Then Exit Property

			mbAlphaHeading = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseAType As Boolean
		Get
			Return mbUseAType
		End Get
		Set(value As Boolean)
			If mbUseAType = value Then Exit Property

			mbUseAType = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseACounty As Boolean
		Get
			Return mbUseACounty
		End Get
		Set(value As Boolean)
			If mbUseACounty = value Then Exit Property

			mbUseACounty = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseBlankPhones As Boolean
		Get
			Return mbUseBlankPhones
		End Get
		Set(value As Boolean)
			If mbUseBlankPhones = value Then Exit Property

			mbUseBlankPhones = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseOwner As Boolean
		Get
			Return mbUseOwner
		End Get
		Set(value As Boolean)
			If mbUseOwner = value Then Exit Property

			mbUseOwner = value
			mbIsChanged = True
		End Set
	End Property

	Public Property AddressOpt As Integer
		Get
			Return miAddressOpt
		End Get
		Set(value As Integer)
			If miAddressOpt = value Then Exit Property

			miAddressOpt = value
			mbIsChanged = True
		End Set
	End Property

	Public Property PhoneOpt As Integer
		Get
			Return miPhoneOpt
		End Get
		Set(value As Integer)
			If miPhoneOpt = value Then Exit Property

			miPhoneOpt = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseEmail2 As Boolean
		Get
			Return mbUseEmail2
		End Get
		Set(value As Boolean)
			If mbUseEmail2 = value Then Exit Property

			mbUseEmail2 = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseWeb As Boolean
		Get
			Return mbUseWeb
		End Get
		Set(value As Boolean)
			If mbUseWeb = value Then Exit Property

			mbUseWeb = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseCustom As Boolean
		Get
			Return mbUseCustom
		End Get
		Set(value As Boolean)
			If mbUseCustom = value Then Exit Property

			mbUseCustom = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseCat As Boolean
		Get
			Return mbUseCat
		End Get
		Set(value As Boolean)
			If mbUseCat = value Then Exit Property

			mbUseCat = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseNotesPublic As Boolean
		Get
			Return mbUseNotesPublic
		End Get
		Set(value As Boolean)
			If mbUseNotesPublic = value Then Exit Property

			mbUseNotesPublic = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseNotesPersonal As Boolean
		Get
			Return mbUseNotesPersonal
		End Get
		Set(value As Boolean)
			If mbUseNotesPersonal = value Then Exit Property

			mbUseNotesPersonal = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseEntered As Boolean
		Get
			Return mbUseEntered
		End Get
		Set(value As Boolean)
			If mbUseEntered = value Then Exit Property

			mbUseEntered = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseEdited As Boolean
		Get
			Return mbUseEdited
		End Get
		Set(value As Boolean)
			If mbUseEdited = value Then Exit Property

			mbUseEdited = value
			mbIsChanged = True
		End Set
	End Property

	Public Property UseFolders As Boolean
		Get
			Return mbUseFolders
		End Get
		Set(value As Boolean)
			If mbUseFolders = value Then Exit Property

			mbUseFolders = value
			mbIsChanged = True
		End Set
	End Property

	''' <summary>
	''' Not part of the settings string, and the setter leaves mbIsChanged untouched, unlike the
	''' persisted properties.
	''' </summary>
	Public Property NumberOfCopies As Integer
		Get
			Return miNumberOfCopies
		End Get
		Set(value As Integer)
			If miNumberOfCopies = value Then Exit Property

			miNumberOfCopies = value
		End Set
	End Property

	''' <summary>
	''' Same as NumberOfCopies: kept only in memory and never marks the settings as changed.
	''' </summary>
	Public Property TotalPageCount As Integer
		Get
			Return miTotalPageCount
		End Get
		Set(value As Integer)
			If miTotalPageCount = value Then Exit Property

			miTotalPageCount = value
		End Set
	End Property

	''' <summary>
	''' Persisted at position 37, but myParseSettings reads it back only in AllFolders mode.
	''' </summary>
	Public Property FolderLists As Boolean

		Get
			Return mbFolderLists
		End Get
		Set(value As Boolean)
			If mbFolderLists = value Then Exit Property

			mbFolderLists = value
			mbIsChanged = True
		End Set
	End Property

	'Folders - Array properties
	Public Property FolderCount As Integer
		Get
			Return miFolderCount
		End Get
		Set(value As Integer)
			' Lowering the count keeps the array as it is. For example, going from 5 to 2 hides
			' entries 2 to 4 from the indexer, and raising the count back to 5 needs no ReDim, so
			' those old entries become visible again.
			If miFolderCount = value Then Exit Property

			' This moves the count and makes room for it in the array. The indexer below also grows the array.
			If value > 0 AndAlso (msFolderIDs Is Nothing OrElse msFolderIDs.Length < value) Then ReDim Preserve msFolderIDs(value - 1)
			miFolderCount = value
		End Set
	End Property

	''' <summary>
	''' Default indexer, so an instance can be indexed directly, as settings(i), to reach the folder
	''' IDs.
	''' </summary>
	Default Public Property FolderIDs(lIndex As Integer) As String
		Get
			' Any index below 0 or at or above the count yields "" instead of throwing.
			If (lIndex >= 0) AndAlso (lIndex < miFolderCount) Then
				Return msFolderIDs(lIndex)
			Else
				Return ""
			End If
		End Get
		Set(value As String)
			' A negative index is silently ignored.
			If (lIndex >= 0) Then
				If lIndex < miFolderCount Then
					msFolderIDs(lIndex) = value
				Else
					' Resizes the array to exactly lIndex + 1 elements and sets the count to
					' match. For example, with a count of 2, writing index 5 gives length 6 and
					' count 6; slots 2 to 4 keep what the array already held there, or Nothing if
					' it was shorter.
					ReDim Preserve msFolderIDs(lIndex)
					msFolderIDs(lIndex) = value
					miFolderCount = lIndex + 1
				End If
			End If
		End Set
	End Property

#End Region

#Region "Public Functions"

	''' <summary>
	''' Enum Equals compares the member with mMode's type and value. There is no IsMode check for
	''' ReviewContact.
	''' </summary>
	Public Function IsModeContact() As Boolean
		Return ModeEnum.Contact.Equals(mMode)
	End Function
	Public Function IsModeSearchResult() As Boolean
		Return ModeEnum.SearchResult.Equals(mMode)
	End Function
	Public Function IsModeListingOnScreen() As Boolean
		Return ModeEnum.ListingOnScreen.Equals(mMode)
	End Function
	Public Function IsModeCategories() As Boolean
		Return ModeEnum.Categories.Equals(mMode)
	End Function
	Public Function IsModeMergeFields() As Boolean
		Return ModeEnum.MergeFields.Equals(mMode)
	End Function
	Public Function IsModeAllFolders() As Boolean
		Return ModeEnum.AllFolders.Equals(mMode)
	End Function

	''' <summary>
	''' myParseSettings and mySetTopic both read mMode when they run, so the mode set at that moment
	''' decides which fields are parsed and which topic is used.
	''' </summary>
	Public Sub SetModeContact()
		mMode = ModeEnum.Contact
	End Sub
	Public Sub SetModeSearchResult()
		mMode = ModeEnum.SearchResult
	End Sub
	Public Sub SetModeListingOnScreen()
		mMode = ModeEnum.ListingOnScreen
	End Sub
	Public Sub SetModeCategories()
		mMode = ModeEnum.Categories
	End Sub
	Public Sub SetModeMergeFields()
		mMode = ModeEnum.MergeFields
	End Sub
	Public Sub SetModeAllFolders()
		mMode = ModeEnum.AllFolders
	End Sub
    ''' <summary>
    ''' ReviewContact passes none of the mode checks in myParseSettings, so in this mode only the
    ''' ungated positions are read back.
    ''' </summary>
    Public Sub SetModeReviewContact()
        mMode = ModeEnum.ReviewContact
    End Sub

#End Region

    ''' <summary>
    ''' Returns 0, the Integer default, whenever a topic is assigned. The Case Else branch runs only
    ''' if mMode holds a value that names no member, which none of the shown setters assign.
    ''' </summary>
    Protected Overrides Function mySetTopic() As Integer
        On Error Resume Next

        Select Case mMode
            Case ModeEnum.Contact : msTopic = accPBUserTopic_PrintPBWizContact
            Case ModeEnum.SearchResult : msTopic = accPBUserTopic_PrintPBWizSR
            Case ModeEnum.ListingOnScreen : msTopic = accPBUserTopic_PrintPBWizListingOnScreen
            Case ModeEnum.Categories : msTopic = accPBUserTopic_PrintPBWizCategories
            Case ModeEnum.MergeFields : msTopic = accPBUserTopic_PrintPBWizMergeFields
            Case ModeEnum.AllFolders : msTopic = accPBUserTopic_PrintPBWizAllFolders
            Case ModeEnum.ReviewContact : msTopic = accPBUserTopic_PrintPBWizReviewContact
            Case Else
                mySetTopic = -4325
                ErrorDescription = "Unable to get/set the settings, invalid Print PB Wizard Mode: " & mMode.ToString()
        End Select
    End Function

    Protected Overrides Sub myParseSettings()
        On Error Resume Next

        ' An empty or Nothing string leaves every field at its current value.
        If String.IsNullOrEmpty(msSettings) Then Exit Sub

        ' Fields are separated by the character with code 1, so a field value containing that
        ' character would shift every later position.
        Dim sDelim As String = Convert.ToChar(1)
        Dim vSets() As String = Split(msSettings, sDelim)

        ' Reading is purely positional and stops at the string's last element. For example, a
        ' string holding only PrintID, delimiter, Category has UBound 1, so only those two fields
        ' change and all later fields keep their current values.
        Dim lUBound As Integer = UBound(vSets)
        Dim lCount As Integer

        If (lCount <= lUBound) Then
            msPrintID = vSets(lCount)
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            msCategory = vSets(lCount)
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            msFormatName = vSets(lCount)
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            msHeader = vSets(lCount)
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            mbUseDate = myStrToBool(vSets(lCount))
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            mbUsePage = myStrToBool(vSets(lCount))
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            ' Gated positions still advance lCount when the mode does not match, so later fields
            ' stay aligned with the order written by myCreateSettings.
            If (IsModeCategories() OrElse IsModeMergeFields() OrElse IsModeAllFolders() OrElse IsModeListingOnScreen()) Then
                mbUseNums = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeListingOnScreen()) Then
                mbUseBlank = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeListingOnScreen()) Then
                mbUseSRBold = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            ' An empty font entry keeps the current name, which is Arial after defaults.
            If (vSets(lCount).Length > 0) Then
                msFontName = vSets(lCount)
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            ' Val reads the leading number and gives 0 for text it cannot read. A stored "240"
            ' gives 240, while "2" or "" ends up as 4 because of the floor on the next line.
            miFontSize = Val(vSets(lCount))

            If miFontSize < 4 Then miFontSize = 4
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            mbFontBold = myStrToBool(vSets(lCount))
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            mbFontItalic = myStrToBool(vSets(lCount))
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            ' From here, most positions apply only in Contact or SearchResult mode; five of them
            ' apply only in SearchResult.
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbBoldName = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbPhoneRight = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeSearchResult()) Then
                mbLines = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeSearchResult()) Then
                mbPerPage = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeSearchResult()) Then
                mbKeep = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeSearchResult()) Then
                mbAlphaPage = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeSearchResult()) Then
                mbAlphaHeading = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseAType = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseACounty = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                miAddressOpt = Val(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                miPhoneOpt = Val(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseEmail2 = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseWeb = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseDataSheet = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseCustom = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseCat = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseNotesPublic = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseNotesPersonal = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseEntered = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseEdited = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseLog = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseBackground = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseFolders = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        ' Position 36 is skipped; myCreateSettings always writes False there.
        If (lCount <= lUBound) Then
            lCount = lCount + 1
        End If
        ' Position 37 holds mbFolderLists, applied only in AllFolders mode.
        If (lCount <= lUBound) Then
            If (IsModeAllFolders()) Then
                mbFolderLists = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        ' Positions 38 to 40 are skipped; myCreateSettings leaves them empty.
        If (lCount <= lUBound) Then
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseBlankPhones = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        If (lCount <= lUBound) Then
            If (IsModeContact() OrElse IsModeSearchResult()) Then
                mbUseOwner = myStrToBool(vSets(lCount))
            End If
            lCount = lCount + 1
        End If
        ' Position 43 is the last one and is read in every mode.
        If (lCount <= lUBound) Then
            mbIsPrintPreview = myStrToBool(vSets(lCount))
            lCount = lCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Writes every field regardless of mode. The position order here must stay identical to
    ''' myParseSettings, or values land in the wrong fields.
    ''' </summary>
    Protected Overrides Sub myCreateSettings()
        On Error Resume Next

        ' Has 61 slots, but only positions 0 to 43 are joined; slots beyond lUBound are ignored.
        Dim vSettings(60) As String
        Dim sDelim As String = Convert.ToChar(1)
        Dim lCount As Integer = 0

        vSettings(lCount) = msPrintID
        lCount = lCount + 1
        vSettings(lCount) = msCategory
        lCount = lCount + 1
        vSettings(lCount) = msFormatName
        lCount = lCount + 1
        vSettings(lCount) = msHeader
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseDate)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUsePage)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseNums)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseBlank)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseSRBold)
        lCount = lCount + 1
        vSettings(lCount) = msFontName
        lCount = lCount + 1
        vSettings(lCount) = miFontSize.ToString()
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbFontBold)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbFontItalic)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbBoldName)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbPhoneRight)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbLines)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbPerPage)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbKeep)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbAlphaPage)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbAlphaHeading)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseAType)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseACounty)
        lCount = lCount + 1
        vSettings(lCount) = miAddressOpt.ToString()
        lCount = lCount + 1
        vSettings(lCount) = miPhoneOpt.ToString()
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseEmail2)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseWeb)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseDataSheet)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseCustom)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseCat)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseNotesPublic)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseNotesPersonal)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseEntered)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseEdited)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseLog)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseBackground)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseFolders)
        lCount = lCount + 1
        ' Position 36 is always written as False and ignored when parsing.
        vSettings(lCount) = myBoolToStr(False)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbFolderLists)

        ' The increments skip positions 38 to 40, which stay Nothing and are joined as empty text;
        ' mbUseBlankPhones then lands at 41.
        lCount = lCount + 1
        lCount = lCount + 1

        lCount = lCount + 1
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseBlankPhones)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbUseOwner)
        lCount = lCount + 1
        vSettings(lCount) = myBoolToStr(mbIsPrintPreview)

        ' lCount is 43 at this point, so the loop joins 44 values with 43 delimiters.
        Dim lUBound As Integer = lCount
        msSettings = vSettings(0)
        ' VB's & treats a Nothing slot as an empty string, so the skipped positions still produce
        ' their delimiters and keep later positions aligned.
        For lCount = 1 To lUBound
            msSettings = msSettings & sDelim & vSettings(lCount)
        Next
    End Sub

	''' <summary>
	''' Starts in Contact mode, then fills the defaults and builds the initial settings string.
	''' </summary>
	Public Sub New()
        On Error Resume Next

        mMode = ModeEnum.Contact
        mySetDefaultSettings()
    End Sub

    ''' <summary>
    ''' Resets the values but not the mode, so calling this later keeps whichever mode was set.
    ''' </summary>
    Protected Overrides Sub mySetDefaultSettings()
        On Error Resume Next

        msPrintID = ""
        mbIsPrintPreview = False
        msCategory = ""
        msFormatName = ""
        msHeader = ""
        mbUseDate = True
        mbUsePage = True
        mbUseNums = False
        mbUseBlank = False
        mbUseSRBold = False
        msFontName = "Arial"
        ' 240 twentieths of a point is 12 points.
        miFontSize = 240
        mbFontBold = False
        mbFontItalic = False
        mbBoldName = True
        mbPhoneRight = False
        mbLines = False
        mbPerPage = False
        mbKeep = False
        mbAlphaPage = False
        mbAlphaHeading = False
        mbUseAType = True
        mbUseACounty = False
        mbUseBlankPhones = False
        mbUseOwner = False
        miAddressOpt = 1
        miPhoneOpt = 1
        mbUseEmail2 = True
        mbUseWeb = True
        mbUseDataSheet = False
        mbUseCustom = False
        mbUseCat = False
        mbUseNotesPublic = True
        mbUseNotesPersonal = False
        mbUseEntered = False
        mbUseEdited = False
        mbUseLog = False
        mbUseBackground = False
        mbUseFolders = False
        miNumberOfCopies = 1
        miTotalPageCount = 0

        mbFolderLists = False
        ' Only the count is reset; msFolderIDs keeps its length and contents.
        miFolderCount = 0

        ' Builds the string from the defaults and copies it into msSettings_Old, so both hold the
        ' same default text afterward.
        myCreateSettings()
        msSettings_Old = msSettings
    End Sub
End Class
End Namespace
