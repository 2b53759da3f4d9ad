Option Strict Off
Option Explicit On

Imports DorvaZa.Contact

Namespace QUAVABEX
Partial Public Class ContactEditForm8

    ''' <summary>
    ''' Result fields the caller reads once the form is hidden. SetupContactApi clears them at the
    ''' start of every load. MySaveContact fills them only after UpdateContact returns 0, so IsSaved
    ''' can still be False after a successful save in which nothing had changed.
    ''' </summary>
    Public IsSaved As Boolean
    Public SavedEntryID As String
    Public SavedLastName As String
    Public SavedFirstName As String
    Public SavedCompany As String
    ''' <summary>
    ''' Written only by MyCancelClick, from mContact.EntryID. It therefore stays unchanged after a
    ''' successful save, because MySaveContact has already set mContact to Nothing.
    ''' </summary>
    Public LastEntryID As String

    '======================================================================================
    '   Setup the Form
    '======================================================================================

    '************************************************************************************
    '       DatabaseDefaults
    '************************************************************************************
    Private mbFieldsSetup As Boolean

    '************************************************************************************
    '       Date Format
    '************************************************************************************
    Private Const mcDateFormat As String = "yyyy-MM-dd HH:mm:ss"

    '************************************************************************************
    '   Contact Data
    '************************************************************************************
    Public mContactOld As DorvaZa.Contact.EditGetResult
    ''' <summary>
    ''' mContactOld holds the record exactly as GetContactApi loaded it. mContact is a clone of it
    ''' that the form edits. ContactEditUpdateCreateEx.CreateRequest compares the two to decide
    ''' which Update* flags to set, so mContactOld must not be edited. Both are set to Nothing at
    ''' the start of SetupContactApi and after a successful save.
    ''' </summary>
    Public mContact As DorvaZa.Contact.EditGetResult

    '************************************************************************************
    '   Contact Folder Data
    '************************************************************************************
    Public mContactFolderCache As DorvaZa.FolderCache.Cache
    ''' <summary>
    ''' Folder edit state. The Old list is the dialog's checked set, taken the first time the folder
    ''' dialog opens for this contact. The current list is taken each time that dialog is saved.
    ''' CreateFolderRequest ignores both lists unless mbIsValidContactFolderIDs is True.
    ''' SetupContactApi resets all four after the folder cache loads.
    ''' </summary>
    Public mbIsValidContactFolderIDsOld As Boolean
    Public mbIsValidContactFolderIDs As Boolean
    Public mContactFolderIDsOld As List(Of String)
    Public mContactFolderIDs As List(Of String)

    '************************************************************************************
    '   Contact Category Data
    '************************************************************************************
    Public mContactCatCache As DorvaZa.CatCache.CacheListResult
    ''' <summary>
    ''' Category edit state, kept the same way as the folder state. CatCopyAllToForm resets it for
    ''' each contact. SetUpdateCatLink turns the difference between the two lists into add and
    ''' remove lists.
    ''' </summary>
    Public mbIsValidContactCatIDsOld As Boolean
    Public mbIsValidContactCatIDs As Boolean
    Public mContactCatIDsOld As List(Of String)
    Public mContactCatIDs As List(Of String)

    '************************************************************************************
    '   Notes Controls
    '
    '   Public Notes  : textbox  : txtNotes0  / wpfNotes0
    '   Private Notes : textbox  : txtNotes1  / wpfNotes1
    Private wpfNotes0 As Object
    ''' <summary>
    ''' Typed as Object and used late-bound, which Option Strict Off allows. They are created only
    ''' by mySetupNotesWpf, when mbIsDpiFriendly is True. Every access is therefore placed behind a
    ''' check of that flag.
    ''' </summary>
    Private wpfNotes1 As Object
    Private wtxtNotes0 As Object
    Private wtxtNotes1 As Object
    '***********************************************************************************
    '           Notes controls with autotext
    '***********************************************************************************
    Private WithEvents txtNotes0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Created only by mySetupNotesWinForms. WithEvents lets the GotFocus handlers below attach to
    ''' these boxes even though they are built at run time.
    ''' </summary>
    Private WithEvents txtNotes1 As System.Windows.Forms.TextBox


    '******************************************************************************************
    '       Settings
    '******************************************************************************************
    Public mOptionsAddin As DorvaZa.Options.AddinSettings
    '******************************************************************************************
    '       Is DPI friendly
    '******************************************************************************************
    Private mbIsDpiFriendly As Boolean         ' do we use WPF or TextBox for a contact's note controls

    ''' <summary>
    ''' The index each tab control held just before its latest change. The Selected handlers use it
    ''' to move the other tab control away when both would show the same page.
    ''' </summary>
    Private mTabIndex1_Old As Integer           '   used to move focus when tabindexes are the same
    Private mTabIndex2_Old As Integer           '   used to move focus when tabindexes are the same

    ''' <summary>
    ''' These four properties read mContact directly. They only work while a contact is loaded,
    ''' because a successful save sets mContact to Nothing. After a save, the caller should read the
    ''' Saved* fields instead.
    ''' </summary>
    Public ReadOnly Property EntryID() As String
        Get
            Return mContact.EntryID
        End Get
    End Property

    Public ReadOnly Property LastName() As String
        Get
            Return mContact.Name.Last
        End Get
    End Property

    Public ReadOnly Property FirstName() As String
        Get
            Return mContact.Name.First
        End Get
    End Property

    Public ReadOnly Property Company() As String
        Get
            Return mContact.Name.Company
        End Get
    End Property

    ''' <summary>
    ''' Must run once before SetupContact. It applies the options, restores the tab pages and window
    ''' geometry, and then builds exactly one set of notes controls. InitializeFormData writes into
    ''' those notes controls, so they have to exist before any contact is loaded.
    ''' </summary>
    Public Sub SetupForm(ByVal uOptionsAddin As DorvaZa.Options.AddinSettings)

        ' With Resume Next, a failing step is skipped and setup carries on, so a partly configured
        ' form is still shown.
        On Error Resume Next

        Me.Icon = My.Resources.ico101
        mOptionsAddin = uOptionsAddin

        '   setup the form
        mySetupFormOptions()
        SetupTabs()

        '
        '---------------------------------------------------------------------------------------------------------------------------------------------
        '   for Win11 we replace the textboxes for public/private notes with ElementHost controls that host WPF TextBox controls
        '   these controls are DPI friendly
        '---------------------------------------------------------------------------------------------------------------------------------------------

        mySizeMe()


        ' WPF notes are used only when the spell-check option is on, the feature is not disabled,
        ' and DpiFriendly returns True. In every other case the WinForms boxes are built.
        mbIsDpiFriendly = False     '   NOTE set to True to convert to WPF controls, set to false for WinForms

        If mOptionsAddin.SpellCheck And Not gFeatureStatus.IsDisableNotesSpellCheck Then
            mbIsDpiFriendly = ContactEditForm_DpiTest.DpiFriendly()
        End If

        ' Only one of the two control sets is ever created. Every notes read, write, focus and
        ' insert elsewhere in the class branches on mbIsDpiFriendly to pick the set that exists.
        If mbIsDpiFriendly Then
            mySetupNotesWpf()
        Else
            mySetupNotesWinForms()

        End If

    End Sub

    ''' <summary>
    ''' Puts one ElementHost into each notes panel and gives each host a WPF TextBox as its child.
    ''' Index 0 is the public notes box and index 1 is the private notes box.
    ''' </summary>
    Private Sub mySetupNotesWpf()
        On Error Resume Next

        '   create element hosts and setup - WPF controls are created below


        wpfNotes0 = New System.Windows.Forms.Integration.ElementHost

        wpfNotes1 = New System.Windows.Forms.Integration.ElementHost


        panelNotes0.Controls.Add(wpfNotes0)

        panelNotes1.Controls.Add(wpfNotes1)


        '   setup element hosts
        With wpfNotes0
            .Location = New Point(0, 0)
            .Margin = New System.Windows.Forms.Padding(0)
            .Name = "wpfNotes0"
            ' The fixed size is only a starting value. The Dock = Fill at the end of this method
            ' replaces it with the panel's size.
            .Size = New System.Drawing.Size(462, 116)
            .TabIndex = 0
            .Text = ""
            .Child = Nothing
        End With


        With wpfNotes1
            .Location = New Point(0, 0)
            .Margin = New System.Windows.Forms.Padding(0)
            .Name = "wpfNotes1"
            .Size = New System.Drawing.Size(462, 116)
            .TabIndex = 0
            .Text = ""
            .Child = Nothing
        End With


        ' Spell checking starts off. chkSpellCheck0 and chkSpellCheck1 switch it on later through
        ' mySpellCheckChanged. MaxLength matches the 100000 limit used for the WinForms boxes.
        wtxtNotes0 = New System.Windows.Controls.TextBox()
        With wtxtNotes0
            .TextWrapping = System.Windows.TextWrapping.Wrap
            .AcceptsReturn = True
            .AcceptsTab = True
            .SpellCheck.IsEnabled = False
            .MaxLength = 100000
            .Text = ""
            .VerticalScrollBarVisibility = System.Windows.Controls.ScrollBarVisibility.Auto
        End With


        '       An element Host can only have a single child.  add the textbox
        wpfNotes0.Child = wtxtNotes0


        wtxtNotes1 = New System.Windows.Controls.TextBox()

        With wtxtNotes1
            .TextWrapping = System.Windows.TextWrapping.Wrap
            .AcceptsReturn = True
            .AcceptsTab = True
            .SpellCheck.IsEnabled = False
            .MaxLength = 100000
            .Text = ""
            .VerticalScrollBarVisibility = System.Windows.Controls.ScrollBarVisibility.Auto
        End With


        '       An element Host can only have a single child.  add the textbox
        wpfNotes1.Child = wtxtNotes1


        ' Docking is done last, after the child is attached, so the host and its TextBox follow
        ' the panel size from then on.
        wpfNotes0.Dock = System.Windows.Forms.DockStyle.Fill
        wpfNotes1.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub


    ''' <summary>
    ''' The fallback notes editor: two multiline WinForms TextBoxes, docked into the same panels the
    ''' WPF hosts would use.
    ''' </summary>
    Private Sub mySetupNotesWinForms()
        '
        '   add the winforms notes controls to the contact edit form

        txtNotes0 = New System.Windows.Forms.TextBox()
        With txtNotes0
            .Multiline = True
            .ScrollBars = Windows.Forms.ScrollBars.Vertical
            .Name = "txtNotes0"
            .Text = ""
            .MaxLength = 100000
            .TabIndex = 0
        End With

        txtNotes1 = New System.Windows.Forms.TextBox()
        With txtNotes1
            .Multiline = True
            .ScrollBars = Windows.Forms.ScrollBars.Vertical
            .Name = "txtNotes1"
            .Text = ""
            .MaxLength = 100000
            .TabIndex = 0
        End With

        '   now add the winforms controls
        panelNotes0.Controls.Add(txtNotes0)

        panelNotes1.Controls.Add(txtNotes1)

        txtNotes0.Dock = System.Windows.Forms.DockStyle.Fill
        txtNotes1.Dock = System.Windows.Forms.DockStyle.Fill

        ' The spell-check checkboxes are hidden here because their handlers act only in WPF mode.
        chkSpellCheck0.Visible = False
        chkSpellCheck1.Visible = False

    End Sub

    ''' <summary>
    ''' Lets a caller re-apply changed add-in options without rebuilding the notes controls or the
    ''' tabs.
    ''' </summary>
    Public Sub SetupFormOptions(uOptionsAddin As DorvaZa.Options.AddinSettings)

        On Error Resume Next

        mOptionsAddin = uOptionsAddin

        '   setup the form
        mySetupFormOptions()

    End Sub

    Private Sub mySetupFormOptions()
        On Error Resume Next

        ' The referral field appears only when the option is on and the feature is not disabled.
        ' UpdateContact and FormClosing also mask UpdateReferBy with the same option, so a hidden
        ' field is never sent.
        conEdit.SetupOptions(mOptionsAddin.ReferralField And Not gFeatureStatus.IsDisableReferralField)

    End Sub

    ''' <summary>
    ''' Copies the loaded mContact into every control. SetupContactApi calls it only after a
    ''' successful load and a successful folder-cache load. The order matters: fields must be set up
    ''' before conEdit and conCustom show data, and the notes controls must exist.
    ''' </summary>
    Private Sub InitializeFormData()

        On Error GoTo ErrHandler

        ' GetContactApi guarantees Rights is not Nothing, so this read is safe right after a load.
        ' Without the CanEditNonInfo right the whole form becomes read-only.
        Dim bIsReadOnlyAll As Boolean = Not mContact.Rights.CanEditNonInfo


        '   setup our combo/drop lists from contact actions
        If Not mbFieldsSetup Then SetupFields(gDbmainFrm.ContactEditFields)

        conEdit.ShowData(mContact)

        conCustom.ShowData(mContact.Customs, True, False)

        ' The find labels are reset for each contact, so a count such as "2 of 5" from the
        ' previous contact is not left showing.
        lblFind0.Text = "find text"
        lblFind1.Text = "find text"

        ' add notes controls
        CopyNotesPublicToFormData()

        ' add notes controls
        CopyNotesPrivateToFormData()

        '   setup category controls from contact
        CatCopyAllToForm()

        '   setup folder controls from contact
        FolderCopyAllToForm()

        '   Read only stuff
        cmdSave.Visible = Not bIsReadOnlyAll
        lblReadOnlyAll.Visible = bIsReadOnlyAll

        If mbIsDpiFriendly Then
            '   NOTE WPF controls READ ONLY is done via .IsReadOnly property
            myReadOnlyWpf(bIsReadOnlyAll)
        Else
            '   windows forms can be handled via READ ONLY property
            txtNotes0.ReadOnly = bIsReadOnlyAll
            txtNotes1.ReadOnly = bIsReadOnlyAll
        End If

        cmdDate0.Visible = Not bIsReadOnlyAll
        cmdTime0.Visible = Not bIsReadOnlyAll
        cmdDate1.Visible = Not bIsReadOnlyAll
        cmdTime1.Visible = Not bIsReadOnlyAll


        ' In read-only mode the autotext toggle is hidden and unchecked. Otherwise both editor
        ' controls take the stored user preference.
        If bIsReadOnlyAll Then
            chkDisableAutotext.Checked = False
            chkDisableAutotext.Visible = False
        Else
            '   Autotext
            chkDisableAutotext.Visible = True
            Dim bNoAutoFormat As Boolean = gDbmainFrm.UserSettings.NoAutoFormat

            chkDisableAutotext.Checked = bNoAutoFormat
            conEdit.DisableAutotext = bNoAutoFormat
            conCustom.DisableAutotext = bNoAutoFormat
        End If

        Exit Sub
ErrHandler:
        Resume Next
    End Sub


    '****************************************************************************************************
    '       In WPF you control if the document is ReadOnly by setting .IsReadOnly
    '****************************************************************************************************
    Private Sub myReadOnlyWpf(bReadOnlyAll As Boolean)
        ' WPF TextBox has IsReadOnly instead of ReadOnly. The late-bound calls only work when the
        ' WPF controls exist.
        wtxtNotes0.IsReadOnly = bReadOnlyAll

        wtxtNotes1.IsReadOnly = bReadOnlyAll
    End Sub

    '   ======================================================================================
    '       Write to the Contact
    '   ======================================================================================

    '***************************************************************************************************************
    '   Data Copy subroutines
    '***************************************************************************************************************
    Private Sub CopyFormDataToContact()

        On Error Resume Next

        CopyFormDataToNotesPublic()

        CopyFormDataToNotesPrivate()

        conCustom.StoreAllValues()

    End Sub

    '   ======================================================================================
    '       Options
    '   ======================================================================================

    Private Sub chkDisableAutotext_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles chkDisableAutotext.CheckStateChanged

        On Error Resume Next

        ' InitializeFormData sets Checked in code, possibly while the form is hidden. The Visible
        ' check keeps that programmatic change from being written back to the user settings. Only
        ' toggles made while the form is visible, including F2, are saved.
        If Me.Visible Then
            Dim bNoAutoFormat As Boolean = chkDisableAutotext.Checked

            gDbmainFrm.UserSettings.NoAutoFormat = bNoAutoFormat

            conEdit.DisableAutotext = bNoAutoFormat
            conCustom.DisableAutotext = bNoAutoFormat
        End If
    End Sub
    '   ======================================================================================
    '       Keyboard shortcuts
    '   ======================================================================================
    Private Sub ContactEditForm8_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error Resume Next

        Dim bIgnorekey As Boolean = False

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            If mbIsDpiFriendly Then
                bIgnorekey = mySuppressKeyWpf()
            Else
                bIgnorekey = Not (txtNotes0.Focused OrElse txtNotes1.Focused)
            End If
        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.F2 Then
            ' Changing Checked raises CheckStateChanged, and that handler saves the new preference
            ' and applies it.
            chkDisableAutotext.Checked = Not chkDisableAutotext.Checked
        ElseIf eventArgs.KeyCode = Windows.Forms.Keys.O AndAlso eventArgs.Alt Then
            '   NOTE for notes we use ALT-O to move the cursor to the notes
            If mbIsDpiFriendly Then
                myFocusNotesWpf(0)
            Else
                txtNotes0.Focus()
            End If
        End If

        ' bIgnorekey stays False for every key other than Return, so those keys are never
        ' suppressed here.
        eventArgs.SuppressKeyPress = bIgnorekey
    End Sub

    ''' <summary>
    ''' If an error occurs, Resume Next lets the function end without a return value, so it returns
    ''' False and the key is not suppressed.
    ''' </summary>
    Private Function mySuppressKeyWpf() As Boolean
        On Error Resume Next

        Return Not (wtxtNotes0.IsFocused OrElse wtxtNotes1.IsFocused)
    End Function

    '************************************************************************************************************
    '       For WPF WinForm hosted controls set focus on the hosted control
    '************************************************************************************************************
    Private Sub myFocusNotesWpf(Index As Integer)
        On Error Resume Next

        If Index = 0 Then
            wtxtNotes0.Focus()
        Else
            wtxtNotes1.Focus()
        End If

    End Sub

    '   ======================================================================================
    '       Close the Form
    '   ======================================================================================

    '********************************************************************************************
    '       Remember windows settings
    '********************************************************************************************
    Private Sub mySaveSettings()

        Try
            Dim fRegSetting As New RegistryPBSettings

            '   save window state
            fRegSetting.SaveEditFormWindowState(Me.WindowState)

            '   restore screen level 
            If Me.WindowState = FormWindowState.Normal Then
                fRegSetting.SaveEditFormLocation(Me.Location)
                fRegSetting.SaveEditFormSize(Me.Size)
            Else

                fRegSetting.SaveEditFormLocation(Me.RestoreBounds.Location)
                fRegSetting.SaveEditFormSize(Me.RestoreBounds.Size)
            End If
            '   ok save the current tab values
            fRegSetting.SaveEditFormTab1(TabControl1.SelectedIndex)

            fRegSetting.SaveEditFormTab2(TabControl2.SelectedIndex)

            '   we have saved them
            fRegSetting.SaveEditFormSaved(True)

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' A user close is always cancelled. The form is hidden instead, through MySaveClick or
    ''' MyCancelClick, so the instance can be used again. For any other close reason the original
    ''' Cancel value is passed through unchanged.
    ''' </summary>
    Private Sub ContactEditForm8_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim bHasData As Boolean
        Dim uReq As DorvaZa.Contact.EditUpdateRequest

        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Cancel = True    'cancel the unload

            '   only go through these checks IF we can save the contact
            If cmdSave.Visible Then
                '   netfx08072017 get updated info from form controls
                CopyFormDataToContact()

                Dim uFolderUpdateReq As DorvaZa.ContactFolderLinks.UpdateRequest

                ' A pending folder change alone counts as data to save, so the text-field
                ' comparison is skipped in that case.
                uFolderUpdateReq = CreateFolderRequest()

                If uFolderUpdateReq IsNot Nothing Then
                    bHasData = True
                Else

                    '   check to see if any of the text fields have new info
                    uReq = QUAVABEX.Api.ModelsEx.ContactEditUpdateCreateEx.CreateRequest(mContact, mContactOld)

                    '   netfx09132016 include category link changes
                    SetUpdateCatLink(uReq)

                    ' UpdateReferBy is masked here in the same way as in UpdateContact, so the
                    ' prompt agrees with what would actually be sent.
                    uReq.UpdateReferBy = uReq.UpdateReferBy AndAlso mOptionsAddin.ReferralField

                    uReq.UpdateEditDate = uReq.UpdateEditDate OrElse uFolderUpdateReq IsNot Nothing

                    bHasData = ContactChanged(uReq)
                End If

                If bHasData Then
                    Dim yesNoCancel As Integer
                    ' A positive result saves, and a negative result discards and hides the form.
                    ' Zero does neither, which leaves the form open because Cancel is already
                    ' True.
                    yesNoCancel = oaMsgBoxYesNoCancel(Me, "Save your changes to this contact?", "", False)
                    If yesNoCancel > 0 Then
                        ' If the save fails, for example because no name is entered, the form
                        ' stays visible and the user can correct it.
                        MySaveClick()
                    ElseIf yesNoCancel < 0 Then
                        MyCancelClick()
                    End If
                Else
                    MyCancelClick()
                End If
            Else
                MyCancelClick()
            End If
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub cmdSave_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSave.Click

        On Error Resume Next

        MySaveClick()

    End Sub

    ''' <summary>
    ''' Giving cmdSave focus and pumping messages makes the control being edited lose focus and
    ''' process its pending events before the data is read. Window settings are saved even when
    ''' MySaveContact fails.
    ''' </summary>
    Private Sub MySaveClick()

        On Error Resume Next

        cmdSave.Focus()
        Application.DoEvents()

        MySaveContact(True)


        '******************************************************************************************
        '       Remember windows settings
        '******************************************************************************************
        mySaveSettings()


    End Sub

    '*******************************************************************************************
    '   SetupActiveContact         
    '     execute this to setup active contact
    '******************************************************************************************
    Public Function SetupActiveContact() As Integer
        Return SetupContact("", True)
    End Function

    '*******************************************************************************************
    '   SetupContact
    '   sub handles setting up the form if we have an entry id for an existing contact
    '
    '   in addition we have a special mode if bActiveentry = true and we use the current contact
    '******************************************************************************************
    Public Function SetupContact(Optional sEntryID As String = "", Optional bActiveEntry As Boolean = True) As Integer
        Return SetupContactApi(sEntryID, bActiveEntry, Nothing)
    End Function

    ''' <summary>
    ''' Gives a rough age of a UTC time for lock messages. The absolute difference in minutes is
    ''' placed into a band. For example, a lock taken 150 minutes ago gives "over 2 hours", 45
    ''' minutes gives "45 minutes", and 0 or 1 minute gives "1 minute". CInt rounds the fractional
    ''' minutes.
    ''' </summary>
    Public Function FormatDateDiff(dUtc As Date) As String
        Dim uRet As String = ""
        Try

            Dim iMins As Integer = CInt(dUtc.Subtract(Date.UtcNow).TotalMinutes)
            If iMins < 0 Then iMins = -iMins
            If iMins <= 1 Then
                uRet = "1 minute"
            ElseIf iMins >= (24 * 60) Then
                uRet = "over 1 day"
            ElseIf iMins >= (6 * 60) Then
                uRet = "over 6 hours"
            ElseIf iMins >= (2 * 60) Then
                uRet = "over 2 hours"
            ElseIf iMins >= (1 * 60) Then
                uRet = "over 1 hour"
            Else
                uRet = String.Format("{0} minutes", iMins)
            End If

        Catch
        End Try
        Return uRet
    End Function

    ''' <summary>
    ''' Same measure as FormatDateDiff but never banded. For example, 95.4 minutes becomes "95
    ''' minutes".
    ''' </summary>
    Public Function FormatDateDiff2(dUtc As Date) As String
        Dim uRet As String = ""
        Try

            Dim iMins As Integer = CInt(dUtc.Subtract(Date.UtcNow).TotalMinutes)
            If iMins < 0 Then iMins = -iMins
            If iMins <= 1 Then
                uRet = "1 minute"
            Else
                uRet = String.Format("{0} minutes", iMins)
            End If

        Catch
        End Try
        Return uRet
    End Function

    ''' <summary>
    ''' Loads a contact with a lock and fills the form. It returns 0 on success, -1 for an invalid
    ''' ID, -199 for denied, deleted, not-found or locked, -101 when the load fails, -999 for an
    ''' unexpected exception, or any nonzero code from LoadFolderCacheContact. Each stage runs only
    ''' while iRet is still 0.
    ''' </summary>
    Public Function SetupContactApi(Optional sEntryID As String = "", Optional bActiveEntry As Boolean = True, Optional uNewData As DorvaZa.Contact.EditGetResult = Nothing) As Integer

        Dim iRet As Integer
        Dim uErr As String = ""

        Try
            IsSaved = False
            SavedEntryID = ""
            SavedLastName = ""
            SavedFirstName = ""
            SavedCompany = ""

            ' In active-entry mode the search display's current entry replaces any sEntryID passed
            ' in.
            If bActiveEntry Then
                '   setup to get current entryid
                sEntryID = gDbmainFrm.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            End If

            ' setup control on the form
            mContactOld = Nothing
            mContact = Nothing

            ' Requires a GUID in "B" format that is not the null GUID. Otherwise loading never
            ' starts.
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                iRet = -1
                uErr = "Invalid EntryID for Contact Edit Form"
            End If

            If iRet = 0 Then
                Dim bLockError As Boolean
                Dim bTryLater As Boolean

                bTryLater = False
                ' bTryLater is set to True at the top of each pass, so the loop ends after a
                ' single attempt. The only exception is a successful forced unlock, which sets it
                ' to False and repeats the load so that this user's lock is taken.
                Do

                    bTryLater = True

                    bLockError = False

                    iRet = GetContactApi(sEntryID, bLockError, uErr)

                    If iRet = 0 Then
                        ' mContact is a clone, so edits never touch mContactOld. Merged uNewData
                        ' goes only into mContact, which makes it appear as a change when the two
                        ' are compared.
                        mContact = QUAVABEX.Api.ModelsEx.ContactEditGetCloneEx.CopyContact(mContactOld)
                        CopyNewDataApi(uNewData)

                    ElseIf bLockError = True Then
                        Dim uMsg As String

                        ' mContactOld is set even when the lock is denied, so the lock owner and
                        ' lock dates can be read here.
                        uMsg = String.Format("{0} is editing the contact (starting {1} ago).", mContactOld.LockedByUserName, FormatDateDiff(mContactOld.LockedByUTCDate)) + System.Environment.NewLine + System.Environment.NewLine

                        If mContactOld.CanForceUnlockNow = True Then

                            uMsg = uMsg + String.Format("You can unlock the contact now, however {0} will lose any changes made to the contact.", mContactOld.LockedByUserName) + System.Environment.NewLine + System.Environment.NewLine +
                            "Would you like to unlock the contact now?"

                            If oaMsgBoxYesNo(Me, uMsg, "Contact Locked", True, False) Then
                                ' On a successful unlock the loop runs GetContactApi again. If the
                                ' user declines, uErr is cleared, so iRet stays -199 but no
                                ' message box is shown.
                                If ApiContactUnlock.UnlockByEntryID(sEntryID, uErr) IsNot Nothing Then
                                    bTryLater = False
                                End If
                            Else
                                uErr = ""
                            End If
                        Else
                            uMsg = uMsg + String.Format("Please contact {0} or an administrator to unlock the contact.", mContactOld.LockedByUserName)

                            ' The note about the time left is added only while the forced-unlock
                            ' time is still in the future.
                            If mContactOld.CanUnlockUTCDate >= Date.UtcNow Then
                                uMsg = uMsg + System.Environment.NewLine + System.Environment.NewLine + String.Format("You will also have the option to unlock the contact in about {0}.", FormatDateDiff2(mContactOld.CanUnlockUTCDate))
                            End If

                            uErr = uMsg
                        End If

                    End If
                Loop While (bTryLater = False)
            End If

            If iRet = 0 Then
                ' The contact's folder cache must load before InitializeFormData, because
                ' FolderCopyAllToForm binds the folder tree to it.
                iRet = DbMainModContact.LoadFolderCacheContact(sEntryID, mContactFolderCache, uErr)

                If iRet = 0 Then
                    '   reset our folders
                    mbIsValidContactFolderIDsOld = False
                    mbIsValidContactFolderIDs = False
                    mContactFolderIDsOld = Nothing
                    mContactFolderIDs = Nothing
                End If
            End If

            If iRet = 0 Then
                InitializeFormData()
            End If

            If iRet = 0 Then
                SetupNextPrev(bActiveEntry)
            End If


        Catch ex As Exception
            iRet = -999
            uErr = "Unable to SetupContact" + System.Environment.NewLine + System.Environment.NewLine + ex.ToString()
        Finally
            ' A message appears only on failure and only when there is text to show. Declining a
            ' forced unlock therefore fails silently.
            If iRet <> 0 Then
                If Not String.IsNullOrEmpty(uErr) Then oaMsgBox(Me, uErr, "")
            End If
        End Try

        Return iRet

    End Function

    ''' <summary>
    ''' Merges data supplied by the caller into the freshly loaded mContact. Lists are appended to
    ''' and notes are combined. Nothing already in the contact is removed. Passing Nothing leaves
    ''' the contact as loaded.
    ''' </summary>
    Private Sub CopyNewDataApi(uNewData As DorvaZa.Contact.EditGetResult)

        If uNewData IsNot Nothing Then

            CopyNewDataAddressApi(uNewData)

            CopyNewDataPhoneApi(uNewData)

            CopyNewDataEmailApi(uNewData)

            CopyNewDataWebApi(uNewData)

            CopyNewDataNotesApi(uNewData)

        End If

    End Sub

    ''' <summary>
    ''' The merge is by position. Only entries whose index is beyond the current count are copied.
    ''' For example, if the contact has 2 addresses and uNewData has 4, entries 2 and 3 are added
    ''' with Order 2 and 3. Entries at indexes 0 and 1 are never compared. If uNewData has fewer
    ''' entries, nothing is added.
    ''' </summary>
    Private Sub CopyNewDataAddressApi(uNewData As DorvaZa.Contact.EditGetResult)

        If uNewData.Addresses IsNot Nothing AndAlso uNewData.Addresses.Count > 0 Then
            ' Relies on mContact.Addresses not being Nothing. GetContactApi ensures this for
            ' mContactOld before it is cloned.
            Dim iAddPos As Integer = mContact.Addresses.Count

            For i As Integer = iAddPos To uNewData.Addresses.Count - 1
                Dim bItem As DorvaZa.Contact.AddressItem = uNewData.Addresses(i)
                mContact.Addresses.Add(New DorvaZa.Contact.AddressItem() With {
                    .Order = i,
                    .Type = bItem.Type,
                    .Company = bItem.Company,
                    .Position = bItem.Position,
                    .Dept = bItem.Dept,
                    .StreetA = bItem.StreetA,
                    .StreetB = bItem.StreetB,
                    .City = bItem.City,
                    .State = bItem.State,
                    .Zip = bItem.Zip,
                    .Country = bItem.Country,
                    .County = bItem.County
                })
            Next i
        End If
    End Sub

    ''' <summary>
    ''' The same positional append as for addresses. Only phones at indexes at or above the
    ''' contact's current count are copied, each with Order equal to its index.
    ''' </summary>
    Private Sub CopyNewDataPhoneApi(uNewData As DorvaZa.Contact.EditGetResult)

        If uNewData.Phones IsNot Nothing AndAlso uNewData.Phones.Count > 0 Then

            Dim iAddPos As Integer = mContact.Phones.Count

            For i As Integer = iAddPos To uNewData.Phones.Count - 1
                Dim bItem As DorvaZa.Contact.PhoneItem = uNewData.Phones(i)
                mContact.Phones.Add(New DorvaZa.Contact.PhoneItem() With {
                        .Order = i,
                        .Type = bItem.Type,
                        .Country = bItem.Country,
                        .AreaCode = bItem.AreaCode,
                        .Number = bItem.Number,
                        .Extension = bItem.Extension
                    })

            Next i
        End If

    End Sub

    ''' <summary>
    ''' The same positional append for e-mail entries, copying Type and Address.
    ''' </summary>
    Private Sub CopyNewDataEmailApi(uNewData As DorvaZa.Contact.EditGetResult)

        If uNewData.Emails IsNot Nothing AndAlso uNewData.Emails.Count > 0 Then
            Dim iAddPos As Integer = mContact.Emails.Count

            For i As Integer = iAddPos To uNewData.Emails.Count - 1
                Dim bItem As DorvaZa.Contact.EmailItem = uNewData.Emails(i)
                mContact.Emails.Add(New DorvaZa.Contact.EmailItem() With {
                        .Order = i,
                        .Type = bItem.Type,
                        .Address = bItem.Address
                    })

            Next i

        End If

    End Sub

    ''' <summary>
    ''' The same positional append for web entries, copying Type and Address.
    ''' </summary>
    Private Sub CopyNewDataWebApi(uNewData As DorvaZa.Contact.EditGetResult)

        If uNewData.Webs IsNot Nothing AndAlso uNewData.Webs.Count > 0 Then
            Dim iAddPos As Integer = mContact.Webs.Count

            For i As Integer = iAddPos To uNewData.Webs.Count - 1
                Dim bItem As DorvaZa.Contact.WebItem = uNewData.Webs(i)
                mContact.Webs.Add(New DorvaZa.Contact.WebItem() With {
                        .Order = i,
                        .Type = bItem.Type,
                        .Address = bItem.Address
                    })

            Next i
        End If
    End Sub

    ''' <summary>
    ''' Combines the notes without duplicating text, using case-sensitive Contains. Take existing
    ''' notes "abc". Incoming "abc def" contains them, so it replaces them. Incoming "xyz" is
    ''' appended after a new line, giving "abc" + NewLine + "xyz". If the existing notes already
    ''' contain the incoming text, nothing changes. Blank incoming notes are ignored.
    ''' </summary>
    Private Sub CopyNewDataNotesApi(uNewData As DorvaZa.Contact.EditGetResult)

        If Not String.IsNullOrWhiteSpace(uNewData.Notes) Then
            If String.IsNullOrWhiteSpace(mContact.Notes) Then
                mContact.Notes = uNewData.Notes
            Else
                If mContact.Notes <> uNewData.Notes Then
                    If uNewData.Notes.Contains(mContact.Notes) Then
                        mContact.Notes = uNewData.Notes
                    ElseIf Not mContact.Notes.Contains(uNewData.Notes) Then
                        mContact.Notes += Environment.NewLine + uNewData.Notes
                    End If
                End If
            End If
        End If

    End Sub

    '   ======================================================================================
    '       Adjust the Next and Previous Buttons
    '   ======================================================================================

    Private Sub SetupNextPrev(bActiveEntry As Boolean)
        On Error Resume Next

        ' Prev is disabled at index 0, and Next is disabled at the last index. For example, with a
        ' count of 5, index 4 disables Next. Both buttons are hidden when the contact was not
        ' opened from the active search entry.
        If bActiveEntry Then
            If (gDbmainFrm.SRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current)) = 0 Then
                cmdPrev.Enabled = False
            Else
                cmdPrev.Enabled = True
            End If
            If (gDbmainFrm.SRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current)) >= gDbmainFrm.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) - 1 Then
                cmdNext.Enabled = False
            Else
                cmdNext.Enabled = True
            End If
            cmdPrev.Visible = True
            cmdNext.Visible = True
        Else
            cmdPrev.Visible = False
            cmdNext.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the combo boxes and custom-field definitions once and sets the latch checked by
    ''' InitializeFormData. Both editors share the single lstDrop list box.
    ''' </summary>
    Public Sub SetupFields(uFields As DorvaZa.FieldList.ContactEditListResult)

        On Error Resume Next

        mbFieldsSetup = True

        conEdit.HideCreateBy = False

        ' Contact Edit Form - Combos etc
        conEdit.SetupFields(uFields)
        conEdit.DropListBox = lstDrop

        ' Contact Edit Form - Custom Fields
        conCustom.SetupFields(uFields)
        conCustom.DropListBox = lstDrop

    End Sub

    '   ======================================================================================
    '       Next and Previous Buttons
    '   ======================================================================================
    Private Sub cmdNext_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdNext.Click

        On Error Resume Next

        ' Focus and DoEvents make the control being edited process its pending events before the
        ' save inside GotoNextOrPrev reads the data.
        cmdNext.Focus()
        System.Windows.Forms.Application.DoEvents()

        GotoNextOrPrev(True)
    End Sub
    Private Sub cmdPrev_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdPrev.Click

        On Error Resume Next

        cmdPrev.Focus()
        System.Windows.Forms.Application.DoEvents()

        GotoNextOrPrev(False)
    End Sub

    '*****************************************************************************************
    '       The prev and next items
    '*****************************************************************************************
    Private Sub GotoNextOrPrev(bNext As Boolean)

        On Error Resume Next

        Dim bOk As Boolean = True

        If cmdSave.Visible Then
            If Not MySaveContact(False) Then
                bOk = False
            End If
        End If


        If bOk Then

            If bNext Then
                ' Scrolling changes the display's active entry. SetupActiveContact then reads that
                ' entry, so the scroll must come first.
                gDbmainFrm.SRDisplay.ScrollDown()
            Else
                gDbmainFrm.SRDisplay.ScrollUp()
            End If

            ' This check accepts any valid "B" GUID. SetupContactApi then applies its own stricter
            ' check that also rejects the null GUID.
            If Not AccGuidHelper.IsValidGuid(gDbmainFrm.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current), "B") Then
                oaMsgBox(Me, "Unable to load the contact. Edit canceled.", "")
                MyCancelClick()
            Else
                If SetupActiveContact() = 0 Then

                    '   set focus and cursor positon to the name edit field
                    conEdit.SetFocusToName(0)
                    Me.Refresh()
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                Else
                    oaMsgBox(Me, "Unable to show the contact. Edit canceled.", "")
                    MyCancelClick()
                End If
            End If

        End If

    End Sub

    Private Sub cmdClearPanel_Click(Sender As Object, e As EventArgs) Handles cmdClearPanel.Click

        On Error Resume Next

        ' The confirmation defaults to the second button (the final True/False arguments). Only a
        ' positive answer clears the values.
        If oaMsgBoxYesNo(Me, "Are you sure you want to clear ALL custom field values in the selected panel?", "", True, False) Then
            conCustom.ClearCurrentPanel()
        End If

    End Sub


    '   ======================================================================================
    '       Notes DB to Form and Form to DB
    '   ======================================================================================
    '***************************************************************************************************************
    '   Data Copy subroutines - public notes
    '***************************************************************************************************************
    '   Notes : DB to Form FIELD 0 - Public Notes
    Private Sub CopyNotesPublicToFormData()

        ' Public notes go to box 0. GetContactApi replaces a Nothing value with "".
        On Error Resume Next

        If mbIsDpiFriendly Then

            wtxtNotes0.Text = mContact.Notes

        Else

            txtNotes0.Text = mContact.Notes

        End If

    End Sub

    '   Notes : Form Data to Contact - Public notes
    Private Sub CopyFormDataToNotesPublic()
        ' Reads whichever public-notes control was built. CopyFormDataToContact calls this before
        ' every comparison with mContactOld.
        On Error Resume Next

        If mbIsDpiFriendly Then

            mContact.Notes = wtxtNotes0.Text

        Else

            mContact.Notes = txtNotes0.Text

        End If

    End Sub

    '***************************************************************************************************************
    '   Data Copy subroutines - private notes
    '***************************************************************************************************************
    '   Notes : DB to Form FIELD 1 - Private Notes
    Private Sub CopyNotesPrivateToFormData()
        ' Private notes (MyNotes) go to box 1.
        On Error Resume Next

        If mbIsDpiFriendly Then

            wtxtNotes1.Text = mContact.MyNotes

        Else

            txtNotes1.Text = mContact.MyNotes

        End If

    End Sub

    Private Sub CopyFormDataToNotesPrivate()
        ' Reads whichever private-notes control was built back into mContact.MyNotes.
        On Error Resume Next

        If mbIsDpiFriendly Then

            mContact.MyNotes = wtxtNotes1.Text

        Else

            mContact.MyNotes = txtNotes1.Text

        End If

    End Sub

    '*******************************************************************************************
    '   Insert Phrase
    '******************************************************************************************
    Private Sub cmdInsertPhraseNotes0_Click(Sender As Object, e As EventArgs) Handles cmdInsertPhraseNotes0.Click

        On Error Resume Next
        ShowPhraseList(0)
    End Sub
    Private Sub cmdInsertPhraseNotes1_Click(Sender As Object, e As EventArgs) Handles cmdInsertPhraseNotes1.Click

        On Error Resume Next
        ShowPhraseList(1)

    End Sub

    ''' <summary>
    ''' Shows the phrase picker modally. A chosen phrase is inserted at the caret of notes box Index
    ''' (0 for public, otherwise private), and focus returns to that box. The Using block disposes
    ''' the dialog afterwards.
    ''' </summary>
    Private Sub ShowPhraseList(Index As Integer)
        On Error Resume Next

        Dim fPhrase As String = ""

        Using fPhrases = New frmPhraseNet()
            fPhrases.SetupForInsert(gDbmainFrm.UserSettings)

            With fPhrases
                Cursor.Current = Cursors.Default
                .ShowDialog(Me)

                fPhrase = .SelectedPhrase

                If fPhrase.Length > 0 Then
                    If mbIsDpiFriendly Then
                        ' add notes controls
                        InsertTextWpf(Index, fPhrase)
                        myFocusNotesWpf(Index)
                    Else
                        If Index = 0 Then
                            InsertTextWinForm(txtNotes0, fPhrase)
                            txtNotes0.Focus()
                        Else
                            InsertTextWinForm(txtNotes1, fPhrase)
                            txtNotes1.Focus()
                        End If
                    End If
                End If
            End With

        End Using

    End Sub


    '   ======================================================================================
    '       Cancel the Edit Form
    '   ======================================================================================
    Private Sub cmdCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error Resume Next
        MyCancelClick()

    End Sub

    ''' <summary>
    ''' Releases this user's lock only when the contact is locked and its LockID is a valid,
    ''' non-null GUID. After a successful save mContact is Nothing, so nothing is unlocked here. The
    ''' form is hidden rather than closed, so SetupContact can use the same instance again.
    ''' </summary>
    Private Sub MyCancelClick()

        On Error Resume Next

        '   if we have locked the contact then unlock it

        If mContact IsNot Nothing Then

            LastEntryID = mContact.EntryID

            If mContact.IsLocked AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(mContact.LockID, "B") Then
                ApiContactUnlock.UnlockByLockID(mContact.LockID, Nothing)
            End If
        End If

        '   netfx08232017 save form size, location etc. as form closes not when we open the form
        mySaveSettings()

        Me.Hide()

    End Sub

    '   ======================================================================================
    '       Spell Check
    '   ======================================================================================
    Private Sub chkSpellCheck0_CheckedChanged(sender As Object, e As EventArgs) Handles chkSpellCheck0.CheckedChanged
        ' Spell checking exists only on the WPF TextBox. In WinForms mode these checkboxes are
        ' hidden and the handler does nothing.
        If (mbIsDpiFriendly) Then
            mySpellCheckChanged(0)
        End If
    End Sub

    Private Sub mySpellCheckChanged(Index As Integer)
        On Error Resume Next
        ' The Nothing checks guard against the box not having been created. Index 0 follows
        ' chkSpellCheck0 and any other value follows chkSpellCheck1.
        If Index = 0 Then
            If wtxtNotes0 IsNot Nothing Then
                wtxtNotes0.SpellCheck.IsEnabled = chkSpellCheck0.Checked
            End If
        Else
            If wtxtNotes1 IsNot Nothing Then
                wtxtNotes1.SpellCheck.IsEnabled = chkSpellCheck1.Checked
            End If
        End If
    End Sub

    Private Sub chkSpellCheck1_CheckedChanged(sender As Object, e As EventArgs) Handles chkSpellCheck1.CheckedChanged
        If (mbIsDpiFriendly) Then
            mySpellCheckChanged(1)
        End If
    End Sub

    '   ======================================================================================
    '       Buttons to Insert Dates and Times
    '   ======================================================================================
    Private Sub cmdTime0_Click(Sender As Object, e As EventArgs) Handles cmdTime0.Click
        On Error Resume Next

        Dim sToInsert As String
        ' The format gives hour, minutes and the culture's AM/PM designator, for example "3:07PM
        ' ". The trailing space separates the stamp from whatever is typed next.
        sToInsert = Date.Now.ToString("h:mmtt ")

        If mbIsDpiFriendly Then
            InsertTextWpf(0, sToInsert)
            myFocusNotesWpf(0)
        Else
            InsertTextWinForm(txtNotes0, sToInsert)
            txtNotes0.Focus()
        End If
    End Sub
    Private Sub cmdTime1_Click(Sender As Object, e As EventArgs) Handles cmdTime1.Click
        On Error Resume Next

        Dim sToInsert As String
        sToInsert = Date.Now.ToString("h:mmtt ")

        If mbIsDpiFriendly Then
            InsertTextWpf(1, sToInsert)
            myFocusNotesWpf(1)
        Else
            InsertTextWinForm(txtNotes1, sToInsert)
            txtNotes1.Focus()
        End If

    End Sub

    Private Sub cmdDate0_Click(Sender As Object, e As EventArgs) Handles cmdDate0.Click
        On Error Resume Next

        Dim sFormat As String

        ' The month comes first by default, and the day first when the user's setting asks for it.
        ' In .NET custom formats "/" is replaced by the current culture's date separator. The
        ' trailing space has the same purpose as in the time stamp.
        sFormat = "MM/dd/yyyy "

        If gDbmainFrm.UserSettings.DateFormatIsDMY Then
            sFormat = "dd/MM/yyyy "
        End If

        Dim sToInsert As String
        sToInsert = Date.Now.ToString(sFormat)

        If mbIsDpiFriendly Then
            InsertTextWpf(0, sToInsert)
            myFocusNotesWpf(0)
        Else
            InsertTextWinForm(txtNotes0, sToInsert)
            txtNotes0.Focus()
        End If

    End Sub
    Private Sub cmdDate1_Click(Sender As Object, e As EventArgs) Handles cmdDate1.Click
        On Error Resume Next

        Dim sFormat As String

        sFormat = "MM/dd/yyyy "

        If gDbmainFrm.UserSettings.DateFormatIsDMY Then
            sFormat = "dd/MM/yyyy "
        End If

        Dim sToInsert As String = Date.Now.ToString(sFormat)

        If mbIsDpiFriendly Then
            InsertTextWpf(1, sToInsert)
            myFocusNotesWpf(1)
        Else
            InsertTextWinForm(txtNotes1, sToInsert)
            txtNotes1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Moves the "&amp;" accelerators onto the Date and Time buttons of notes box 0 and removes
    ''' them from box 1's buttons, so Alt+D and Alt+T act on the box the user is in.
    ''' </summary>
    Private Sub myNotes0_GotFocus()
        On Error Resume Next

        cmdDate0.Text = "&Date"
        cmdDate1.Text = "Date"

        cmdTime0.Text = "&Time"
        cmdTime1.Text = "Time"
    End Sub

    ''' <summary>
    ''' Hooked only to the WinForms box. In WPF mode the accelerator labels stay as the designer set
    ''' them.
    ''' </summary>
    Private Sub txtNotes0_GotFocus(sender As Object, e As EventArgs) Handles txtNotes0.GotFocus
        If Not mbIsDpiFriendly Then
            myNotes0_GotFocus()
        End If
    End Sub

    ''' <summary>
    ''' The mirror of myNotes0_GotFocus: the accelerators move to the buttons of notes box 1.
    ''' </summary>
    Private Sub myNotes1_GotFocus()
        On Error Resume Next

        cmdDate1.Text = "&Date"
        cmdDate0.Text = "Date"

        cmdTime1.Text = "&Time"
        cmdTime0.Text = "Time"
    End Sub

    Private Sub txtNotes1_GotFocus(sender As Object, e As EventArgs) Handles txtNotes1.GotFocus
        If Not mbIsDpiFriendly Then
            myNotes1_GotFocus()
        End If
    End Sub

    '************************************************************************************************************
    '       Insert a String of text to WPF controls
    '************************************************************************************************************
    Private Sub InsertTextWpf(Index As Integer, sText As String)

        On Error Resume Next

        If String.IsNullOrEmpty(sText) > 0 Then Exit Sub

        Dim wtxtNotes As System.Windows.Controls.TextBox
        If Index = 0 Then
            wtxtNotes = wtxtNotes0
        Else
            wtxtNotes = wtxtNotes1
        End If

        Dim iStart As Integer = wtxtNotes.SelectionStart

        wtxtNotes.Text = wtxtNotes.Text.Insert(iStart, sText)

        wtxtNotes.SelectionStart = iStart + sText.Length

    End Sub

    ''' <summary>
    ''' WinForms counterpart of InsertTextWpf. It adds ScrollToCaret so that the insertion point
    ''' stays visible in a long note.
    ''' </summary>
    Private Sub InsertTextWinForm(ByRef txt As System.Windows.Forms.TextBox, sText As String)

        On Error Resume Next

        If String.IsNullOrEmpty(sText) > 0 Then Exit Sub

        Dim iStart As Integer = txt.SelectionStart

        txt.Text = txt.Text.Insert(iStart, sText)

        txt.SelectionStart = iStart + sText.Length

        txt.ScrollToCaret()

    End Sub

    '   ======================================================================================
    '       Tabs Pages
    '   ======================================================================================
    '===================================================================================================
    '   setup our tabs based on the last value the user set
    '
    '       SetupTabs            
    '===================================================================================================
    Private Sub SetupTabs()

        Dim fRegSetting As New RegistryPBSettings

        Dim iTabIndex1 As Integer = fRegSetting.GetEditFormTab1()
        Dim iTabIndex2 As Integer = fRegSetting.GetEditFormTab2()

        mySetupTabs(iTabIndex1, iTabIndex2)
    End Sub

    ''' <summary>
    ''' Clamps both saved indexes into range. For example, 7 with 5 pages becomes 4, and -1 becomes
    ''' 0. The two tab controls share one set of panels, and a panel can sit on only one page at a
    ''' time, so equal indexes are split. Both 0 gives TabControl2 index 1, and both 3 gives
    ''' TabControl2 index 0.
    ''' </summary>
    Private Sub mySetupTabs(iTabIndex1 As Integer, iTabIndex2 As Integer)

        If iTabIndex1 < 0 Then
            iTabIndex1 = 0
        ElseIf iTabIndex1 >= TabControl1.TabPages.Count Then
            iTabIndex1 = TabControl1.TabPages.Count - 1
        End If

        If iTabIndex2 < 0 Then
            iTabIndex2 = 0
        ElseIf iTabIndex2 >= TabControl2.TabPages.Count Then
            iTabIndex2 = TabControl2.TabPages.Count - 1
        End If

        '   NOTE handle edge case where user selects same tab in both

        If iTabIndex1 = iTabIndex2 Then
            If iTabIndex1 = 0 Then
                iTabIndex2 = 1
            Else
                iTabIndex2 = 0
            End If
        End If

        ' These values are recorded before the programmatic selection, so the Selected handlers
        ' have a "previous" index to compare with.
        mTabIndex1_Old = TabControl1.SelectedIndex
        mTabIndex2_Old = TabControl2.SelectedIndex

        '   now set the tab state to the values from our last time
        TabControl1.SelectedIndex = iTabIndex1

        TabControl2.SelectedIndex = iTabIndex2

        '   Initialize the tab pages
        SetupTabControlPage1()
        SetupTabControlPage2()
    End Sub


    ''' <summary>
    ''' Records the page being left. TabControl1_Selected uses it to move TabControl2 if both would
    ''' show the same page.
    ''' </summary>
    Private Sub TabControl1_Deselecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Deselecting

        mTabIndex1_Old = TabControl1.SelectedIndex

    End Sub
    '   ======================================================================================
    '       Tabs Pages
    '   ======================================================================================
    Private Sub TabControl1_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected

        MyTabSetFocus1()

        If TabControl2.SelectedIndex = TabControl1.SelectedIndex AndAlso TabControl1.SelectedIndex <> mTabIndex1_Old Then
            TabControl2.SelectedIndex = mTabIndex1_Old
        End If
    End Sub

    ''' <summary>
    ''' Moves the matching shared panel onto TabControl1's selected page.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        SetupTabControlPage1()
    End Sub

    ''' <summary>
    ''' Records the page TabControl2 is leaving, for TabControl2_Selected.
    ''' </summary>
    Private Sub TabControl2_Deselecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl2.Deselecting

        mTabIndex2_Old = TabControl2.SelectedIndex

    End Sub

    ''' <summary>
    ''' The mirror of TabControl1_Selected. It moves TabControl1 to the page TabControl2 left when
    ''' their indexes would be equal.
    ''' </summary>
    Private Sub TabControl2_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl2.Selected
        MyTabSetFocus2()

        If TabControl1.SelectedIndex = TabControl2.SelectedIndex AndAlso TabControl2.SelectedIndex <> mTabIndex2_Old Then
            TabControl1.SelectedIndex = mTabIndex2_Old
        End If
    End Sub

    ''' <summary>
    ''' Moves the matching shared panel onto TabControl2's selected page.
    ''' </summary>
    Private Sub TabControl2_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl2.Selecting
        SetupTabControlPage2()
    End Sub

    ''' <summary>
    ''' Maps TabControl1's selected page to one of five panels that both tab controls share, and
    ''' reparents that panel onto the page. A page with no match is left unchanged.
    ''' </summary>
    Private Sub SetupTabControlPage1()
        On Error Resume Next

        Dim uPage As System.Windows.Forms.TabPage = TabControl1.SelectedTab
        Dim uPanel As System.Windows.Forms.Panel

        If uPage Is TabPageNotes1 Then

            ' SetPageTo takes the panel ByRef, so a local copy is passed and then stored back into
            ' the field. SetPageTo does not reassign it, so the field keeps the same panel.
            uPanel = panelNotes
            SetPageTo(uPage, uPanel)
            panelNotes = uPanel

        ElseIf uPage Is TabPageMyNotes1 Then

            uPanel = panelMyNotes
            SetPageTo(uPage, uPanel)
            panelMyNotes = uPanel

        ElseIf uPage Is TabPageCats1 Then

            uPanel = panelCategories
            SetPageTo(uPage, uPanel)
            panelCategories = uPanel


        ElseIf uPage Is TabPageFields1 Then

            uPanel = panelFields
            SetPageTo(uPage, uPanel)
            panelFields = uPanel

        ElseIf uPage Is TabPageFolders1 Then
            uPanel = panelFolders
            SetPageTo(uPage, uPanel)
            panelFolders = uPanel
        End If

    End Sub

    ''' <summary>
    ''' Same page-to-panel mapping as SetupTabControlPage1, applied to TabControl2's pages.
    ''' </summary>
    Private Sub SetupTabControlPage2()
        On Error Resume Next

        Dim uPage As System.Windows.Forms.TabPage = TabControl2.SelectedTab
        Dim uPanel As System.Windows.Forms.Panel

        If uPage Is TabPageNotes2 Then

            uPanel = panelNotes
            SetPageTo(uPage, uPanel)
            panelNotes = uPanel


        ElseIf uPage Is TabPageMyNotes2 Then

            uPanel = panelMyNotes
            SetPageTo(uPage, uPanel)
            panelMyNotes = uPanel


        ElseIf uPage Is TabPageCats2 Then
            uPanel = panelCategories
            SetPageTo(uPage, uPanel)
            panelCategories = uPanel


        ElseIf uPage Is TabPageFields2 Then
            uPanel = panelFields
            SetPageTo(uPage, uPanel)
            panelFields = uPanel

        ElseIf uPage Is TabPageFolders2 Then
            uPanel = panelFolders
            SetPageTo(uPage, uPanel)
            panelFolders = uPanel
        End If
    End Sub

    ''' <summary>
    ''' A control can have only one parent. The panel is removed from whichever page holds it before
    ''' it is added to uPage. If the panel is already on uPage, nothing happens.
    ''' </summary>
    Private Sub SetPageTo(ByRef uPage As System.Windows.Forms.TabPage, ByRef uPanel As System.Windows.Forms.Panel)
        On Error Resume Next

        If uPanel.Parent IsNot uPage Then

            If uPanel.Parent IsNot Nothing Then uPanel.Parent.Controls.Remove(uPanel)
            uPage.Controls.Add(uPanel)

        End If
    End Sub

    ''' <summary>
    ''' Puts focus inside the selected page's content, which tab order would otherwise decide. The
    ''' notes pages focus the editor that was built, and the other pages focus their main control.
    ''' </summary>
    Private Sub MyTabSetFocus1()

        On Error Resume Next

        '   netfx02162017
        '   the setup sets the focus BUT this can be changed by tab order

        Dim uPage As System.Windows.Forms.TabPage = TabControl1.SelectedTab

        If uPage Is TabPageNotes1 Then

            If mbIsDpiFriendly Then
                myFocusNotesWpf(0)
            Else
                txtNotes0.Focus()
            End If

        ElseIf uPage Is TabPageMyNotes1 Then

            If mbIsDpiFriendly Then
                myFocusNotesWpf(1)
            Else
                txtNotes1.Focus()
            End If

        ElseIf uPage Is TabPageCats1 Then
            rbCats1.Focus()

        ElseIf uPage Is TabPageFields1 Then
            conCustom.Focus()

        ElseIf uPage Is TabPageFolders1 Then
            rbFolders1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' The mirror of MyTabSetFocus1. It focuses the same shared controls (rbCats1, rbFolders1,
    ''' conCustom), because the panels move between the two tab controls.
    ''' </summary>
    Private Sub MyTabSetFocus2()

        On Error Resume Next

        '   netfx02162017
        '   the setup sets the focus BUT this can be changed by tab order

        Dim uPage As System.Windows.Forms.TabPage = TabControl2.SelectedTab

        If uPage Is TabPageNotes2 Then

            If mbIsDpiFriendly Then
                myFocusNotesWpf(0)
            Else
                txtNotes0.Focus()
            End If


        ElseIf uPage Is TabPageMyNotes2 Then

            If mbIsDpiFriendly Then
                myFocusNotesWpf(1)
            Else
                txtNotes1.Focus()
            End If


        ElseIf uPage Is TabPageCats2 Then
            rbCats1.Focus()

        ElseIf uPage Is TabPageFields2 Then
            conCustom.Focus()

        ElseIf uPage Is TabPageFolders2 Then
            rbFolders1.Focus()

        End If

    End Sub

    '   ======================================================================================
    '       Control the Resizing
    '   ======================================================================================
    Private Sub ContactEditForm8_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Pairs with the SuspendLayout in ResizeBegin, so layout runs once when the drag ends
        ' instead of on every step.
        Me.ResumeLayout()

    End Sub
    Private Sub ContactEditForm8_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        Me.SuspendLayout()

    End Sub

    '************************************************************************************
    '       Remember windows settings
    '************************************************************************************
    Private Sub mySizeMe()

        Try

            Dim fRegSetting As New RegistryPBSettings

            '   check if it has been saved
            If fRegSetting.GetEditFormSaved() Then

                '   we have saved values so see if the positon is on one of our screens
                Dim formPoint As System.Drawing.Point = fRegSetting.GetEditFormLocation()

                Dim listScreen As System.Windows.Forms.Screen() = System.Windows.Forms.Screen.AllScreens
                Dim uScreen As System.Windows.Forms.Screen = Nothing

                For listIndex As Integer = 0 To listScreen.GetUpperBound(0)
                    If listScreen(listIndex).WorkingArea.Contains(formPoint) Then
                        uScreen = listScreen(listIndex)
                        Exit For
                    End If
                Next

                '   see if we have an screen or not
                If uScreen Is Nothing Then
                    Me.Location = My.Computer.Screen.WorkingArea.Location
                    Me.Size = My.Computer.Screen.WorkingArea.Size
                Else
                    ' saved location is on one of our screens,
                    Me.Location = fRegSetting.GetEditFormLocation()
                    Dim formSize As System.Drawing.Size = fRegSetting.GetEditFormSize()

                    ' The size is applied only if it fits both ways. For example, a working area
                    ' of 1920x1040 rejects a saved size of 1000x1100 because of the height.
                    If uScreen.WorkingArea.Height >= formSize.Height And uScreen.WorkingArea.Width >= formSize.Width Then
                        Me.Size = formSize
                    End If
                End If


                ' Only Maximized is restored. A saved Minimized state becomes Normal.
                If fRegSetting.GetEditFormWindowState() = FormWindowState.Maximized Then
                    MyBase.WindowState = FormWindowState.Maximized
                Else
                    MyBase.WindowState = FormWindowState.Normal
                End If
            Else
                Me.Location = My.Computer.Screen.WorkingArea.Location
                Me.Size = My.Computer.Screen.WorkingArea.Size

            End If

            Application.DoEvents()

            '   Allow windows to setup the maximized screen so values in windows will work
            Dim dWait As Date = Now.AddMilliseconds(20)
            Do While dWait > Now
                Application.DoEvents()
            Loop

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Shows the find bar and selects any existing search text, so typing replaces it.
    ''' </summary>
    Private Sub btnFindOn0_Click(sender As Object, e As EventArgs) Handles btnFindOn0.Click
        Try
            panelFind0.Visible = True
            btnFindOn0.Visible = False
            txtFind0.Focus()
            txtFind0.SelectionStart = 0
            txtFind0.SelectionLength = txtFind0.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnFindOn1_Click(sender As Object, e As EventArgs) Handles btnFindOn1.Click
        Try
            panelFind1.Visible = True
            btnFindOn1.Visible = False
            txtFind1.Focus()
            txtFind1.SelectionStart = 0
            txtFind1.SelectionLength = txtFind1.Text.Length
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hides the find bar and returns focus to the public-notes editor that was built.
    ''' </summary>
    Private Sub btnFindOff0_Click(sender As Object, e As EventArgs) Handles btnFindOff0.Click
        Try
            panelFind0.Visible = False
            btnFindOn0.Visible = True
            If mbIsDpiFriendly Then
                myFocusNotesWpf(0)
            Else
                txtNotes0.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same for the private-notes find bar, returning focus to notes box 1.
    ''' </summary>
    Private Sub btnFindOff1_Click(sender As Object, e As EventArgs) Handles btnFindOff1.Click
        Try
            panelFind1.Visible = False
            btnFindOn1.Visible = True
            If mbIsDpiFriendly Then
                myFocusNotesWpf(1)
            Else
                txtNotes1.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    '************************************************************************************************
    '       find the next instance of the string in the notes, starting at the cursor position
    '       and cycling back to the first match
    '************************************************************************************************
    Private Sub btnFind0_Click(sender As Object, e As EventArgs) Handles btnFind0.Click
        ' True selects the public notes and their find box (index 0). The private-notes button
        ' passes False.
        myFindNotes(True)
    End Sub

    Private Sub btnFind1_Click(sender As Object, e As EventArgs) Handles btnFind1.Click
        myFindNotes(False)
    End Sub

    ''' <summary>
    ''' Sends the search to the matching editor type. Any exception is swallowed, so a failed search
    ''' leaves the UI unchanged.
    ''' </summary>
    Private Sub myFindNotes(bIsPublicNotes As Boolean)

        Try


            If mbIsDpiFriendly Then

                myFindNotes_WPF(bIsPublicNotes)

            Else

                myFindNotes_Forms(bIsPublicNotes)
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Finds the search term in a WinForms notes box with a case-insensitive ordinal search. It
    ''' selects the first match at or after the caret, wrapping round to the first match, and shows
    ''' "n of m". For example, "ab" in "ab ab ab" has matches at 0, 3 and 6. The first click selects
    ''' 0 ("1 of 3"). The next selects 3 ("2 of 3"). After 6 the search wraps back to 0.
    ''' </summary>
    Private Sub myFindNotes_Forms(bIsPublicNotes As Boolean)

        Try

            Dim txtMain As System.Windows.Forms.TextBox
            Dim txtFind As System.Windows.Forms.TextBox
            Dim lblFind As System.Windows.Forms.Label

            If bIsPublicNotes Then
                txtMain = txtNotes0
                txtFind = txtFind0
                lblFind = lblFind0

                ' The search term is copied to the other find box and that box's label is reset,
                ' so both notes pages share one search term.
                txtFind1.Text = txtFind0.Text
                lblFind1.Text = "find text"
            Else
                txtMain = txtNotes1
                txtFind = txtFind1
                lblFind = lblFind1

                txtFind0.Text = txtFind1.Text
                lblFind0.Text = "find text"

            End If

            Dim bFound As Boolean = False

            Dim sFind As String = txtFind.Text

            If Not String.IsNullOrEmpty(sFind) Then

                Dim sText As String = txtMain.Text

                If Not String.IsNullOrWhiteSpace(sText) Then

                    Dim iCount As Integer = 0
                    ' The next search starts at iPos + 1, so overlapping matches count separately.
                    ' For example, "aa" in "aaa" is found twice.
                    Dim iPos As Integer = sText.IndexOf(sFind, 0, System.StringComparison.OrdinalIgnoreCase)
                    Dim iPosFirst As Integer = -1
                    Dim iPosPrev As Integer = -1
                    Dim iPosCurrentFound As Integer = 0

                    Dim iStart As Integer = txtMain.SelectionStart

                    If iStart < 0 Then iStart = 0

                    ' With a match already selected, the start moves one character past it, so
                    ' repeated clicks advance instead of finding the same match again.
                    If txtMain.SelectionLength > 0 Then iStart = iStart + 1

                    While iPos >= 0

                        If iPosFirst < 0 Then iPosFirst = iPos
                        ' iPosCurrentFound counts matches up to and including the chosen one. It
                        ' stops growing once iPosPrev is set, while iCount keeps counting every
                        ' match.
                        If iPosPrev < 0 Then
                            iPosCurrentFound = iPosCurrentFound + 1
                            If iStart <= iPos Then
                                iPosPrev = iPos
                            End If
                        End If
                        iCount = iCount + 1
                        iPos = sText.IndexOf(sFind, iPos + 1, System.StringComparison.OrdinalIgnoreCase)
                    End While

                    ' No match lies at or after the caret, so the search wraps to the first match
                    ' and reports it as number 1.
                    If iPosPrev < 0 Then
                        iPosPrev = iPosFirst
                        iPosCurrentFound = 1
                    End If

                    If iPosPrev >= 0 Then
                        bFound = True
                        lblFind.Text = String.Format("{0} of {1}", iPosCurrentFound, iCount)
                        txtMain.SelectionStart = iPosPrev
                        txtMain.SelectionLength = sFind.Length
                        txtMain.ScrollToCaret()
                        txtMain.Focus()

                    End If
                End If
            End If

            ' Covers an empty term, blank notes or no match. Focus returns to the find box so the
            ' term can be edited.
            If Not bFound Then
                lblFind.Text = "not found"
                txtFind.Focus()
            End If

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same algorithm as myFindNotes_Forms, applied to the WPF TextBox. Only the scrolling differs,
    ''' because WPF scrolls by line.
    ''' </summary>
    Private Sub myFindNotes_WPF(bIsPublicNotes As Boolean)

        Try

            Dim txtMain As System.Windows.Controls.TextBox
            Dim txtFind As System.Windows.Forms.TextBox
            Dim lblFind As System.Windows.Forms.Label

            If bIsPublicNotes Then
                txtMain = wtxtNotes0
                txtFind = txtFind0
                lblFind = lblFind0

                txtFind1.Text = txtFind0.Text
                lblFind1.Text = "find text"
            Else
                txtMain = wtxtNotes1
                txtFind = txtFind1
                lblFind = lblFind1

                txtFind0.Text = txtFind1.Text
                lblFind0.Text = "find text"

            End If

            Dim bFound As Boolean = False

            Dim sFind As String = txtFind.Text

            If Not String.IsNullOrEmpty(sFind) Then

                Dim sText As String = txtMain.Text

                If Not String.IsNullOrWhiteSpace(sText) Then

                    Dim iCount As Integer = 0
                    Dim iPos As Integer = sText.IndexOf(sFind, 0, System.StringComparison.OrdinalIgnoreCase)
                    Dim iPosFirst As Integer = -1
                    Dim iPosPrev As Integer = -1
                    Dim iPosCurrentFound As Integer = 0

                    Dim iStart As Integer = txtMain.SelectionStart

                    If iStart < 0 Then iStart = 0

                    If txtMain.SelectionLength > 0 Then iStart = iStart + 1

                    While iPos >= 0

                        If iPosFirst < 0 Then iPosFirst = iPos
                        If iPosPrev < 0 Then
                            iPosCurrentFound = iPosCurrentFound + 1
                            If iStart <= iPos Then
                                iPosPrev = iPos
                            End If
                        End If
                        iCount = iCount + 1
                        iPos = sText.IndexOf(sFind, iPos + 1, System.StringComparison.OrdinalIgnoreCase)
                    End While

                    If iPosPrev < 0 Then
                        iPosPrev = iPosFirst
                        iPosCurrentFound = 1
                    End If

                    If iPosPrev >= 0 Then
                        bFound = True
                        lblFind.Text = String.Format("{0} of {1}", iPosCurrentFound, iCount)
                        txtMain.SelectionStart = iPosPrev
                        txtMain.SelectionLength = sFind.Length
                        ' WPF has no ScrollToCaret, so the match's character index is converted to
                        ' a line and that line is scrolled into view.
                        txtMain.ScrollToLine(txtMain.GetLineIndexFromCharacterIndex(iPosPrev))
                        txtMain.Focus()

                    End If

                End If
            End If

            If Not bFound Then
                lblFind.Text = "not found"
                txtFind.Focus()
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the full contact with a lock request and stores it in mContactOld. It returns 0 on
    ''' success, -199 when permission is denied, and -101 on an HTTP or other failure. On success,
    ''' sub-objects and lists that are Nothing are replaced with empty ones, so later code can use
    ''' Count and Length without checks.
    ''' </summary>
    Public Function GetContactApi(sEntryID As String, ByRef bLockError As Boolean, Optional ByRef sError As String = Nothing) As Integer

        Dim iRet As Integer = 0

        Try

            bLockError = False

            Dim aReq As New DorvaZa.Contact.EditGetRequest
            aReq.aid = ApiCredentials.gApiAid
            aReq.sid = ApiCredentials.gApiSid
            aReq.tzid = TimeZoneInfo.Local.Id

            ' Asking for a lock means a successful load leaves this user holding the lock.
            ' MyCancelClick releases it, and UpdateContact releases it when nothing changed.
            aReq.LockRequest = True

            aReq.EntryID = sEntryID

            aReq.GetDetails = True

            aReq.GetAddress = True
            aReq.GetPhone = True
            aReq.GetEmail = True
            aReq.GetWeb = True

            aReq.GetNotes = True
            aReq.GetMyNotes = True
            aReq.GetCustoms = True

            aReq.GetCatLinks = True

            Dim aApi As New OaApiClient.Contact.EditGet(ApiHttpClient.gApiHttpClient)
            Dim iApi As Integer = aApi.DoAction(aReq)

            If iApi <> 0 Then
                ' An HTTP failure is raised as an exception so that the Catch below turns it into
                ' -101 with the message text.
                Throw New Exception(aApi.HttpError.Message)
            Else
                ' Assigned before the permission checks, so SetupContactApi can read the lock
                ' owner and lock dates on the lock-denied path.
                mContactOld = aApi.ResultObject

                If mContactOld.PermissionDenied Then

                    If mContactOld.NotFound Then
                        sError = "The contact could not be found for ID=" + sEntryID
                    ElseIf mContactOld.AlreadyDeleted Then
                        sError = "The contact has been deleted."
                    ElseIf mContactOld.LockRequest AndAlso mContactOld.LockDenied Then
                        bLockError = True
                    Else
                        sError = "You do not have permission to edit the contact."
                    End If

                    iRet = -199
                Else
                    With mContactOld

                        If .Name Is Nothing Then .Name = New DorvaZa.Contact.NameItem
                        If .Access Is Nothing Then .Access = New DorvaZa.Contact.AccessItem
                        If .Rights Is Nothing Then .Rights = New DorvaZa.Contact.RightsItem
                        If .Details Is Nothing Then .Details = New DorvaZa.Contact.DetailsItem


                        If .Addresses Is Nothing Then .Addresses = New List(Of DorvaZa.Contact.AddressItem)
                        If .Phones Is Nothing Then .Phones = New List(Of DorvaZa.Contact.PhoneItem)
                        If .Emails Is Nothing Then .Emails = New List(Of DorvaZa.Contact.EmailItem)
                        If .Webs Is Nothing Then .Webs = New List(Of DorvaZa.Contact.WebItem)

                        If .Customs Is Nothing Then .Customs = New List(Of DorvaZa.Contact.CustomItem)

                        If .CatLinks Is Nothing Then .CatLinks = New List(Of DorvaZa.Contact.CatLinkItem)

                        ' Notes become "" instead of Nothing, which lets CopyNewDataNotesApi call
                        ' Contains and the editors show an empty box.
                        If .Notes Is Nothing Then .Notes = ""
                        If .MyNotes Is Nothing Then .MyNotes = ""

                    End With
                End If
            End If


        Catch ex As Exception
            sError = "Unable to load the contact" + System.Environment.NewLine + System.Environment.NewLine + ex.ToString
            iRet = -101
        End Try

        Return iRet

    End Function

    ''' <summary>
    ''' Copies the form into mContact, checks that a name is present, and calls UpdateContact. On
    ''' success it publishes the Saved* fields, refreshes the search display and clears the loaded
    ''' contact. It returns True only on that success path. Any runtime error jumps to err_comments,
    ''' which shows the error message and returns False.
    ''' </summary>
    Private Function MySaveContact(Optional bCloseForm As Boolean = True) As Boolean
        On Error GoTo err_comments
        Dim sErrMsg As String = ""

        ' This updates the edit form with current notes
        Cursor.Current = Cursors.WaitCursor

        Dim bOK As Boolean = True
        CopyFormDataToContact()

        ' At least one of last name, first name or company must be non-empty. If all three are "",
        ' the sum is 0 and the save is blocked with a message.
        If mContact.Name.Last.Length + mContact.Name.First.Length + mContact.Name.Company.Length = 0 Then
            bOK = False
            oaMsgBox(Me, "To save, the contact must have a value for at least one" + System.Environment.NewLine + "of the following: First Name, Last Name, Company Listing.", "")
        End If

        If bOK Then
            Dim bSaved As Boolean = False
            Dim bColorChanged As Boolean = False


            '   update the contact
            Dim iSave As Integer = UpdateContact(bSaved, bColorChanged)
            ' UpdateContact also returns 0 when nothing changed. The form then still refreshes and
            ' closes, but IsSaved stays False.
            If iSave = 0 Then
                ' everything OK
                '   refresh the displayed item for the contact that changed

                IsSaved = bSaved
                SavedEntryID = mContact.EntryID
                SavedLastName = mContact.Name.Last
                SavedFirstName = mContact.Name.First
                SavedCompany = mContact.Name.Company
                gDbmainFrm.SRDisplay.UpdateNameAll(SavedEntryID, SavedFirstName, SavedLastName, SavedCompany)
                ' bColorChanged receives UpdateContact's savedFolders output, so the cached entry
                ' colours are cleared only after a successful folder update.
                If bColorChanged Then
                    gDbmainFrm.SRDisplay.ClearEntryColorDataCacheAll(SavedEntryID)
                End If

                '   netfx031016
                mContactOld = Nothing

                mContact = Nothing

                If bCloseForm Then
                    Me.Hide()
                End If

                MySaveContact = True
            Else
                ' Let the UpdateContact routine do the message box
            End If
        End If

exit_function:
        On Error Resume Next

        If sErrMsg.Length > 0 Then
            oaMsgBox(Me, sErrMsg, "")
        End If
        Exit Function

' Runtime errors anywhere above end up here. The message is shown once at exit_function.
err_comments:
        sErrMsg = "Unable to Save the Contact." + System.Environment.NewLine + System.Environment.NewLine + Err.Description
        MySaveContact = False
        Resume exit_function

    End Function


    ''' <summary>
    ''' Builds the folder request and the contact update request. The contact update is sent only if
    ''' something changed, and the folder update only after the contact step succeeded or was
    ''' skipped. It returns 0 on success, -1001 when the contact HTTP call fails, -199 when
    ''' permission is denied, and -101 on a folder or other failure. It shows its own error message,
    ''' so callers don't.
    ''' </summary>
    Private Function UpdateContact(ByRef saved As Boolean, ByRef savedFolders As Boolean) As Integer

        Dim iRet As Integer
        Dim sErr As String = ""

        Try
            saved = False
            savedFolders = False

            Dim bIsUnlockRequired As Boolean

            Dim uFolderUpdateReq As DorvaZa.ContactFolderLinks.UpdateRequest

            ' The credentials are added only when there is a folder change to send, because
            ' CreateFolderRequest returns Nothing otherwise.
            uFolderUpdateReq = CreateFolderRequest()

            If uFolderUpdateReq IsNot Nothing Then

                uFolderUpdateReq.aid = ApiCredentials.gApiAid
                uFolderUpdateReq.sid = ApiCredentials.gApiSid
                uFolderUpdateReq.tzid = TimeZoneInfo.Local.Id

            End If

            Dim uReq As DorvaZa.Contact.EditUpdateRequest

            '   check to see if any of the text fields have new info
            '       include custom data, notes, name and company
            uReq = QUAVABEX.Api.ModelsEx.ContactEditUpdateCreateEx.CreateRequest(mContact, mContactOld)

            uReq.aid = ApiCredentials.gApiAid
            uReq.sid = ApiCredentials.gApiSid
            uReq.tzid = TimeZoneInfo.Local.Id

            '   netfx09132016 include category link changes
            SetUpdateCatLink(uReq)

            uReq.UpdateReferBy = uReq.UpdateReferBy AndAlso mOptionsAddin.ReferralField

            ' A folder change alone forces the edit-date flag, so the contact update is sent even
            ' when no field changed.
            uReq.UpdateEditDate = uReq.UpdateEditDate OrElse uFolderUpdateReq IsNot Nothing


            '   call update if anything changed, including ONLY a change to the category list
            If ContactChanged(uReq) Then

                Dim aApi As New OaApiClient.Contact.EditUpdate(ApiHttpClient.gApiHttpClient)
                Dim iApi As Integer = aApi.DoAction(uReq)
                If iApi <> 0 Then
                    sErr = aApi.HttpError.Message
                    iRet = -1001
                Else
                    '
                    Dim uRslt As DorvaZa.Contact.EditUpdateResult = aApi.ResultObject

                    If uRslt.PermissionDenied Then
                        If uRslt.NotFound Then
                            sErr = "The contact could not be found"
                        ElseIf uRslt.AlreadyDeleted Then
                            sErr = "The contact has been deleted."
                        ElseIf uRslt.InvalidLockID Then
                            ' An invalid LockID means the lock was lost after loading. The message
                            ' tells the user that saving cannot succeed.
                            sErr = "You no longer have the contact locked. Your session either expired or another user took over the editing of the contact." + System.Environment.NewLine + System.Environment.NewLine +
                                   "You will not be able to save the contact." + System.Environment.NewLine + System.Environment.NewLine +
                                    "Make note of your changes, select 'Cancel', then edit the contact again."
                        Else
                            sErr = "You do not have permission to edit the contact."
                        End If
                        iRet = -199
                    Else
                        saved = True
                    End If
                End If
            Else
                ' bIsUnlockRequired is set only on this no-change path, where no update is sent,
                ' so the explicit unlock below runs only when nothing was sent.
                bIsUnlockRequired = uReq.Unlock
            End If

            If iRet = 0 Then

                If uFolderUpdateReq IsNot Nothing Then

                    Dim aApi As New OaApiClient.ContactFolderLinks.Update(ApiHttpClient.gApiHttpClient)
                    Dim iApi As Integer = aApi.DoAction(uFolderUpdateReq)
                    If iApi <> 0 Then
                        sErr = aApi.HttpError.Message
                        iRet = -101
                    Else
                        Dim uRslt As DorvaZa.ContactFolderLinks.UpdateResult = aApi.ResultObject

                        If uRslt.PermissionDenied Then
                            iRet = -101
                            If uRslt.FolderDenied Then
                                sErr = "Permission denied for one or more folders."
                            Else
                                sErr = "Permission denied"
                            End If
                        Else
                            saved = True
                            savedFolders = True
                        End If
                    End If

                End If
            End If

            ' This unlock runs whether or not the folder update that follows succeeded.
            If bIsUnlockRequired Then
                ApiContactUnlock.UnlockByLockID(mContact.LockID, Nothing)
            End If

        Catch ex As Exception
            iRet = -101
            sErr = ex.ToString
        End Try

        If sErr.Length > 0 Then
            oaMsgBox(Me, sErr, "")
        End If

        Return iRet

    End Function


    ''' <summary>
    ''' Starts with no category change and fills the add and remove lists only after the category
    ''' dialog has been saved. For example, old {A,B} and new {B,C} give add {C} and remove {A}. If
    ''' the old list is empty, everything in the new list is added. If the new list is empty,
    ''' everything in the old list is removed.
    ''' </summary>
    Private Sub SetUpdateCatLink(req As DorvaZa.Contact.EditUpdateRequest)

        req.UpdateCatLink = False
        req.CatLinksAdd = Nothing
        req.CatLinksRemove = Nothing

        If Me.mbIsValidContactCatIDs Then

            Dim uAddList As New List(Of String)
            Dim uRemoveList As New List(Of String)

            ' With a Nothing list, ?.Count yields Nothing, and VB treats Nothing in an If
            ' condition as False, so the branch is skipped.
            If mContactCatIDs?.Count > 0 Then
                If mContactCatIDsOld?.Count > 0 Then
                    For Each sID As String In mContactCatIDs
                        If Not mContactCatIDsOld.Contains(sID) Then
                            uAddList.Add(sID)
                        End If
                    Next

                    For Each sID As String In mContactCatIDsOld
                        If Not mContactCatIDs.Contains(sID) Then
                            uRemoveList.Add(sID)
                        End If
                    Next

                Else
                    uAddList.AddRange(mContactCatIDs)
                End If
            ElseIf mContactCatIDsOld?.Count > 0 Then
                uRemoveList.AddRange(mContactCatIDsOld)
            End If

            ' The flag is set only when some difference exists. Reopening the dialog and saving
            ' the same set therefore produces no category update.
            If ((uAddList?.Count > 0) OrElse (uRemoveList?.Count > 0)) Then
                req.UpdateCatLink = True
                req.CatLinksAdd = uAddList
                req.CatLinksRemove = uRemoveList
            End If

        End If

    End Sub

    'netfx09132016 check if update required (text fields OR cat)
    Private Function ContactChanged(req As DorvaZa.Contact.EditUpdateRequest) As Boolean

        Return req.UpdateAccess OrElse req.UpdateAddress OrElse req.UpdateCustom OrElse req.UpdateEditDate OrElse req.UpdateEmail OrElse req.UpdateMyNotes OrElse
            req.UpdateName OrElse req.UpdateCatLink OrElse req.UpdateNotes OrElse req.UpdatePhone OrElse req.UpdateReferBy OrElse req.UpdateWeb

    End Function

    ''' <summary>
    ''' Returns a folder-link request holding the add and remove IDs between the folder list
    ''' captured first and the latest one. It returns Nothing when the folder dialog was never saved
    ''' or when the two sets match, for example old {A,B} and new {A,B}. UpdateContact adds the
    ''' credentials afterwards.
    ''' </summary>
    Private Function CreateFolderRequest() As DorvaZa.ContactFolderLinks.UpdateRequest

        If mbIsValidContactFolderIDs Then

            Dim uAddList As New List(Of String)
            Dim uRemoveList As New List(Of String)

            If mContactFolderIDs?.Count > 0 Then
                If mContactFolderIDsOld?.Count > 0 Then
                    For Each sID As String In mContactFolderIDs
                        If Not mContactFolderIDsOld.Contains(sID) Then
                            uAddList.Add(sID)
                        End If
                    Next

                    For Each sID As String In mContactFolderIDsOld
                        If Not mContactFolderIDs.Contains(sID) Then
                            uRemoveList.Add(sID)
                        End If
                    Next

                Else
                    uAddList.AddRange(mContactFolderIDs)
                End If
            ElseIf mContactFolderIDsOld?.Count > 0 Then
                uRemoveList.AddRange(mContactFolderIDsOld)
            End If

            If ((uAddList?.Count > 0) OrElse (uRemoveList?.Count > 0)) Then

                Dim folderReq As New DorvaZa.ContactFolderLinks.UpdateRequest With {
                    .EntryID = mContactOld.EntryID,
                   .RemoveUniqueIDs = uRemoveList,
                   .AddUniqueIDs = uAddList
               }

                Return folderReq
            End If

        End If

        Return Nothing

    End Function

    '   ======================================================================================
    '       Modify Contact Folders and Lists
    '   ======================================================================================

    '************************************************************************************************
    '   FolderCopyAllToForm
    '
    '   Move contact folder info into the controls
    '*************************************************************************************************
    Private Sub FolderCopyAllToForm()
        On Error Resume Next

        '   netfx080917 fix lack of imagelist for folder icons
        rbFolders1.ImageList = gDbmainFrm.imlFolderIcons
        rbFolders1.FolderCache = mContactFolderCache
        rbFolders1.LoadFolders(True, True, True, AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All, False, False, False, False, Nothing, False)


        '   netfx022917 dont allow modify if user doesnt have edit non-info permission
        If mContact.Rights.CanEditNonInfo Then
            cmdModifyFolders.Visible = True
            lblFolders2.Visible = True

        Else
            cmdModifyFolders.Visible = False
            lblFolders2.Visible = False


        End If

    End Sub

    ''' <summary>
    ''' Opens the folder picker preset with the contact's folders. Its checked set is captured as
    ''' the baseline only on the first opening, so every later save is compared with the original
    ''' set. On save, the tree is rebuilt from the global folder cache, limited to the newly checked
    ''' IDs.
    ''' </summary>
    Private Sub cmdModifyFolders_Click(Sender As Object, e As EventArgs) Handles cmdModifyFolders.Click

        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor

        Dim uFolderIDsAll As List(Of String) = QUAVABEX.Api.ModelsEx.FolderCacheToListEx.UniqueIDs(mContactFolderCache)

        '   netfx031016
        If uFolderIDsAll Is Nothing Then uFolderIDsAll = New List(Of String)

        Using frm = New frmAddToPBNet()
            With frm

                '   netfx031016
                .SetupForm("", uFolderIDsAll, gDbmainFrm.mFolderCacheNet)

                ' The baseline is captured once per contact. Reopening the dialog after a save
                ' keeps the original baseline, even though the dialog is then preset from the
                ' updated cache.
                If Not Me.mbIsValidContactFolderIDsOld Then
                    mContactFolderIDsOld = .GetCheckedUniqueIDs
                    mbIsValidContactFolderIDsOld = True
                End If

                Cursor.Current = Cursors.Default

                .ShowDialog(Me)

                If .DoSave Then
                    Cursor.Current = Cursors.WaitCursor

                    mContactFolderIDs = .GetCheckedUniqueIDs
                    mbIsValidContactFolderIDs = True

                    Dim sID As String
                    ' The displayed list loses the baseline IDs and gains the checked ones. For
                    ' example, all {A,B}, old {A,B} and checked {B,C} leaves {} after the removals
                    ' and {B,C} after the additions.
                    For Each sID In mContactFolderIDsOld
                        uFolderIDsAll.Remove(sID)
                    Next

                    For Each sID In mContactFolderIDs
                        If Not uFolderIDsAll.Contains(sID) Then uFolderIDsAll.Add(sID)
                    Next


                    '   netfx031016
                    mContactFolderCache = QUAVABEX.Api.ModelsEx.FolderCacheUniqueIDListEx.UniqueIDCache(gDbmainFrm.mFolderCacheNet, uFolderIDsAll)

                    rbFolders1.FolderCache = mContactFolderCache
                    rbFolders1.LoadFolders(True, True, True, AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All, False, False, False, False, Nothing, False)

                End If
            End With
        End Using
        Cursor.Current = Cursors.Default
        rbFolders1.Focus()

    End Sub

    '   ======================================================================================
    '       Modify Contact Categories
    '   ======================================================================================

    '************************************************************************************************
    '   CatCopyAllToForm
    '
    '   Moves the contact's categories to the controls on the form
    '*************************************************************************************************
    Private Sub CatCopyAllToForm()
        ' Resets category tracking for each contact. It then builds the tree's items from the
        ' contact's own category links, not from the global category cache.
        On Error Resume Next

        mbIsValidContactCatIDsOld = False
        mbIsValidContactCatIDs = False
        mContactCatIDsOld = Nothing
        mContactCatIDs = Nothing

        mContactCatCache = ConvertToCatCache(mContact.CatLinks)

        rbCats1.CatItems = mContactCatCache
        rbCats1.LoadCats(False, False, False, False, Nothing, True)


        '   netfx022917 dont allow modify if user doesnt have edit non-info permission
        If mContact.Rights.CanEditNonInfo Then
            cmdModifyCat.Visible = True
            lblCat2.Visible = True
        Else
            cmdModifyCat.Visible = False
            lblCat2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the ID, parent ID, name and edit flag from each category link into a cache item. With
    ''' no links the result is an empty list, never Nothing.
    ''' </summary>
    Private Function ConvertToCatCache(cats As List(Of DorvaZa.Contact.CatLinkItem)) As DorvaZa.CatCache.CacheListResult

        Dim catListResult As New DorvaZa.CatCache.CacheListResult
        catListResult.CatList = New List(Of DorvaZa.CatCache.CacheItem)

        If cats?.Count > 0 Then
            For Each bCat As DorvaZa.Contact.CatLinkItem In cats
                Dim cacheItem As New DorvaZa.CatCache.CacheItem With {
                        .CatID = bCat.CatID,
                        .ParentCatID = bCat.ParentCatID,
                        .Name = bCat.Name,
                        .CanEditLink = bCat.CanEditLink
                     }
                catListResult.CatList.Add(cacheItem)
            Next

        End If
        Return catListResult

    End Function

    ''' <summary>
    ''' Rebuilds cache items by looking up each ID in the global category cache by CatID. If either
    ''' the IDs or the global cache is empty, an empty list is returned.
    ''' </summary>
    Private Function ConvertCatIDsToCatCache(ids As List(Of String)) As DorvaZa.CatCache.CacheListResult

        Dim catListResult As New DorvaZa.CatCache.CacheListResult
        catListResult.CatList = New List(Of DorvaZa.CatCache.CacheItem)

        Dim allCats As DorvaZa.CatCache.CacheListResult = gDbmainFrm.CategoryCacheNet

        If ids?.Count > 0 AndAlso allCats?.CatList?.Count > 0 Then
            For Each id As String In ids
                Dim bCat As DorvaZa.CatCache.CacheItem = allCats.CatList.Find(Function(p) p.CatID = id)
                Dim cacheItem As New DorvaZa.CatCache.CacheItem With {
                        .CatID = bCat.CatID,
                        .ParentCatID = bCat.ParentCatID,
                        .Name = bCat.Name,
                        .CanEditLink = bCat.CanEditLink
                     }
                catListResult.CatList.Add(cacheItem)
            Next

        End If
        Return catListResult

    End Function

    ''' <summary>
    ''' Uses the same flow as cmdModifyFolders_Click. The picker is preset with the category IDs
    ''' shown now, the baseline is captured only on the first opening, and on save the displayed
    ''' categories become the checked IDs, looked up again in the global category cache.
    ''' </summary>
    Private Sub cmdModifyCat_Click(Sender As Object, e As EventArgs) Handles cmdModifyCat.Click
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        Dim sIDsAll As List(Of String) = New List(Of String)

        If mContactCatCache?.CatList?.Count > 0 Then

            For Each bCat As DorvaZa.CatCache.CacheItem In mContactCatCache.CatList
                sIDsAll.Add(bCat.CatID)
            Next

        End If

        Using frm = New frmAddToCatsNet2

            With frm
                '   setup with existing catids
                .SetupForm("", sIDsAll, gDbmainFrm.CategoryCacheNet, True)

                If Not Me.mbIsValidContactCatIDsOld Then
                    mContactCatIDsOld = .GetCheckedUniqueIDs()
                    mbIsValidContactCatIDsOld = True
                End If

                Cursor.Current = Cursors.Default
                .ShowDialog(Me)

                If .DoSave Then
                    Cursor.Current = Cursors.WaitCursor

                    Me.mContactCatIDs = .GetCheckedUniqueIDs
                    Me.mbIsValidContactCatIDs = True


                    ' Removing the baseline and adding the checked IDs leaves exactly the checked
                    ' set. For example, shown {A,B}, old {A,B} and checked {C} gives {C}.
                    For Each sID As String In Me.mContactCatIDsOld
                        sIDsAll.Remove(sID)
                    Next

                    For Each sID As String In Me.mContactCatIDs
                        If Not sIDsAll.Contains(sID) Then sIDsAll.Add(sID)
                    Next

                    mContactCatCache = ConvertCatIDsToCatCache(sIDsAll)

                    rbCats1.CatItems = mContactCatCache
                    rbCats1.LoadCats(False, False, False, False, Nothing, True)

                End If
            End With
        End Using

        Cursor.Current = Cursors.Default
        rbCats1.Focus()
    End Sub


End Class
End Namespace
