Imports System.IO
Imports QUAVABEX.Api
Imports QUAVABEX.Api.ModelsEx
Namespace QUAVABEX
''' <summary>
''' Receives text commands from an external macro caller through ExecuteCommand, splits each into a
''' verb and its arguments, and routes it to one private handler. The handlers read or edit one
''' working contact held in mApiContact, build and run searches on the main form's search result
''' display, drive the button pad and the window, and export contacts as tab-separated text. Answers
''' come back as strings in CommandResult, and CommandCanceled and ErrorDescription report refusals.
''' State persists between calls, so commands form sequences: SETCRITERIA then SEARCH; LOADENTRY,
''' then GET/SET commands, then SAVEENTRY; EXPORTFILENAME, START and LIMIT, then an export.
''' </summary>
Public Class AccApiPhoneBookCommApi

    ''' <summary>
    ''' Message text for the last command. It is cleared at the start of every ExecuteCommand and
    ''' filled only on the menu-command path, either from the form's ErrorDescription or from the
    ''' fixed unsupported-feature text.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' String answer of the last command, read by callers through CommandResult. It is reset to
    ''' empty before each dispatch, so commands that produce nothing, such as UNLOCKENTRY or
    ''' SETNAME, leave it empty rather than holding an older answer.
    ''' </summary>
    Private msCommandResult As String
    ''' <summary>
    ''' True when the last command was refused, either because the application status did not allow
    ''' it or because a menu command failed or is not supported.
    ''' </summary>
    Private mbCommandCanceled As Boolean
    ''' <summary>
    ''' Key/value store read by GETSAVEDPARAM. Each entry is Chr(1), an upper-case name, Chr(2), the
    ''' value, then Chr(3); see myGetSavedParam. It is emptied when a menu command starts.
    ''' </summary>
    Private msSavedParams As String
    ''' <summary>
    ''' Reported by GETDONESTATUS. It is set to DDECommandStatus.NONE when a menu command starts and
    ''' to -2 when that command is canceled or unsupported; the public CommandDoneStatus setter lets
    ''' other code change it in between.
    ''' </summary>
    Private miCommandDoneStatus As Integer

    ''' <summary>
    ''' Backing field for MyParentForm. pbCommButton uses this field directly, so it does not get
    ''' the lazy creation that the property gives.
    ''' </summary>
    Private mMyParentForm As DbmainFrm
    ''' <summary>
    ''' Records which contact sections the last load requested. SaveDataSelect ANDs the address,
    ''' phone, email and web update flags with it, and ExportSelectValues uses it to pick the
    ''' sections to write. Setting ApiContact through the property clears it, while the load
    ''' functions assign mApiContact directly and keep their own selection.
    ''' </summary>
    Private mApiSelect As ApiContactItemSelect
    ''' <summary>
    ''' Working contact that all GET*, SET* and SAVE* commands read and edit. It stays in place
    ''' between commands until a load, NEWENTRY, a new-contact save or an export replaces it.
    ''' </summary>
    Private mApiContact As DorvaZa.Contact.EditGetResult
    ''' <summary>
    ''' Copy of the working contact taken right after it is loaded or set. SaveDataSelect passes
    ''' both objects to ContactEditUpdateCreateEx.CreateRequest, so the update request is built from
    ''' the difference between them.
    ''' </summary>
    Private mApiContactOld As DorvaZa.Contact.EditGetResult
    ''' <summary>
    ''' Criteria collected by SETCRITERIA as AccItemID pairs of field id and value. SEARCH consumes
    ''' them and then replaces the list with an empty one.
    ''' </summary>
    Private mApiSearchCriteria As AccItemIDs

    ''' <summary>
    ''' Export target file. When it is empty, EXPORTENTRYSELECT returns the export text instead of
    ''' writing it, and EXPORTALLSELECT fails with -9.
    ''' </summary>
    Private msExportFileName As String
    ''' <summary>
    ''' One-based position of the first search-result entry that EXPORTALLSELECT writes; zero or
    ''' less becomes 1.
    ''' </summary>
    Private mlExportStart As Integer
    ''' <summary>
    ''' Maximum number of entries EXPORTALLSELECT writes; zero or less becomes 100. Example: start 5
    ''' and limit 10 on a result of 12 entries exports entries 5 to 12.
    ''' </summary>
    Private mlExportLimit As Integer

    ''' <summary>
    ''' The getter creates and keeps a new DbmainFrm when none was assigned. Assigning Nothing
    ''' clears the field, so the next read makes a new form.
    ''' </summary>
    Public Property MyParentForm As DbmainFrm
        Get
            On Error Resume Next
            If mMyParentForm Is Nothing Then
                mMyParentForm = New DbmainFrm
            End If
            Return mMyParentForm
        End Get
        Set(value As DbmainFrm)
            On Error Resume Next
            mMyParentForm = Nothing
            If value IsNot Nothing Then
                mMyParentForm = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' On first use the getter builds a blank contact: it clears mApiSelect, creates a new
    ''' EditGetResult, runs ApiContactItem.CleanContact on it and takes the comparison copy in
    ''' mApiContactOld. The setter runs the same steps for a given contact. Assigning Nothing only
    ''' empties the field, so the next read creates a fresh contact.
    ''' </summary>
    Private Property ApiContact As DorvaZa.Contact.EditGetResult
        Get
            On Error Resume Next
            If mApiContact Is Nothing Then
                mApiSelect = Nothing
                mApiContact = New DorvaZa.Contact.EditGetResult
                ApiContactItem.CleanContact(mApiContact)
                mApiContactOld = ContactEditGetCloneEx.CopyContact(mApiContact)
            End If
            Return mApiContact
        End Get
        Set(value As DorvaZa.Contact.EditGetResult)
            On Error Resume Next
            mApiContact = Nothing
            If value IsNot Nothing Then
                mApiSelect = Nothing
                mApiContact = value
                ApiContactItem.CleanContact(mApiContact)
                mApiContactOld = ContactEditGetCloneEx.CopyContact(mApiContact)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter creates an empty AccItemIDs on first use. The setter with Nothing empties the
    ''' field until the next read creates a new list.
    ''' </summary>
    Private Property ApiSearchCriteria As AccItemIDs
        Get
            On Error Resume Next
            If mApiSearchCriteria Is Nothing Then
                mApiSearchCriteria = New AccItemIDs
            End If
            Return mApiSearchCriteria
        End Get
        Set(value As AccItemIDs)
            On Error Resume Next
            mApiSearchCriteria = Nothing
            If value IsNot Nothing Then
                mApiSearchCriteria = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Commands whose upper-cased text begins with this prefix are not split into verb and
    ''' arguments. The whole trimmed string goes to DbMainModAccMenu.AccMenuStartNew as a menu
    ''' command.
    ''' </summary>
    Private Const pbComm_MENUPREFACE As String = "OA_"

    '-----------

    Private Const pbComm_Dep_GetMode As String = "GETMODE"
    ''' <summary>
    ''' GETMODE above and GETSTATUS share one case, and both return the form's AppStatus.
    ''' </summary>
    Private Const pbComm_GetStatus As String = "GETSTATUS"
    Private Const pbComm_GetDoneStatus As String = "GETDONESTATUS"
    Private Const pbComm_GetSavedParam As String = "GETSAVEDPARAM"
    Private Const pbComm_Visible As String = "VISIBLE"
    Private Const pbComm_Misc As String = "MISC"

    '-----

    Private Const pbComm_ClearCriteria As String = "CLEARCRITERIA"
    ''' <summary>
    ''' SETCRITERIA adds one field=value criterion. CLEARCRITERIA sends the fixed text CLEAR to the
    ''' same handler.
    ''' </summary>
    Private Const pbComm_SetCriteria As String = "SETCRITERIA"

    '=== Search Results ===

    Private Const pbComm_Search As String = "SEARCH"
    ''' <summary>
    ''' SR passes its argument to pbCommSR as one of a fixed set of search-result operations.
    ''' </summary>
    Private Const pbComm_SR As String = "SR"

    '=== Pbook Display ===

    Private Const pbComm_Move As String = "MOVE"
    ''' <summary>
    ''' Sub-verbs of MOVE, given as NEXT, PREV, TOP, ABSOLUTE=n or FOCUS=target.
    ''' </summary>
    Private Const pbComm_MOVENEXT As String = "NEXT"
    Private Const pbComm_MOVEPREV As String = "PREV"
    Private Const pbComm_MOVETOP As String = "TOP"
    Private Const pbComm_MOVEABSOLUTE As String = "ABSOLUTE"
    ''' <summary>
    ''' Targets after FOCUS= are SR, CAT, FOLDERS, or SC followed by a number from 1 to 7 that names
    ''' one of the rbComboSC controls.
    ''' </summary>
    Private Const pbComm_MOVEFOCUS As String = "FOCUS"
    Private Const pbComm_MOVEFOCUSSR As String = "SR"
    Private Const pbComm_MOVEFOCUSSC As String = "SC"
    Private Const pbComm_MOVEFOCUSCAT As String = "CAT"
    ''' <summary>
    ''' FOLDERS is also reused in SetSelectValuesApi, where it is recognised as a word but sets no
    ''' flag.
    ''' </summary>
    Private Const pbComm_MOVEFOCUSFOLDERS As String = "FOLDERS"

    ''' <summary>
    ''' GETSR reads names, counts and positions from one of three search results.
    ''' </summary>
    Private Const pbComm_GETSR As String = "GETSR"

    '=== Entry ===

    Private Const pbComm_LoadEntry As String = "LOADENTRY"
    ''' <summary>
    ''' LOADENTRYSELECT loads only the sections named in its arguments, while LOADENTRY requests all
    ''' of them.
    ''' </summary>
    Private Const pbComm_LoadEntrySelect As String = "LOADENTRYSELECT"
    Private Const pbComm_UnlockEntry As String = "UNLOCKENTRY"
    Private Const pbComm_NEWENTRY As String = "NEWENTRY"
    Private Const pbComm_SAVEENTRY As String = "SAVEENTRY"
    Private Const pbComm_SAVEENTRYSELECT As String = "SAVEENTRYSELECT"

    ''' <summary>
    ''' GET* verbs read from the working contact, and most of them still answer when the status is
    ''' neither NORMAL nor BUSY.
    ''' </summary>
    Private Const pbComm_GETNAME As String = "GETNAME"
    Private Const pbComm_GETADDRESS As String = "GETADDRESS"
    Private Const pbComm_GETPHONE As String = "GETPHONE"
    Private Const pbComm_GETCUSTOM As String = "GETCUSTOM"
    Private Const pbComm_GETCATEGORY As String = "GETCATEGORY"
    Private Const pbComm_GETNOTES As String = "GETNOTES"
    Private Const pbComm_GETEMAIL As String = "GETEMAIL"
    Private Const pbComm_GETWEB As String = "GETWEB"
    Private Const pbComm_GETFOLDER As String = "GETFOLDER"
    Private Const pbComm_GETROOTFOLDER As String = "GETROOTFOLDER"
    Private Const pbComm_GETSELECT As String = "GETSELECT"
    Private Const pbComm_GETMISC As String = "GETMISC"

    ''' <summary>
    ''' SET* verbs change only the working contact in memory. Nothing reaches the server until
    ''' SAVEENTRY or SAVEENTRYSELECT.
    ''' </summary>
    Private Const pbComm_SETNAME As String = "SETNAME"
    Private Const pbComm_SETADDRESS As String = "SETADDRESS"
    Private Const pbComm_SETPHONE As String = "SETPHONE"
    Private Const pbComm_SETCUSTOM As String = "SETCUSTOM"
    Private Const pbComm_SETCATEGORY As String = "SETCATEGORY"
    Private Const pbComm_SETNOTES As String = "SETNOTES"
    Private Const pbComm_SETNOTESAPPEND As String = "SETNOTESAPPEND"
    Private Const pbComm_SETEMAIL As String = "SETEMAIL"
    Private Const pbComm_SETWEB As String = "SETWEB"
    Private Const pbComm_SETFOLDER As String = "SETFOLDER"

    '=== ButtonPad ===
    Private Const pbComm_BUTTON As String = "BUTTON"
    Private Const pbComm_BUTTONPAD As String = "BUTTONPAD"
    ''' <summary>
    ''' Export settings commands are accepted in any application status and only store values for
    ''' the export commands that follow.
    ''' </summary>
    Private Const pbComm_EXPORTFILENAME As String = "EXPORTFILENAME"
    Private Const pbComm_EXPORTSTART As String = "EXPORTSTART"
    Private Const pbComm_EXPORTLIMIT As String = "EXPORTLIMIT"
    Private Const pbComm_EXPORTALLSELECT As String = "EXPORTALLSELECT"
    Private Const pbComm_EXPORTENTRYSELECT As String = "EXPORTENTRYSELECT"
    Private Const pbComm_LOOKUPCONTACT As String = "LOOKUPCONTACT"

    ''' <summary>
    ''' Window state saved by MISC HIDE and used by MISC RESTORE. mbFormHidden makes RESTORE do
    ''' nothing unless a HIDE came first.
    ''' </summary>
    Private mbFormHidden As Boolean
    Private mbFormMax As Boolean
    Private mlFormLeft As Integer
    Private mlFormTop As Integer

    ''' <summary>
    ''' Holds the text of the latest command passed to ExecuteCommand.
    ''' </summary>
    Private lastcmd As String

    Public ReadOnly Property CommandCanceled() As Boolean
        Get
            Return mbCommandCanceled
        End Get
    End Property

    Public ReadOnly Property CommandResult() As String
        Get
            Return msCommandResult
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    ''' <summary>
    ''' Value returned by GETDONESTATUS. ExecuteCommand changes it only on the menu-command path.
    ''' </summary>
    Public Property CommandDoneStatus() As Integer
        Get
            Return miCommandDoneStatus
        End Get
        Set(ByVal newValue As Integer)
            miCommandDoneStatus = newValue
        End Set
    End Property

    ''' <summary>
    ''' Can be set from outside. GETSAVEDPARAM looks values up in it using the delimiter layout
    ''' described at myGetSavedParam.
    ''' </summary>
    Public Property SavedParams() As String
        Get
            Return msSavedParams
        End Get
        Set(ByVal newValue As String)
            msSavedParams = newValue
        End Set
    End Property

    ''' <summary>
    ''' Entry point for every command. The trimmed string either goes whole to the menu handler when
    ''' it has the OA_ prefix, or is split at its first space into an upper-cased verb and arguments
    ''' that keep their case. Each verb checks the AppStatus read once before dispatch: most need
    ''' NORMAL, reads need anything but BUSY, and a few are not checked. The return value is never
    ''' assigned, so callers always get 0 and read the outcome from CommandResult, CommandCanceled
    ''' and ErrorDescription.
    ''' </summary>
    Public Function ExecuteCommand(ByVal sCmdStr As String) As Integer

        Dim lRetVal As Integer
        Dim bCancel As Boolean
        Dim bCmdNotSupported As Boolean
        Dim sCommand As String
        Dim lPos As Integer
        Dim sArgs As String
        Dim sAppStatus As String

        On Error Resume Next

        If Not sCmdStr.Equals(lastcmd) OrElse Not sCmdStr.Equals("BUTTONPAD GETCLICK", StringComparison.OrdinalIgnoreCase) Then
            lastcmd = sCmdStr
        End If

        ' Clear the outputs of the previous command, so a refused or silent command never reports
        ' stale values.
        mbCommandCanceled = False
        msCommandResult = ""
        msErrorDescription = ""

        sCommand = sCmdStr.Trim

        ' ToUpper makes the prefix test case-insensitive, so "oa_x" and "OA_X" both take the menu
        ' path.
        If sCommand.ToUpper.StartsWith(pbComm_MENUPREFACE) Then
            'Check if menu command
            If MyParentForm.AppStatus.Equals("NORMAL") Then
                ' Menu commands run only when the status is exactly NORMAL, and a busy application
                ' cancels them without a message. Done status and saved params are reset first, so
                ' a caller polling GETDONESTATUS or GETSAVEDPARAM sees only this command's values.
                miCommandDoneStatus = DDECommandStatus.NONE
                msSavedParams = ""
                ' A non-zero return means the menu action failed; the command is canceled and
                ' takes the form's error text. A zero return with bCmdNotSupported set gives the
                ' fixed unsupported message instead. In both cases the window is brought forward
                ' with ShowPB before the timed message box is shown.
                If DbMainModAccMenu.AccMenuStartNew(MyParentForm, sCommand, bCancel, bCmdNotSupported) <> 0 Then
                    bCancel = True
                    msErrorDescription = MyParentForm.ErrorDescription
                ElseIf bCmdNotSupported Then
                    msErrorDescription = "The selected feature is no longer supported."
                End If
                If msErrorDescription.Length > 0 Then
                    Call AccAppHelper.ShowPB(MyParentForm)
                    MyParentForm.TimerMsgBox(msErrorDescription, "Office Accelerator", 10)
                End If
            Else
                'application busy
                bCancel = True
            End If
            ' -2 in the done status marks a menu command that was refused, failed or is
            ' unsupported, for callers that poll GETDONESTATUS.
            If bCancel Or bCmdNotSupported Then
                miCommandDoneStatus = -2
            End If
        Else
            'command
            lPos = sCommand.IndexOf(" "c)
            ' The split happens at the first space only. Example: "getaddress city 2" gives the
            ' verb "GETADDRESS" and the arguments "city 2", and handlers upper-case the arguments
            ' themselves where they compare keywords. A command with no space gets empty
            ' arguments.
            If lPos >= 0 Then
                sArgs = sCommand.Substring(lPos + 1).TrimStart()
                sCommand = sCommand.Substring(0, lPos).ToUpper
            Else
                sCommand = sCommand.ToUpper
                sArgs = ""
            End If

            ' The status is read once, so every case below judges the state as it was when the
            ' command arrived.
            sAppStatus = MyParentForm.AppStatus

            Select Case sCommand

                Case pbComm_GetDoneStatus
                    ' Returns the numeric done status as text, for example "-2" after a refused
                    ' menu command.
                    msCommandResult = miCommandDoneStatus.ToString

                Case pbComm_GetSavedParam
                    msCommandResult = myGetSavedParam(sArgs)

                Case pbComm_GetStatus, pbComm_Dep_GetMode
                    msCommandResult = MyParentForm.AppStatus

                    '-----

                Case pbComm_ClearCriteria
                    ' CLEARCRITERIA, SETCRITERIA, SEARCH, SR, MOVE, GETSR, GETSELECT and the SET*,
                    ' SAVE*, NEWENTRY, BUTTON and LOOKUPCONTACT verbs all follow this pattern: any
                    ' status other than NORMAL cancels the command without running its handler.
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommSetCriteria("CLEAR")
                    End If

                Case pbComm_SetCriteria
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommSetCriteria(sArgs)
                    End If

                    '== Search Results ==

                Case pbComm_Search
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommSearch(sArgs)
                    End If

                Case pbComm_SR
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSR(sArgs)
                    End If

                    '=== Pbook Display ===

                Case pbComm_Move
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommMove(sArgs)
                    End If

                Case pbComm_LoadEntry
                    ' LOADENTRY and LOADENTRYSELECT are refused only when BUSY. In any other
                    ' non-NORMAL status nothing is loaded, and the answer depends only on whether
                    ' arguments were given: "1" with arguments, "0" without.
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    ElseIf sAppStatus = "NORMAL" Then
                        msCommandResult = pbCommLoadEntry(sArgs)
                    ElseIf sArgs.Length > 0 Then
                        msCommandResult = "1"
                    Else
                        msCommandResult = "0"
                    End If

                Case pbComm_LoadEntrySelect
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    ElseIf sAppStatus = "NORMAL" Then
                        msCommandResult = pbCommLoadEntrySelect(sArgs)
                    ElseIf sArgs.Length > 0 Then
                        msCommandResult = "1"
                    Else
                        msCommandResult = "0"
                    End If

                    '== Entry ==
                Case pbComm_EXPORTENTRYSELECT
                    ' Export commands are refused only when BUSY. In any other non-NORMAL status
                    ' they report "1" without exporting.
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    ElseIf sAppStatus = "NORMAL" Then
                        msCommandResult = pbCommExportEntrySelect(sArgs)
                    Else
                        msCommandResult = "1"
                    End If

                Case pbComm_EXPORTALLSELECT
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    ElseIf sAppStatus = "NORMAL" Then
                        msCommandResult = pbCommExportAllSelect(sArgs)
                    Else
                        msCommandResult = "1"
                    End If

                Case pbComm_EXPORTFILENAME
                    'parameters
                    msCommandResult = pbCommExportFileName(sArgs)

                Case pbComm_EXPORTSTART
                    'parameters
                    msCommandResult = pbCommExportStart(sArgs)

                Case pbComm_EXPORTLIMIT
                    'parameters
                    msCommandResult = pbCommExportLimit(sArgs)

                ' UNLOCKENTRY, GETCATEGORY, GETFOLDER, GETROOTFOLDER, SETCUSTOM, SETCATEGORY and
                ' SETFOLDER are recognised but have no action, so they return an empty result and
                ' are never canceled.
                Case pbComm_UnlockEntry

                Case pbComm_GETNAME
                    ' Read commands cancel only when BUSY, so in other non-NORMAL states they
                    ' still answer from whatever contact is loaded.
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetName(sArgs)
                    End If

                Case pbComm_GETADDRESS
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetAddress(sArgs)
                    End If

                Case pbComm_GETPHONE
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetPhone(sArgs)
                    End If

                Case pbComm_GETCUSTOM
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetCustom(sArgs)
                    End If

                Case pbComm_GETCATEGORY

                Case pbComm_GETFOLDER

                Case pbComm_GETROOTFOLDER

                Case pbComm_GETNOTES
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        ' pbCommGetNotes writes msCommandResult itself instead of returning a
                        ' value.
                        pbCommGetNotes(sArgs)
                    End If

                Case pbComm_GETEMAIL
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetEmail(sArgs)
                    End If

                Case pbComm_GETWEB
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetWeb(sArgs)
                    End If

                Case pbComm_GETMISC
                    If sAppStatus = "BUSY" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetMisc(sArgs)
                    End If

                    '== Search Results ==
                Case pbComm_GETSR
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommGetSR(sArgs)
                    End If

                    '== Pbook Display ==
                Case pbComm_GETSELECT
                    ' GETSELECT may open selection dialogs, and like the edit commands it needs
                    ' NORMAL status.
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = "-1"
                        msCommandResult = pbCommGetSelect(sArgs)
                    End If

                    '== Entry ==

                Case pbComm_NEWENTRY
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommNewEntry(sArgs)
                    End If

                Case pbComm_SETNAME
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSetName(sArgs)
                    End If

                Case pbComm_SETADDRESS
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSetAddress(sArgs)
                    End If

                Case pbComm_SETPHONE
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSetPhone(sArgs)
                    End If

                Case pbComm_SETCUSTOM

                Case pbComm_SETCATEGORY

                Case pbComm_SETFOLDER

                Case pbComm_SETNOTES
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        ' The same handler either replaces the notes or appends to them, depending
                        ' on the flag.
                        pbCommSetNotes(sArgs, False) '= set notes
                    End If

                Case pbComm_SETNOTESAPPEND
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSetNotes(sArgs, True) '= add/append notes
                    End If

                Case pbComm_SETEMAIL
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSetEmail(sArgs)
                    End If

                Case pbComm_SETWEB
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        pbCommSetWeb(sArgs)
                    End If

                Case pbComm_SAVEENTRY
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        ' SAVEENTRY and SAVEENTRYSELECT run the same save steps and return a
                        ' numeric code as text: 0, -1001 or -199 for an existing entry, or the
                        ' new-contact helper's code for a new one.
                        msCommandResult = pbCommSaveEntry()
                    End If

                Case pbComm_SAVEENTRYSELECT
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommSaveEntrySelect()
                    End If

                Case pbComm_Visible
                    ' VISIBLE is not status-checked. It only brings the window forward and returns
                    ' an empty result.
                    Call AccAppHelper.ShowPB(MyParentForm)

                Case pbComm_BUTTON
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        ' BUTTON passes its arguments to the form's ShowButtonPad and returns what
                        ' that gives. BUTTONPAD below is not status-checked.
                        msCommandResult = MyParentForm.ShowButtonPad(sArgs)
                    End If

                Case pbComm_BUTTONPAD
                    msCommandResult = pbCommButtonPad(sArgs)

                ' MISC is not status-checked here; the window and refresh actions inside it check
                ' NORMAL themselves.
                Case pbComm_Misc
                    'miscellaneous functions
                    msCommandResult = pbCommMisc(sArgs)

                Case pbComm_LOOKUPCONTACT
                    If sAppStatus <> "NORMAL" Then
                        bCancel = True
                    Else
                        msCommandResult = pbCommLookupContact(sArgs)
                    End If

            End Select

        End If

        ' The cancel flag is published last, after any handler has run.
        mbCommandCanceled = bCancel

        Return lRetVal

    End Function

    ''' <summary>
    ''' Looks a name up in msSavedParams. The tag is Chr(1), the upper-cased name and Chr(2), and
    ''' the value runs from the end of the tag to the next Chr(3). Example: for the store
    ''' Chr(1)&amp;"NAME"&amp;Chr(2)&amp;"xyz"&amp;Chr(3) and the argument "name", the tag is found
    ''' at 0, the value starts at 6 and Chr(3) is at 9, so the result is "xyz". A missing tag or a
    ''' missing terminator gives "".
    ''' </summary>
    Private Function myGetSavedParam(ByVal sCommand As String) As String

        Dim sVal As String
        Dim lPos As Integer
        Dim sTag As String

        sVal = ""

        sTag = Convert.ToChar(1) & sCommand.ToUpper & Convert.ToChar(2)

        lPos = msSavedParams.IndexOf(sTag)
        If lPos >= 0 Then
            lPos += sTag.Length
            Dim lPos1 As Integer = msSavedParams.IndexOf(Convert.ToChar(3), lPos)
            If lPos1 >= 0 Then
                sVal = msSavedParams.Substring(lPos, lPos1 - lPos)
            End If
        End If

        myGetSavedParam = sVal

    End Function

    ''' <summary>
    ''' Activates the form and then runs a contact dialog on it. EDIT, NEW, NEWUSE, DELETE and
    ''' REVIEW act on the form's own selection, while EDITLOADED and NEWLOADED use the working
    ''' contact. Unknown words do nothing, and errors are skipped by On Error Resume Next.
    ''' </summary>
    Public Sub pbCommButton(ByVal sCommand As String)

        On Error Resume Next

        Select Case sCommand.Trim.ToUpper
            Case "EDIT"
                Call mMyParentForm.Activate()
                Call DbMainModContactEdit.EditContact(mMyParentForm, "")
            Case "NEW"
                Call mMyParentForm.Activate()
                Call DbMainModContactNewNet.NewContact(mMyParentForm)
            Case "NEWUSE"
                Call mMyParentForm.Activate()
                Call DbMainModContactNewCopyNet.NewCopyContact(mMyParentForm, Nothing)
            Case "DELETE"
                Call mMyParentForm.Activate()
                Call DbMainModContactDelete.DeleteSelectedContactNew(mMyParentForm, True)
            Case "REVIEW"
                Call mMyParentForm.Activate()
                Call DbMainModContactEdit.ReviewContact(mMyParentForm, "", False)
            Case "EDITLOADED"
                Call mMyParentForm.Activate()
                ' An entry with a valid, non-null braced GUID opens in the editor as an existing
                ' contact. Anything else, for example a contact created by NEWENTRY, opens the
                ' new-contact form prefilled with the loaded data.
                If AccGuidHelper.IsValidGuidAndNotNullGuid(ApiContact.EntryID, "B") Then
                    Call DbMainModContactEdit.EditContactApi(mMyParentForm, ApiContact.EntryID, ApiContact)
                Else
                    Call DbMainModContactNewNet.NewContactLoadedApi(mMyParentForm, ApiContact)
                End If
            Case "NEWLOADED"
                Call mMyParentForm.Activate()
                Call DbMainModContactNewNet.NewContactLoadedApi(mMyParentForm, ApiContact)

        End Select

    End Sub

    ''' <summary>
    ''' Answers GETMISC from the working contact's details. Dates are first converted from UTC to
    ''' local time. "d" gives the culture's short date, the RAW forms give 8 digits for year, month
    ''' and day, and the FULLRAW forms give 14 digits including a 24-hour time; both digit forms
    ''' sort correctly as text. Unknown keywords give "".
    ''' </summary>
    Private Function pbCommGetMisc(ByVal sInfo As String) As String

        On Error Resume Next

        Dim sVal As String
        Dim conDateFmt As String = "d"

        sVal = ""

        Select Case sInfo.Trim.ToUpper
            Case "EID"
                sVal = ApiContact.EntryID
            Case "ENTERED"
                sVal = ApiContact.Details.CreateUTCDate.ToLocalTime.ToString(conDateFmt)
            Case "LASTEDIT"
                sVal = ApiContact.Details.EditUTCDate.ToLocalTime.ToString(conDateFmt)
            Case "ENTEREDRAW"
                sVal = ApiContact.Details.CreateUTCDate.ToLocalTime.ToString("yyyyMMdd")
            Case "ENTEREDFULLRAW"
                sVal = ApiContact.Details.CreateUTCDate.ToLocalTime.ToString("yyyyMMddHHmmss")
            Case "LASTEDITRAW"
                sVal = ApiContact.Details.EditUTCDate.ToLocalTime.ToString("yyyyMMdd")
            Case "LASTEDITFULLRAW"
                sVal = ApiContact.Details.EditUTCDate.ToLocalTime.ToString("yyyyMMddHHmmss")
        End Select

        pbCommGetMisc = sVal

    End Function

    ''' <summary>
    ''' Answers GETNAME. Empty arguments give "". COMPANY, NICKRAW and ENTRYID return the trimmed
    ''' raw field, and REFERBY, REFER and POSITION always give "". Any other text is treated as a
    ''' name template: "FIRST LAST" becomes "&lt;FIRST LAST&gt;" and is formatted by
    ''' AccContactNameFormat, with the user's UseTitle setting passed along.
    ''' </summary>
    Private Function pbCommGetName(ByVal sInfo As String) As String

        On Error Resume Next

        If String.IsNullOrWhiteSpace(sInfo) Then
            Return ""
        End If

        Dim sVal As String
        sVal = ""

        Select Case sInfo.Trim.ToUpper
            Case "COMPANY"
                sVal = ApiContact.Name.Company.Trim()
                Return sVal
            Case "NICKRAW"
                sVal = ApiContact.Name.Nickname.Trim()
                Return sVal
            Case "ENTRYID"
                sVal = ApiContact.EntryID.Trim()
                Return sVal
            Case "REFERBY", "REFER", "POSITION"
                Return sVal
        End Select

        '= format the name
        If ApiContact IsNot Nothing AndAlso ApiContact.Name IsNot Nothing Then
            Dim nameFormat As New AccContactNameFormat
            With ApiContact.Name
                nameFormat.Title = .Title
                nameFormat.First = .First
                nameFormat.Middle = .Middle
                nameFormat.Last = .Last
                nameFormat.Post = .Post
                nameFormat.Nickname = .Nickname
                nameFormat.Company = .Company
            End With
            ' The template uses the argument text as it arrived, not the trimmed and upper-cased
            ' copy used for the keyword test.
            sVal = nameFormat.FormatName("<" & sInfo & ">", MyParentForm.UserSettings.UseTitle)
        End If

        pbCommGetName = sVal

    End Function

    ''' <summary>
    ''' Saves the working contact. A valid, non-null braced GUID in EntryID marks an existing entry,
    ''' which is updated through SaveDataSelect; anything else is created through SaveDataNew. The
    ''' return code is given back as text.
    ''' </summary>
    Private Function pbCommSaveEntry() As String

        On Error Resume Next

        Dim lRetVal As Integer
        Dim sEntryID As String
        Dim bIsExistingEntry As Boolean

        sEntryID = ApiContact.EntryID
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            bIsExistingEntry = True
        End If

        '= Save all the data: a new entry through the new-contact request
        If bIsExistingEntry Then
            lRetVal = SaveDataSelect()
        Else
            lRetVal = SaveDataNew()
        End If

        '= refresh the display if existing entry
        If lRetVal = 0 Then
            ' Only an existing entry triggers the refresh: its cached column data is cleared and
            ' the list is redrawn so it shows the saved values.
            If bIsExistingEntry Then
                sEntryID = ApiContact.EntryID
                MyParentForm.SRDisplay.ClearEntryColumnDataCacheAll(sEntryID)
                MyParentForm.SRDisplay.DrawDisplay(-1)
            End If
        End If

        pbCommSaveEntry = lRetVal.ToString

    End Function

    ''' <summary>
    ''' Creates the contact on the server through NewContactEditHelperApi, using a model built from
    ''' mApiContact. When the helper reports a save, the new entry is loaded back with
    ''' pbCommLoadEntry, which replaces mApiContact, mApiSelect (all sections) and mApiContactOld.
    ''' </summary>
    Private Function SaveDataNew() As Integer

        Dim helper As New NewContactEditHelperApi
        Dim iRtn As Integer = helper.NewContactEdit(MyParentForm, DbMainModContactNewNet.NewContactModelApi(mApiContact), True)
        ' The entry becomes the new contact, so GETNAME ENTRYID gives its id and a later SAVEENTRY updates it.
        If iRtn = 0 AndAlso helper.Saved Then pbCommLoadEntry(helper.NewEntryID)
        Return iRtn

    End Function

    ''' <summary>
    ''' Sends the changed data of an existing entry. The request is built from the difference
    ''' between mApiContact and mApiContactOld. Access, edit date, notes, private notes, refer-by,
    ''' custom fields and category links are never updated here, and address, phone, email and web
    ''' are updated only if mApiSelect shows those sections were loaded. Returns 0 when nothing
    ''' changed or the save worked, -1001 when the call fails and -199 when permission is denied.
    ''' </summary>
    Private Function SaveDataSelect() As Integer

        Dim myRequest As DorvaZa.Contact.EditUpdateRequest
        Dim httpClient As OaApiClient.Contact.EditUpdate

        myRequest = ContactEditUpdateCreateEx.CreateRequest(mApiContact, mApiContactOld)

        myRequest.aid = ApiCredentials.gApiAid
        myRequest.sid = ApiCredentials.gApiSid
        myRequest.tzid = TimeZoneInfo.Local.Id 'client id 

        myRequest.UpdateAccess = False
        ' ANDing with the load selection stops a section that was never loaded from being sent.
        ' For example, after LOADENTRYSELECT PHONE, phone is the only one of these four sections
        ' that can be updated.
        myRequest.UpdateAddress = myRequest.UpdateAddress And mApiSelect.GetAddress
        myRequest.UpdatePhone = myRequest.UpdatePhone And mApiSelect.GetPhone
        myRequest.UpdateEmail = myRequest.UpdateEmail And mApiSelect.GetEmail
        myRequest.UpdateWeb = myRequest.UpdateWeb And mApiSelect.GetWeb
        myRequest.UpdateEditDate = False
        myRequest.UpdateMyNotes = False
        myRequest.UpdateNotes = False
        myRequest.UpdateReferBy = False
        myRequest.UpdateCustom = False
        myRequest.UpdateCatLink = False

        ' No request is sent when ContactChanged finds nothing to update, and that case still
        ' returns 0.
        If ApiContactItem.ContactChanged(myRequest) Then
            'do the save
            httpClient = New OaApiClient.Contact.EditUpdate(ApiHttpClient.gApiHttpClient)
            If httpClient.DoAction(myRequest) <> 0 Then
                'Communication error
                Return -1001
            ElseIf httpClient.ResultObject.PermissionDenied Then
                'Access denied
                Return -199
            End If
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Runs the same steps and returns the same codes as pbCommSaveEntry, for the SAVEENTRYSELECT
    ''' verb.
    ''' </summary>
    Private Function pbCommSaveEntrySelect() As String

        On Error Resume Next

        Dim lRetVal As Integer
        Dim sEntryID As String
        Dim bIsExistingEntry As Boolean

        sEntryID = ApiContact.EntryID
        If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            bIsExistingEntry = True
        End If

        '= Save all the data: a new entry through the new-contact request
        If bIsExistingEntry Then
            lRetVal = SaveDataSelect()
        Else
            lRetVal = SaveDataNew()
        End If

        '= refresh the display if existing entry
        If lRetVal = 0 Then
            If bIsExistingEntry Then
                sEntryID = ApiContact.EntryID
                Call MyParentForm.SRDisplay.ClearEntryColumnDataCacheAll(sEntryID)
                Call MyParentForm.SRDisplay.DrawDisplay(-1)
            End If
        End If

        pbCommSaveEntrySelect = lRetVal.ToString

    End Function

    ''' <summary>
    ''' Runs the collected criteria as a search. Val of the argument picks the scope: 1 searches the
    ''' user's own phone book root, 2 keeps the current scope, and anything else, including empty
    ''' text that Val reads as 0, searches all contacts. The display's scope is restored afterwards,
    ''' so the change lasts only for this search. The criteria are then discarded, so every SEARCH
    ''' needs fresh SETCRITERIA calls. Returns the search call's code as text.
    ''' </summary>
    Private Function pbCommSearch(ByVal sCommand As String) As String

        On Error Resume Next

        Dim lRetVal As Integer
        Dim sScopeID As String
        Dim sScopeName As String

        If ApiSearchCriteria Is Nothing Then
            lRetVal = 1 'arguments not correct
        Else

            '= Save current values for scope:
            sScopeID = MyParentForm.SRDisplay.FolderScopeID
            sScopeName = MyParentForm.SRDisplay.FolderScopeName

            '= Set the new search scope (for this comm api only)
            Select Case Val(sCommand)
                Case 1
                    MyParentForm.SRDisplay.FolderScopeID = AccFolderUniqueID.MyPBRootUniqueID(MyParentForm.CurrentUserID)
                    MyParentForm.SRDisplay.FolderScopeName = "My Phone Book"
                Case 2 'do nothing, this is what auto ddl searches do
                Case Else
                    MyParentForm.SRDisplay.SetScopeToAllContacts()
            End Select

            '= do search
            lRetVal = MyParentForm.SRDisplay.SearchByCriteria(ApiSearchCriteria, True, AccPBSRDisplay.SearchResultIndex_Enum.Current, "", False)

            '= Restore previous values for scope:
            MyParentForm.SRDisplay.FolderScopeID = sScopeID
            MyParentForm.SRDisplay.FolderScopeName = sScopeName
            ApiSearchCriteria = Nothing
            ApiSearchCriteria = New AccItemIDs

        End If

        pbCommSearch = lRetVal.ToString

    End Function

    ''' <summary>
    ''' Sets one address field from "FIELD n=value", where n is the one-based address number.
    ''' Example: "CITY 2=xyz" gives field CITY, index 1 and value "xyz". Without the
    ''' space-and-number part nothing happens. Numbers 1 to 20 are accepted; a number past the end
    ''' grows the list with new empty items whose Order is their position, and the last item created
    ''' receives the value.
    ''' </summary>
    Private Sub pbCommSetAddress(ByVal sCommand As String)

        '      sCommand: (compound command)
        '               type:     addr type
        '               company:  addr symbl
        '               streetA:  addr street a
        '               streetB:  addr street b
        '               city:     addr city
        '               state:    addr state
        '               zip:      addr zip
        '               country:  addr country
        '               county:   addr county

        'used by macro command oa_SetAddress

        On Error Resume Next

        Dim lPos As Integer
        Dim sCommand1 As String
        Dim sArgs As String
        Dim lItem As Integer
        Dim uAddrItem As DorvaZa.Contact.AddressItem

        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(0, lPos).ToUpper.Trim
            sArgs = sCommand.Substring(lPos + 1).Trim

            lPos = sCommand1.IndexOf(" "c)
            If lPos >= 0 Then
                ' Val reads the leading number. Text that is not a number gives 0 and so index -1,
                ' which the range check rejects.
                lItem = Val(sCommand1.Substring(lPos + 1).Trim) - 1
                sCommand1 = sCommand1.Substring(0, lPos)

                uAddrItem = Nothing

                ' Example: with one address, "ZIP 3=..." gives index 2, so the loop adds items
                ' with Order 1 and 2 and the value goes into the item with Order 2. The padding
                ' happens even if the field name turns out to be unknown.
                If lItem >= 0 AndAlso lItem < 20 Then
                    If lItem < ApiContact.Addresses.Count Then
                        uAddrItem = ApiContact.Addresses.Item(lItem)
                    Else
                        Dim lIdx As Integer = ApiContact.Addresses.Count
                        For lPos = lIdx To lItem
                            uAddrItem = New DorvaZa.Contact.AddressItem
                            uAddrItem.Order = lPos
                            ApiContact.Addresses.Add(uAddrItem)
                        Next
                    End If
                End If

                If uAddrItem IsNot Nothing Then
                    ' Field names are compared in upper case, and the value keeps its case after
                    ' trimming.
                    Select Case sCommand1
                        Case "TYPE"
                            uAddrItem.Type = sArgs
                        Case "POS"
                            uAddrItem.Position = sArgs
                        Case "DEPT"
                            uAddrItem.Dept = sArgs
                        Case "COMPANY"
                            uAddrItem.Company = sArgs
                        Case "STREET1"
                            uAddrItem.StreetA = sArgs
                        Case "STREET2"
                            uAddrItem.StreetB = sArgs
                        Case "CITY"
                            uAddrItem.City = sArgs
                        Case "STATE"
                            uAddrItem.State = sArgs
                        Case "ZIP"
                            uAddrItem.Zip = sArgs
                        Case "COUNTRY"
                            uAddrItem.Country = sArgs
                        Case "COUNTY"
                            uAddrItem.County = sArgs
                    End Select
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds or clears one search criterion for SEARCH. "CLEAR" in any case starts a new empty list.
    ''' Otherwise the text before "=" names a field and the rest is the value, and a trailing " OR"
    ''' marks an OR criterion. Example: "LAST OR=abc" becomes item id "PNA_Last OR" with value
    ''' "abc". Returns "" or an invalid-custom-field message; text without "=" does nothing.
    ''' </summary>
    Private Function pbCommSetCriteria(ByVal sSearchFor As String) As String

        On Error Resume Next

        'used by macro command oa_SetCriteria

        Dim sRetVal As String
        Dim lPos As Integer
        Dim sCommand1 As String
        Dim sCriteriaValue As String
        Dim sCriteriaFieldID As String
        Dim bOrItem As Boolean

        sRetVal = ""
        sCommand1 = ""
        sCriteriaFieldID = ""
        sCriteriaValue = ""

        If sSearchFor.ToUpper = "CLEAR" Then
            '= clear criteria
            ApiSearchCriteria = New AccItemIDs()

        Else
            '= add criteria
            lPos = sSearchFor.IndexOf("="c)
            If lPos >= 0 Then
                sCommand1 = sSearchFor.Substring(0, lPos).ToUpper.Trim
                sCriteriaValue = sSearchFor.Substring(lPos + 1).Trim

                '= check for OR
                bOrItem = False
                ' Three characters are removed because " OR" is three long, and the trimmed rest
                ' is then looked up.
                If sCommand1.EndsWith(" OR") Then
                    'Or item
                    bOrItem = True
                    sCommand1 = sCommand1.Substring(0, sCommand1.Length - 3).Trim
                End If

                '= assume AND

                Select Case sCommand1
                    Case "NAME TITLE", "TITLE"
                        sCriteriaFieldID = "PNA_Title"
                    Case "NAME FIRST", "FIRST"
                        sCriteriaFieldID = "PNA_First"
                    Case "NAME MIDDLE", "MIDDLE"
                        sCriteriaFieldID = "PNA_Middle"
                    Case "NAME LAST", "LAST"
                        sCriteriaFieldID = "PNA_Last"
                    Case "NAME POST", "POST"
                        sCriteriaFieldID = "PNA_Post"
                    Case "NAME NICK", "NICK"
                        sCriteriaFieldID = "PNA_Nickname"
                    Case "NAME COMPANY", "COMPANYLISTING"
                        sCriteriaFieldID = "PNA_Company"
                    Case "REFERBY"
                        sCriteriaFieldID = "PNA_ReferBy"

                    Case "ADDRESS TYPE", "ATYPE"
                        sCriteriaFieldID = "PAD_Type"
                    Case "ADDRESS POSITION", "POS"
                        sCriteriaFieldID = "PAD_Position"
                    Case "ADDRESS DEPT", "DEPT"
                        sCriteriaFieldID = "PAD_Dept"
                    ' COMPANY on its own means the address company; the name company is reached
                    ' through NAME COMPANY or COMPANYLISTING.
                    Case "ADDRESS COMPANY", "COMPANY"
                        sCriteriaFieldID = "PAD_Company"
                    Case "ADDRESS STREET1", "STREET1"
                        sCriteriaFieldID = "PAD_StreetA"
                    Case "ADDRESS STREET2", "STREET2"
                        sCriteriaFieldID = "PAD_StreetB"
                    Case "ADDRESS CITY", "CITY"
                        sCriteriaFieldID = "PAD_City"
                    Case "ADDRESS STATE", "STATE"
                        sCriteriaFieldID = "PAD_State"
                    Case "ADDRESS ZIP", "ZIP"
                        sCriteriaFieldID = "PAD_Zip"
                    Case "FIRST ZIP"
                        sCriteriaFieldID = "PAD_Zip"
                    Case "ADDRESS COUNTRY", "COUNTRY"
                        sCriteriaFieldID = "PAD_Country"
                    Case "ADDRESS COUNTY", "COUNTY"
                        sCriteriaFieldID = "PAD_County"
                    Case "PTYPE"
                        sCriteriaFieldID = "PPH_Type"
                    Case "AREA"
                        sCriteriaFieldID = "PPH_AreaCode"
                    Case "PHONE"
                        sCriteriaFieldID = "PPH_Number"
                    Case "EXT"
                        sCriteriaFieldID = "PPH_Extension"
                    Case "PCOUNTRY"
                        sCriteriaFieldID = "PPH_Country"

                    Case "EADDR"
                        sCriteriaFieldID = "PEM_Address"
                    Case "ETYPE"
                        sCriteriaFieldID = "PEM_Type"

                    Case "WADDR"
                        sCriteriaFieldID = "PWB_Address"
                    Case "WTYPE"
                        sCriteriaFieldID = "PWB_Type"

                    Case "NOTES"
                        sCriteriaFieldID = "PNT_Notes"
                    Case "PRINOTES"
                        sCriteriaFieldID = "PPN_Notes"

                    Case "ANYNOTES"
                        sCriteriaFieldID = "PEX_AnyNotes"

                    ' These names are accepted but add no criterion and produce no error.
                    Case "ENTERED", "EDIT", "CATEGORY", "INTELDESC", "LOGDESC", "DOCLINKDESC", "DOCLINKFILE", "INTERPERSONALDESC", "ALL KEYS"
                        '= do nothing
                    Case Else
                        'this is a custom field, convert it
                        Dim sCustomFieldID As String = MyParentForm.GetCustomFieldIDFromName(sCommand1)
                        ' Any other name is looked up as a custom field name on the form. Only a
                        ' valid, non-null GUID is used, prefixed with PCS_; otherwise the command
                        ' returns an error text and adds nothing.
                        If AccGuidHelper.IsValidGuidAndNotNullGuid(sCustomFieldID, "B") Then
                            sCriteriaFieldID = "PCS_" & sCustomFieldID
                        Else
                            sCriteriaFieldID = ""
                            sRetVal = "Invalid Custom Field: " & sCommand1
                        End If

                End Select

                If sCriteriaFieldID.Length > 0 Then
                    If bOrItem Then
                        ' The OR marker becomes part of the item id, so "LAST" and "LAST OR" are
                        ' kept as separate criteria.
                        sCriteriaFieldID &= " OR"
                    End If
                    Dim bFound As Boolean
                    bFound = False
                    ' An existing criterion with the same id, compared case-insensitively, gets
                    ' its value replaced, so setting a field twice keeps only the last value.
                    For Each itemID As AccItemID In ApiSearchCriteria
                        If String.Compare(itemID.ItemID, sCriteriaFieldID, True) = 0 Then
                            bFound = True
                            itemID.ItemData = sCriteriaValue
                            Exit For
                        End If
                    Next

                    If Not bFound Then
                        Dim newItemID As New AccItemID
                        newItemID.ItemID = sCriteriaFieldID
                        newItemID.ItemData = sCriteriaValue
                        ApiSearchCriteria.Add(newItemID)
                    End If
                End If
            End If

        End If

        pbCommSetCriteria = sRetVal

    End Function


    ''' <summary>
    ''' Follows the same "FIELD n=value" pattern as pbCommSetAddress for email items: the fields are
    ''' TYPE and ADDRESS, numbers 1 to 20 are accepted, and the list grows with empty ordered items
    ''' when the number is past the end.
    ''' </summary>
    Private Sub pbCommSetEmail(ByVal sCommand As String)

        '      sCommand: oa command
        '              type:  email type
        '              addr:  email address

        'used by macro command oa_SetEmailAddress

        On Error Resume Next

        Dim lPos As Integer
        Dim sCommand1 As String
        Dim sArgs As String
        Dim lItem As Integer
        Dim uEmailItem As DorvaZa.Contact.EmailItem

        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(0, lPos).ToUpper.Trim
            sArgs = sCommand.Substring(lPos + 1).Trim()
            lPos = sCommand1.IndexOf(" "c)
            If lPos >= 0 Then
                lItem = Val(sCommand1.Substring(lPos + 1).Trim) - 1
                sCommand1 = sCommand1.Substring(0, lPos)

                uEmailItem = Nothing

                If lItem >= 0 AndAlso lItem < 20 Then
                    If lItem < ApiContact.Emails.Count Then
                        uEmailItem = ApiContact.Emails.Item(lItem)
                    Else
                        Dim lIdx As Integer = ApiContact.Emails.Count
                        For lPos = lIdx To lItem
                            uEmailItem = New DorvaZa.Contact.EmailItem
                            uEmailItem.Order = lPos
                            ApiContact.Emails.Add(uEmailItem)
                        Next
                    End If
                End If

                If uEmailItem IsNot Nothing Then
                    Select Case sCommand1
                        Case "TYPE"
                            uEmailItem.Type = sArgs
                        Case "ADDRESS"
                            uEmailItem.Address = sArgs
                    End Select
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same "FIELD n=value" pattern for web items, with the fields TYPE and ADDRESS,
    ''' numbers 1 to 20, and padding with empty ordered items past the end of the list.
    ''' </summary>
    Private Sub pbCommSetWeb(ByVal sCommand As String)

        '      sCommand: oa command
        '              type:  addr type
        '              addr:  addr address

        'used by macro command oa_SetWebAddress

        On Error Resume Next

        Dim lPos As Integer
        Dim sCommand1 As String
        Dim sArgs As String
        Dim lItem As Integer
        Dim uWebItem As DorvaZa.Contact.WebItem

        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(0, lPos).ToUpper.Trim
            sArgs = sCommand.Substring(lPos + 1).Trim
            lPos = sCommand1.IndexOf(" "c)
            If lPos >= 0 Then
                lItem = Val(sCommand1.Substring(lPos + 1).Trim) - 1
                sCommand1 = sCommand1.Substring(0, lPos)

                uWebItem = Nothing

                If lItem >= 0 AndAlso lItem < 20 Then
                    If lItem < ApiContact.Webs.Count Then
                        uWebItem = ApiContact.Webs.Item(lItem)
                    Else
                        Dim lIdx As Integer = ApiContact.Webs.Count
                        For lPos = lIdx To lItem
                            uWebItem = New DorvaZa.Contact.WebItem
                            uWebItem.Order = lPos
                            ApiContact.Webs.Add(uWebItem)
                        Next
                    End If
                End If

                If uWebItem IsNot Nothing Then
                    Select Case sCommand1
                        Case "TYPE"
                            uWebItem.Type = sArgs
                        Case "ADDRESS"
                            uWebItem.Address = sArgs
                    End Select
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets one part of the contact name from "FIELD=value". No item number is used because a
    ''' contact has a single name, REFER sets ReferBy, and unknown names change nothing. The name
    ''' object is changed in place, so ApiContact.Name is never reassigned.
    ''' </summary>
    Private Sub pbCommSetName(ByVal sCommand As String)

        '      sCommand: oa command
        '              title:   Mr, Ms, Dr
        '              first:   first name
        '              middle:  middle name
        '              last:    last name
        '              post:    post nominal
        '              nick:    nickname
        '              company: acct name
        '              refer:   refer by string

        'used by macro command oa_SetName

        On Error Resume Next

        Dim lPos As Integer
        Dim sCommand1 As String
        Dim sArgs As String
        Dim uNameItem As DorvaZa.Contact.NameItem

        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(0, lPos).ToUpper.Trim
            sArgs = sCommand.Substring(lPos + 1).Trim

            uNameItem = ApiContact.Name

            Select Case sCommand1
                Case "TITLE"
                    uNameItem.Title = sArgs
                Case "FIRST"
                    uNameItem.First = sArgs
                Case "MIDDLE"
                    uNameItem.Middle = sArgs
                Case "LAST"
                    uNameItem.Last = sArgs
                Case "POST"
                    uNameItem.Post = sArgs
                Case "NICK"
                    uNameItem.Nickname = sArgs
                Case "COMPANY"
                    uNameItem.Company = sArgs
                Case "REFER"
                    uNameItem.ReferBy = sArgs
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Sets the notes to everything after the verb, or appends that text when bDoAppend is set.
    ''' Empty text changes nothing, so notes cannot be cleared this way. Appending adds no
    ''' separator: notes "ab" plus "cd" give "abcd". Leading and trailing spaces were already
    ''' removed by ExecuteCommand.
    ''' </summary>
    Private Sub pbCommSetNotes(ByVal sCommand As String,
                ByVal bDoAppend As Boolean)

        'used by macro command oa_SetNotes
        On Error Resume Next

        If sCommand.Length > 0 Then
            If Not bDoAppend Then
                ApiContact.Notes = sCommand
            Else
                ApiContact.Notes = ApiContact.Notes & sCommand
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same "FIELD n=value" pattern for phone items, with the fields TYPE, AREA, PHONE,
    ''' COUNTRY and EXT, numbers 1 to 20, and padding with empty ordered items past the end of the
    ''' list.
    ''' </summary>
    Private Sub pbCommSetPhone(ByVal sCommand As String)

        '      sCommand: oa command
        '              type:  phone type
        '              area:  area code
        '              phone: phone number
        '              ext:   extension

        'used by macro command oa_SetPhone

        On Error Resume Next

        Dim lPos As Integer
        Dim sCommand1 As String
        Dim sArgs As String
        Dim lItem As Integer
        Dim uPhoneItem As DorvaZa.Contact.PhoneItem

        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(0, lPos).ToUpper.Trim
            sArgs = sCommand.Substring(lPos + 1).Trim
            lPos = sCommand1.IndexOf(" "c)
            If lPos >= 0 Then
                lItem = Val(sCommand1.Substring(lPos + 1).Trim) - 1
                sCommand1 = sCommand1.Substring(0, lPos)

                uPhoneItem = Nothing

                If lItem >= 0 AndAlso lItem < 20 Then
                    If lItem < ApiContact.Phones.Count Then
                        uPhoneItem = ApiContact.Phones.Item(lItem)
                    Else
                        Dim lIdx As Integer = ApiContact.Phones.Count
                        For lPos = lIdx To lItem
                            uPhoneItem = New DorvaZa.Contact.PhoneItem
                            uPhoneItem.Order = lPos
                            ApiContact.Phones.Add(uPhoneItem)
                        Next
                    End If
                End If

                If uPhoneItem IsNot Nothing Then
                    Select Case sCommand1
                        Case "TYPE"
                            uPhoneItem.Type = sArgs
                        Case "AREA"
                            uPhoneItem.AreaCode = sArgs
                        Case "PHONE"
                            uPhoneItem.Number = sArgs
                        Case "COUNTRY"
                            uPhoneItem.Country = sArgs
                        Case "EXT"
                            uPhoneItem.Extension = sArgs
                    End Select
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs a search-result operation on the form's display. The argument must match exactly after
    ''' upper-casing; for example "1=1and2" runs GroupCommon. Unrecognised text does nothing.
    ''' </summary>
    Private Sub pbCommSR(ByVal sCommand As String)

        On Error Resume Next

        'used by command oa_SR

        Select Case sCommand.ToUpper
            Case "CLEAR1"
                Call MyParentForm.SRDisplay.ClearSearchResult(AccPBSRDisplay.SearchResultIndex_Enum.Current, False)
            Case "ACTIVATE2"
                Call MyParentForm.SRDisplay.ActivateSR2()
            Case "1=1AND2"
                Call MyParentForm.SRDisplay.GroupCommon()
            Case "1=1OR2"
                Call MyParentForm.SRDisplay.MergeAll()
            Case "1=2FROM1"
                Call MyParentForm.SRDisplay.RemoveCommon()
            Case "REMOVE"
                Call MyParentForm.SRDisplay.RemoveActiveEntry(AccPBSRDisplay.SearchResultIndex_Enum.Current)
        End Select

    End Sub

    ''' <summary>
    ''' Drives the button pad. The argument is split at the first "=" into a sub-command and a
    ''' value, and the value is not trimmed, so button captions keep their spacing. Only GETCLICK
    ''' returns anything: the last click result stored on the form.
    ''' </summary>
    Private Function pbCommButtonPad(ByVal sCommand As String) As String

        On Error Resume Next

        Dim sRetVal As String
        Dim lPos As Integer
        Dim sArgs As String
        sRetVal = ""
        sArgs = ""

        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sArgs = sCommand.Substring(lPos + 1)
            sCommand = sCommand.Substring(0, lPos)
        End If

        Dim oMyParentForm As DbmainFrm
        Dim lItem As Integer
        oMyParentForm = MyParentForm

        ' "TEXTn=caption" sets the caption of button n. Example: "TEXT3=Save" gives n = 3, which
        ' is kept between 1 and ButtonPadCount, and index 2 goes to SetPadButCaption. The upper
        ' bound is applied first, so with no buttons n still ends up as 1.
        If sCommand.ToUpper.StartsWith("TEXT") Then
            'set button text
            lItem = Val(sCommand.Substring(4))
            If lItem > oMyParentForm.ButtonPadCount Then
                lItem = oMyParentForm.ButtonPadCount
            End If
            If lItem < 1 Then
                lItem = 1
            End If
            Call DbMainModAccMenu.SetPadButCaption(MyParentForm, lItem - 1, sArgs)
        Else
            Select Case sCommand.ToUpper
                Case "GETCLICK"
                    sRetVal = MyParentForm.ButtonPadClickResult
                Case "HIDE"
                    ' HIDE, SHOW and AUTO clear the last click, so a later GETCLICK reports only
                    ' clicks made after this command.
                    oMyParentForm.ButtonPadClickResult = ""
                    oMyParentForm.ButtonPadVisible = False
                Case "SHOW"
                    oMyParentForm.ButtonPadClickResult = ""
                    Call DbMainModAccMenu.SetPadButTag(MyParentForm, 0, "SHOW")
                    oMyParentForm.ButtonPadVisible = True
                Case "AUTO"
                    oMyParentForm.ButtonPadClickResult = ""
                    Call DbMainModAccMenu.SetPadButTag(MyParentForm, 0, "AUTO")
                    oMyParentForm.ButtonPadVisible = True
                Case "CAPTION"
                    'set Caption
                    oMyParentForm.ButtonPadCaption = sArgs
                ' NUM rebuilds the pad with at least one button.
                Case "NUM"
                    'set number count
                    lPos = Val(sArgs)
                    If lPos < 1 Then
                        lPos = 1
                    End If
                    Call DbMainModAccMenu.ButtonPadInit(MyParentForm, lPos) 'rebuild
                Case "CANCEL"
                    ' CANCEL and DEFAULT clamp the number into 1..ButtonPadCount and pass a
                    ' zero-based index. DEFAULT also stores the one-based number on the form.
                    lItem = Val(sArgs)
                    If lItem < 1 Then
                        lItem = 1
                    End If
                    If lItem > oMyParentForm.ButtonPadCount Then
                        lItem = oMyParentForm.ButtonPadCount
                    End If
                    Call DbMainModAccMenu.SetPadButCancel(MyParentForm, lItem - 1)
                Case "DEFAULT"
                    lItem = Val(sArgs)
                    If lItem < 1 Then
                        lItem = 1
                    End If
                    If lItem > oMyParentForm.ButtonPadCount Then
                        lItem = oMyParentForm.ButtonPadCount
                    End If
                    oMyParentForm.ButtonPadDefault = lItem
                    Call DbMainModAccMenu.SetPadButAccept(MyParentForm, lItem - 1)
            End Select

        End If

        oMyParentForm = Nothing

        pbCommButtonPad = sRetVal

    End Function

    ''' <summary>
    ''' Answers GETADDRESS. "FIELD n" returns that field of address n (one-based), trimmed, and an n
    ''' outside the list gives "". Text without a space, including empty text, returns the number of
    ''' addresses, e.g. "3". FULL, SHORT and SHORTNODEPT pass True/True, False/True and False/False
    ''' as the fifth and sixth arguments of FormatMailingAddress. CSZ and BARCODE use their own
    ''' formatters.
    ''' </summary>
    Private Function pbCommGetAddress(ByVal sInfo As String) As String

        On Error Resume Next

        Dim sVal As String
        Dim lPos As Integer
        Dim lItem As Integer
        Dim sCommand As String
        Dim uAddrItem As DorvaZa.Contact.AddressItem

        sVal = ""

        lPos = sInfo.IndexOf(" "c)
        If lPos >= 0 Then
            ' Val("abc") gives 0, so a non-numeric item number becomes -1 and the answer is "".
            lItem = Val(sInfo.Substring(lPos + 1).Trim) - 1
            sCommand = sInfo.Substring(0, lPos).ToUpper

            If lItem >= 0 AndAlso lItem < ApiContact.Addresses.Count Then
                uAddrItem = ApiContact.Addresses.Item(lItem)
                Select Case sCommand
                    Case "TYPE"
                        Return uAddrItem.Type.Trim
                    Case "POS"
                        Return uAddrItem.Position.Trim
                    Case "DEPT"
                        Return uAddrItem.Dept.Trim
                    Case "COMPANY"
                        Return uAddrItem.Company.Trim
                    Case "STREET1"
                        Return uAddrItem.StreetA.Trim
                    Case "STREET2"
                        Return uAddrItem.StreetB.Trim
                    Case "CITY"
                        Return uAddrItem.City.Trim
                    Case "STATE"
                        Return uAddrItem.State.Trim
                    Case "ZIP"
                        Return uAddrItem.Zip.Trim
                    Case "COUNTRY"
                        Return uAddrItem.Country.Trim
                    Case "COUNTY"
                        Return uAddrItem.County.Trim
                    Case "FULL"
                        Return ApiContactAddressItem.FormatMailingAddress(uAddrItem, "<CSZ>", False, False, True, True, False, False, False, False, Nothing, False)
                    Case "SHORT"
                        Return ApiContactAddressItem.FormatMailingAddress(uAddrItem, "<CSZ>", False, False, False, True, False, False, False, False, Nothing, False)
                    Case "SHORTNODEPT"
                        Return ApiContactAddressItem.FormatMailingAddress(uAddrItem, "<CSZ>", False, False, False, False, False, False, False, False, Nothing, False)
                    Case "CSZ"
                        Return ApiContactAddressItem.FormatCSZ(uAddrItem, "<CSZ>")
                    Case "BARCODE"
                        Return ApiContactAddressItem.FormatBarCode(uAddrItem)
                End Select
            End If
        Else
            Return ApiContact.Addresses.Count.ToString()
        End If

        Return sVal

    End Function

    ''' <summary>
    ''' Email version of the same lookup: "TYPE n" or "ADDRESS n" returns the trimmed field, and
    ''' text without a space returns the number of emails.
    ''' </summary>
    Private Function pbCommGetEmail(ByVal sInfo As String) As String

        On Error Resume Next

        Dim sVal As String
        Dim lPos As Integer
        Dim lItem As Integer
        Dim sCommand As String
        Dim uEmailItem As DorvaZa.Contact.EmailItem

        sVal = ""

        lPos = sInfo.IndexOf(" "c)
        If lPos >= 0 Then
            lItem = Val(sInfo.Substring(lPos + 1).Trim) - 1
            sCommand = sInfo.Substring(0, lPos).ToUpper

            If lItem >= 0 AndAlso lItem < ApiContact.Emails.Count Then
                uEmailItem = ApiContact.Emails(lItem)
                Select Case sCommand
                    Case "TYPE"
                        Return uEmailItem.Type.Trim
                    Case "ADDRESS"
                        Return uEmailItem.Address.Trim
                End Select
            End If
        Else
            Return ApiContact.Emails.Count.ToString
        End If

        Return sVal

    End Function

    ''' <summary>
    ''' Web version of the same lookup: "TYPE n" or "ADDRESS n" returns the trimmed field, and text
    ''' without a space returns the number of web addresses.
    ''' </summary>
    Private Function pbCommGetWeb(ByVal sInfo As String) As String

        On Error Resume Next

        Dim sVal As String
        Dim lPos As Integer
        Dim lItem As Integer
        Dim sCommand As String
        Dim uWebItem As DorvaZa.Contact.WebItem

        sVal = ""

        lPos = sInfo.IndexOf(" "c)
        If lPos >= 0 Then
            lItem = Val(sInfo.Substring(lPos + 1).Trim) - 1
            sCommand = sInfo.Substring(0, lPos).ToUpper

            If lItem >= 0 AndAlso lItem < ApiContact.Webs.Count Then
                uWebItem = ApiContact.Webs.Item(lItem)
                Select Case sCommand
                    Case "TYPE"
                        Return uWebItem.Type.Trim
                    Case "ADDRESS"
                        Return uWebItem.Address.Trim
                End Select
            End If
        Else
            Return ApiContact.Webs.Count.ToString()
        End If

        Return sVal

    End Function

    ''' <summary>
    ''' Answers GETNOTES by writing msCommandResult. When the contact has no notes, or only white
    ''' space, every form returns "". ALL gives the whole text, an empty argument gives its length,
    ''' FIRSTLINE gives the text before the first carriage return, and RANGE gives a slice; other
    ''' words give "".
    ''' </summary>
    Private Sub pbCommGetNotes(ByVal sInfo As String)

        On Error Resume Next

        Dim sArgs As String
        Dim lPos As Integer
        Dim lStart As Integer
        Dim lEnd As Integer

        If String.IsNullOrWhiteSpace(ApiContact.Notes) Then
            '= no notes
            msCommandResult = ""
        Else
            sArgs = ""
            sArgs = sInfo.ToUpper

            Select Case sArgs

                Case "ALL"
                    msCommandResult = ApiContact.Notes

                Case "FIRSTLINE"
                    ' FIRSTLINE is capped at 500 characters both when the carriage return comes
                    ' late and when there is none. Example: a first carriage return at position
                    ' 620 returns the first 500 characters.
                    lPos = ApiContact.Notes.IndexOf(vbCr)
                    If lPos >= 0 Then
                        'First line ending with a carriage return
                        If lPos > 500 Then
                            lPos = 500
                        End If
                        msCommandResult = ApiContact.Notes.Substring(0, lPos)
                    Else
                        'No carriage return, so return up to 500 characters
                        If ApiContact.Notes.Length > 500 Then
                            msCommandResult = ApiContact.Notes.Substring(0, 500)
                        Else
                            msCommandResult = ApiContact.Notes
                        End If
                    End If

                Case String.Empty
                    msCommandResult = ApiContact.Notes.Length.ToString

                Case Else
                    ' "RANGE s e" uses one-based, inclusive positions, so "RANGE 3 7" calls
                    ' Substring(2, 5) and returns characters 3 to 7. A start of 0 or less, or a
                    ' start after the end, leaves "". If e passes the end of the notes, Substring
                    ' throws and the result stays "" under On Error Resume Next.
                    If sArgs.StartsWith("RANGE") Then
                        '= RANGE nnn nnn
                        msCommandResult = ""
                        lPos = sArgs.IndexOf(" "c)
                        If lPos >= 0 Then
                            sArgs = sArgs.Substring(lPos + 1).Trim
                            lPos = sArgs.IndexOf(" "c)
                            If lPos >= 0 Then
                                lStart = Val(sArgs.Substring(0, lPos).Trim)
                                lEnd = Val(sArgs.Substring(lPos + 1).Trim)
                                If lStart <= lEnd Then
                                    If lStart > 0 Then
                                        msCommandResult = ApiContact.Notes.Substring(lStart - 1, lEnd - lStart + 1)
                                    End If
                                End If
                            End If
                        End If

                    Else
                        '= unknown parameter, return no notes
                        msCommandResult = ""
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Answers GETPHONE. The field lookup works as in GETADDRESS. FULL and FULLNOTYPE differ only
    ''' in the second FormatPhone argument, -1 versus 0, and DIAL and FAXDIAL both return
    ''' ApiContactPhoneItem.DialerDigits. A single word selects FIRSTFAX or FIRSTNOFAX, and empty
    ''' text returns the phone count.
    ''' </summary>
    Private Function pbCommGetPhone(ByVal sInfo As String) As String

        On Error Resume Next

        Dim sVal As String
        Dim lPos As Integer
        Dim lItem As Integer
        Dim sCommand As String
        Dim uPhoneItem As DorvaZa.Contact.PhoneItem

        sVal = ""

        lPos = sInfo.IndexOf(" "c)
        If lPos >= 0 Then
            lItem = Val(sInfo.Substring(lPos + 1).Trim) - 1
            sCommand = sInfo.Substring(0, lPos).ToUpper

            If lItem >= 0 AndAlso lItem < ApiContact.Phones.Count Then
                uPhoneItem = ApiContact.Phones.Item(lItem)
                Select Case sCommand
                    Case "TYPE"
                        Return uPhoneItem.Type.Trim
                    Case "AREA"
                        Return uPhoneItem.AreaCode.Trim
                    Case "PHONE"
                        Return uPhoneItem.Number.Trim
                    Case "COUNTRY"
                        Return uPhoneItem.Country.Trim
                    Case "EXT"
                        Return uPhoneItem.Extension.Trim
                    Case "FULL"
                        Return ApiContactPhoneItem.FormatPhone(uPhoneItem, -1, False)
                    Case "FULLNOTYPE"
                        Return ApiContactPhoneItem.FormatPhone(uPhoneItem, 0, False)
                    Case "DIAL"
                        Return ApiContactPhoneItem.DialerDigits(uPhoneItem)
                    Case "FAXDIAL"
                        '      result:  digits to dial
                        Return ApiContactPhoneItem.DialerDigits(uPhoneItem)
                End Select
            End If
        ElseIf sInfo.Length > 0 Then
            'first fax or nofax number
            Dim lphsSeq As Integer = -1
            ' The plain and the INDEX forms both return the formatted number of the phone that
            ' IndexOfFax or IndexOfNonFax finds for FAX, starting at position 0. No match, or an
            ' unknown word, gives "".
            Select Case sInfo.ToUpper
                Case "FIRSTFAX", "FIRSTFAXINDEX"
                    lphsSeq = ApiContactPhoneItem.IndexOfFax(ApiContact.Phones, "FAX", 0)
                Case "FIRSTNOFAX", "FIRSTNOFAXINDEX"
                    lphsSeq = ApiContactPhoneItem.IndexOfNonFax(ApiContact.Phones, "FAX", 0)
            End Select
            If lphsSeq >= 0 AndAlso lphsSeq < ApiContact.Phones.Count Then
                Return ApiContactPhoneItem.FormatPhone(ApiContact.Phones(lphsSeq), -1, False)
            End If
        Else
            Return ApiContact.Phones.Count.ToString
        End If

        Return sVal

    End Function

    ''' <summary>
    ''' Answers GETCUSTOM. A valid, non-null braced GUID is looked up as a custom field id, and
    ''' anything else as a field name. A missing field, a missing list or an empty list gives "",
    ''' and so does a field whose TypedValue is Nothing.
    ''' </summary>
    Private Function pbCommGetCustom(ByVal sInfo As String) As String

        On Error Resume Next

        Dim sVal As String
        Dim uCustomItem As DorvaZa.Contact.CustomItem
        sVal = ""

        ' Customs?.Count gives Nothing when the list is Nothing; the comparison then also yields
        ' Nothing, which If treats as False.
        If ApiContact.Customs?.Count > 0 Then
            'find the custom field by id or name
            uCustomItem = Nothing

            If AccGuidHelper.IsValidGuidAndNotNullGuid(sInfo, "B") Then
                uCustomItem = ApiContactCustomItem.ItemByFieldID(ApiContact.Customs, sInfo)
            Else
                uCustomItem = ApiContactCustomItem.ItemByFieldName(ApiContact.Customs, sInfo)
            End If

            If uCustomItem IsNot Nothing Then
                sVal = uCustomItem.TypedValue
                If sVal Is Nothing Then
                    sVal = String.Empty
                End If
            End If
        End If

        pbCommGetCustom = sVal

    End Function

    ''' <summary>
    ''' Answers GETSR in the form "WHAT [r [c]]". r picks the search result (1 current, 2 previous,
    ''' 3 third) and c is a one-based contact in it; without c the active contact is used. Example:
    ''' "LAST 2 5" reads the last name of contact index 4 in the previous result. NUM returns the
    ''' contact count and ENTRY the one-based active position, or "0". An r above 3 gives "".
    ''' </summary>
    Private Function pbCommGetSR(ByVal sCommand As String) As String

        On Error Resume Next

        Dim sRetVal As String
        Dim lSearchResultIndex As Integer
        Dim sCommand1 As String
        Dim sArgs As String
        Dim lPos As Integer
        Dim lContact As Integer
        Dim sName As String
        Dim sFirst As String
        Dim sLast As String
        Dim sCompany As String

        sRetVal = ""
        sCommand1 = ""
        sArgs = ""
        sName = ""
        sFirst = ""
        sLast = ""
        sCompany = ""

        lPos = sCommand.IndexOf(" "c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(0, lPos).ToUpper.Trim
            sArgs = sCommand.Substring(lPos + 1).Trim
            lPos = sArgs.IndexOf(" "c)
            If lPos >= 0 Then
                lSearchResultIndex = Val(sArgs.Substring(0, lPos).ToUpper.Trim) - 1
                lContact = Val(sArgs.Substring(lPos + 1).Trim) - 1
            Else
                lSearchResultIndex = Val(sArgs) - 1
                lContact = -1
            End If
            ' A zero, negative or missing r selects the current result.
            If lSearchResultIndex < 0 Then
                lSearchResultIndex = 0
            End If
        Else
            sCommand1 = sCommand.ToUpper
            lSearchResultIndex = 0
            lContact = -1
        End If

        If lSearchResultIndex >= 0 AndAlso lSearchResultIndex <= 2 Then
            '= One of the valid results
            Dim rIndex As AccPBSRDisplay.SearchResultIndex_Enum
            Select Case lSearchResultIndex
                Case 0
                    rIndex = AccPBSRDisplay.SearchResultIndex_Enum.Current
                Case 1
                    rIndex = AccPBSRDisplay.SearchResultIndex_Enum.Previous
                Case 2
                    rIndex = AccPBSRDisplay.SearchResultIndex_Enum.Third
            End Select
            Select Case sCommand1
                Case "EID", "FIRST", "LAST", "COMPANY"
                    ' The check that any contact exists always looks at the current result,
                    ' whichever result rIndex names.
                    If MyParentForm.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then
                        'a contact is selected
                        If lContact < 0 Then
                            MyParentForm.SRDisplay.ActiveName(sName, sFirst, sLast, sCompany, rIndex)
                        Else
                            MyParentForm.SRDisplay.GetName(lContact, sName, sFirst, sLast, sCompany, rIndex)
                        End If
                        Select Case sCommand1
                            Case "EID"
                                ' EID returns the first value filled in by ActiveName or GetName.
                                Return sName
                            Case "FIRST"
                                Return sFirst
                            Case "LAST"
                                Return sLast
                            Case "COMPANY"
                                Return sCompany
                        End Select
                    End If
                Case "NUM"
                    Return MyParentForm.SRDisplay.ContactCount(rIndex).ToString
                Case "ENTRY"
                    If MyParentForm.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then
                        sRetVal = (MyParentForm.SRDisplay.ActiveEntryIndex(rIndex) + 1).ToString
                    Else
                        sRetVal = "0"
                    End If
            End Select
        End If

        pbCommGetSR = sRetVal

    End Function

    ''' <summary>
    ''' Answers GETSELECT. Space-separated words are handled left to right. ADDRESS, PHONE, FAX,
    ''' EMAIL and WEB each ask for one item and add its one-based number to the answer, while
    ''' WARN/NOWARN and AUTO/NOAUTO change the behaviour for the words after them. Example: "NOAUTO
    ''' PHONE EMAIL" may give "2 1". The first cancellation returns "-1" and drops earlier results,
    ''' and unknown words are skipped.
    ''' </summary>
    Private Function pbCommGetSelect(ByVal sCommand As String) As String

        On Error Resume Next

        Dim sRetVal As String
        Dim lPos As Integer
        Dim sCommand1 As String
        Dim lFoundSelect As Integer
        Dim bInvalidSelect As Boolean
        Dim bWarn As Boolean
        Dim bAuto As Boolean

        sRetVal = ""
        sCommand1 = ""

        sCommand = sCommand.Trim.ToUpper
        lPos = -1

        If sCommand.Length > 0 Then
            ' The added space lets the last word be found by the same IndexOf as the others.
            sCommand &= " "
            lPos = sCommand.IndexOf(" "c)
        End If

        bWarn = True
        bAuto = True
        Do Until lPos < 0
            sCommand1 = sCommand.Substring(0, lPos)
            sCommand = sCommand.Substring(lPos).TrimStart()
            lFoundSelect = -1

            Select Case sCommand1
                Case "ADDRESS"
                    lFoundSelect = ddeSelectAddress(ApiContact, bWarn, bAuto)
                    If lFoundSelect < 0 Then
                        bInvalidSelect = True
                    End If
                Case "PHONE"
                    lFoundSelect = ddeSelectPhone(ApiContact, bWarn, bAuto)
                    If lFoundSelect < 0 Then bInvalidSelect = True
                Case "FAX"
                    lFoundSelect = ddeSelectFax(ApiContact, bWarn, bAuto)
                    If lFoundSelect < 0 Then bInvalidSelect = True
                Case "EMAIL"
                    lFoundSelect = ddeSelectEmail(ApiContact, bWarn, bAuto)
                    If lFoundSelect < 0 Then bInvalidSelect = True
                Case "WEB"
                    lFoundSelect = ddeSelectWeb(ApiContact, bWarn, bAuto)
                    If lFoundSelect < 0 Then bInvalidSelect = True
                Case "AUTO"
                    bAuto = True
                Case "NOAUTO"
                    bAuto = False
                Case "WARN"
                    bWarn = True
                Case "NOWARN"
                    bWarn = False
            End Select

            If bInvalidSelect Then
                Return "-1"
            ElseIf lFoundSelect >= 0 Then
                ' A section with no items gives 0 from the select functions, and that 0 is still
                ' added, e.g. "0 2".
                sRetVal &= lFoundSelect.ToString() & " "
            End If

            lPos = sCommand.IndexOf(" "c)
        Loop

        Return sRetVal.Trim

    End Function

    ''' <summary>
    ''' Picks one address of the contact. No addresses gives 0, with a message when bWarn is set,
    ''' and exactly one address with bAuto gives 1 without a dialog. Otherwise the recipient dialog
    ''' is shown and its selection is returned one-based; a canceled dialog or any failure gives -1.
    ''' </summary>
    Private Function ddeSelectAddress(ByVal uContact As DorvaZa.Contact.EditGetResult,
                    ByVal bWarn As Boolean,
                    ByVal bAuto As Boolean) As Integer

        'sCommand:             warn/nowarn (default to warn)
        '                      auto/noauto (default to auto)

        'used by macro command oa_SelectAddress
        'needed for macro oa_AddSend

        Dim lFoundSelect As Integer

        On Error GoTo errhandler
        If uContact.Addresses.Count = 0 Then
            If bWarn Then
                oaMsgBox(MyParentForm, "The selected contact has no addresses.", "")
            End If
        ElseIf uContact.Addresses.Count = 1 AndAlso bAuto Then
            lFoundSelect = 1
        Else
            Using form As frmRecipientApi = New frmRecipientApi

                With form
                    Call .SetupForm(uContact, True)

                    Cursor.Current = Cursors.Default
                    Call .ShowDialog(MyParentForm)

                    If .bOK Then
                        lFoundSelect = .SelectedAddress + 1
                    Else
                        lFoundSelect = -1
                    End If

                End With

                form.Close()

            End Using

        End If
skiperror:
        On Error Resume Next
        ddeSelectAddress = lFoundSelect
        Exit Function
errhandler:
        lFoundSelect = -1
        Resume skiperror

    End Function

    ''' <summary>
    ''' Phone selection through ddeSelect with the phone count and type PHONE; any error in the call
    ''' gives -1.
    ''' </summary>
    Private Function ddeSelectPhone(ByVal uContact As DorvaZa.Contact.EditGetResult,
                                    ByVal bWarn As Boolean,
                                    ByVal bAuto As Boolean) As Integer

        '      sCommand:             warn/nowarn (default to warn)
        '                            auto/noauto (default to auto)

        'used by macro command oa_SelectPhone
        'needed for macro oa_AddSend

        Dim lFoundSelect As Integer

        On Error GoTo errhandler
        lFoundSelect = ddeSelect(uContact, bWarn, bAuto, uContact.Phones.Count, "PHONE", "phone number")
SkipError:
        On Error Resume Next
        ddeSelectPhone = lFoundSelect
        Exit Function
errhandler:
        lFoundSelect = -1
        Resume SkipError

    End Function

    ''' <summary>
    ''' Passes the count of all phones, not only faxes, and gives FAX as the select type for the
    ''' dialog.
    ''' </summary>
    Private Function ddeSelectFax(ByVal uContact As DorvaZa.Contact.EditGetResult,
                                  ByVal bWarn As Boolean,
                                  ByVal bAuto As Boolean) As Integer

        'sCommand:             warn/nowarn (default to warn)
        '                      auto/noauto (default to auto)

        'used by macro command oa_SelectFax
        'needed for macro oa_AddSend

        Dim lFoundSelect As Integer

        On Error GoTo errhandler
        lFoundSelect = ddeSelect(uContact, bWarn, bAuto, uContact.Phones.Count, "FAX", "phone number")
SkipError:
        On Error Resume Next
        ddeSelectFax = lFoundSelect
        Exit Function
errhandler:
        lFoundSelect = -1
        Resume SkipError

    End Function

    ''' <summary>
    ''' Email selection through ddeSelect with the email count and type EMAIL; any error gives -1.
    ''' </summary>
    Private Function ddeSelectEmail(ByVal uContact As DorvaZa.Contact.EditGetResult,
                                    ByVal bWarn As Boolean,
                                    ByVal bAuto As Boolean) As Integer

        'sCommand:             warn/nowarn (default to warn)
        '                      auto/noauto (default to auto)

        'used by macro command oa_SelectEmail

        Dim lFoundSelect As Integer

        On Error GoTo errhandler
        lFoundSelect = ddeSelect(uContact, bWarn, bAuto, uContact.Emails.Count, "EMAIL", "email address")
SkipError:
        On Error Resume Next
        ddeSelectEmail = lFoundSelect
        Exit Function
errhandler:
        lFoundSelect = -1
        Resume SkipError

    End Function

    ''' <summary>
    ''' Web selection through ddeSelect with the web count and type WEB. The contact is passed ByRef
    ''' but is not reassigned here.
    ''' </summary>
    Private Function ddeSelectWeb(ByRef uContact As DorvaZa.Contact.EditGetResult,
                                  ByVal bWarn As Boolean,
                                  ByVal bAuto As Boolean) As Integer

        '      sCommand:             warn/nowarn (default to warn)
        '                            auto/noauto (default to auto)

        'used by macro command oa_SelectWeb

        Dim lFoundSelect As Integer

        On Error GoTo errhandler
        lFoundSelect = ddeSelect(uContact, bWarn, bAuto, uContact.Webs.Count, "WEB", "web address")
SkipError:
        On Error Resume Next
        ddeSelectWeb = lFoundSelect
        Exit Function
errhandler:
        lFoundSelect = -1
        Resume SkipError

    End Function

    ''' <summary>
    ''' Common selection logic. lCount 0 gives 0, with a "has no" message naming sMsg when bWarn is
    ''' set, and lCount 1 with bAuto gives 1. Otherwise frmSelectApi is shown for sSelectType and
    ''' its zero-based SelectedIndex plus one is returned; cancel or any error gives -1.
    ''' </summary>
    Private Function ddeSelect(ByVal uContact As DorvaZa.Contact.EditGetResult,
                ByVal bWarn As Boolean,
                ByVal bAuto As Boolean,
                ByVal lCount As Integer,
                ByVal sSelectType As String,
                ByVal sMsg As String) As Integer

        'used by macro command oa_Select<type>
        'needed for macro oa_AddSend

        Dim lFoundSelect As Integer

        On Error GoTo errhandler
        If lCount = 0 Then
            If bWarn Then
                oaMsgBox(MyParentForm, "The selected contact has no " & sMsg & ".", "")
            End If
        ElseIf lCount = 1 AndAlso bAuto Then
            lFoundSelect = 1
        Else
            Using form As frmSelectApi = New frmSelectApi
                With form
                    Call .SetupFormWithContact(uContact, sSelectType, Nothing)

                    Cursor.Current = Cursors.Default
                    Call .ShowDialog(MyParentForm)

                    If .IsOK Then
                        lFoundSelect = .SelectedIndex + 1
                    Else
                        lFoundSelect = -1
                    End If

                End With
                form.Close()
            End Using
        End If
skiperror:
        On Error Resume Next
        ddeSelect = lFoundSelect
        Exit Function
errhandler:
        lFoundSelect = -1
        Resume skiperror

    End Function

    ''' <summary>
    ''' Handles LOADENTRY. The first word of the argument is taken as the entry id and the rest is
    ''' ignored. If that word is not a valid braced GUID, the active entry of the current search
    ''' result is used instead, and without one the result is "-1". All sections are requested.
    ''' Codes: 0 loaded, -101 nothing came back, -102 permission denied, in which case the contact
    ''' is still kept as the working contact.
    ''' </summary>
    Private Function pbCommLoadEntry(ByVal sCommand As String) As String
        '      sCommand: fields to show
        '                exclusive
        '      result:   return code

        'used by macro command oa_LoadEntry

        On Error Resume Next

        Dim lRetVal As Integer
        Dim lPos As Integer
        Dim sEntryID As String
        Dim sParams As String
        Dim bShowError As Boolean

        sParams = ""
        sEntryID = ""

        If sCommand.Length > 0 Then
            lPos = sCommand.IndexOf(" "c)
            If lPos >= 0 Then
                sParams = sCommand.Substring(lPos + 1).Trim
                sCommand = sCommand.Substring(0, lPos)
            End If
            sEntryID = sCommand
        End If

        If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
            'if not valid EntryID Get active selected entry in Current SR
            sEntryID = MyParentForm.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
                If bShowError Then
                    oaMsgBox(MyParentForm, "You must select a contact.", "")
                End If
                lRetVal = -1
            End If
        End If

        If lRetVal = 0 Then
            'get arguments
            mApiSelect = New ApiContactItemSelect
            mApiSelect.SelectAll()
            mApiContact = ApiContactItem.GetSelect(sEntryID, mApiSelect, Nothing)

            If mApiContact Is Nothing Then
                lRetVal = -101
            Else
                mApiContactOld = ContactEditGetCloneEx.CopyContact(mApiContact)
                If mApiContact.PermissionDenied Then
                    lRetVal = -102
                End If
            End If
        End If

        Return lRetVal.ToString

    End Function

    ''' <summary>
    ''' Handles LOADENTRYSELECT. Words starting with "{" are checked, and the first valid braced
    ''' GUID becomes the entry id. The whole argument string also goes to SetSelectValuesApi, so
    ''' words like PHONE or EMAIL choose the sections, and LOCK is accepted and ignored. Without a
    ''' usable id the active entry of the current result is used, else "-1"; the other codes match
    ''' pbCommLoadEntry.
    ''' </summary>
    Private Function pbCommLoadEntrySelect(ByVal sCommand As String) As String

        '      sCommand: fields to show
        '                exclusive
        '      result:   return code

        'used by macro command oa_LoadEntrySelect

        On Error Resume Next

        Dim lRetVal As Integer
        Dim i As Integer
        Dim sEntryID As String
        Dim bWarn As Boolean
        Dim saParam() As String
        Dim bGotSelect As Boolean

        sEntryID = ""

        If sCommand.Length > 0 Then
            saParam = sCommand.Split(" "c)
            bGotSelect = True
            For i = saParam.GetLowerBound(0) To saParam.GetUpperBound(0)
                If saParam(i).StartsWith("{") Then
                    If sEntryID.Length = 0 Then
                        If AccGuidHelper.IsValidGuid(saParam(i), "B") Then
                            sEntryID = saParam(i)
                        End If
                    End If
                ElseIf String.Compare(saParam(i), "LOCK", True) = 0 Then
                    'always noop since always locked
                End If
            Next
        End If

        If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
            'if not valid EntryID Get active selected entry in Current SR
            sEntryID = MyParentForm.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
                If bWarn Then
                    oaMsgBox(MyParentForm, "You must select a contact.", "")
                End If
                lRetVal = -1
            End If
        End If

        If lRetVal = 0 Then
            ' Any argument text, even just a GUID, takes the SetSelectValuesApi branch. The
            ' details-only selection is used only when no argument was given.
            If bGotSelect Then
                mApiSelect = SetSelectValuesApi(sCommand)
            Else
                mApiSelect = New ApiContactItemSelect
                mApiSelect.GetDetails = True
            End If

            mApiContact = ApiContactItem.GetSelect(sEntryID, mApiSelect, Nothing)
            If mApiContact Is Nothing Then
                lRetVal = -101
            Else
                mApiContactOld = ContactEditGetCloneEx.CopyContact(mApiContact)
                If mApiContact.PermissionDenied Then
                    lRetVal = -102
                End If
            End If
        End If

        Return lRetVal.ToString

    End Function

    ''' <summary>
    ''' Handles EXPORTENTRYSELECT. It loads one contact with the sections named in the argument plus
    ''' details and renders it with ExportSelectValues. With an export file name set, the text is
    ''' written to the file and "0" is returned; without one the text itself is returned. Errors: -8
    ''' file cannot be opened, -1 no contact, -101 and -102 from the load, -2 any other failure.
    ''' </summary>
    Private Function pbCommExportEntrySelect(ByVal sCommand As String) As String

        '      sCommand: fields to show
        '                exclusive
        '      result:   return code

        'used by macro command oa_ExportEntrySelect

        On Error GoTo errhandler
        Dim lRetVal As Integer
        Dim i As Integer
        Dim sEntryID As String
        Dim saParam() As String
        Dim bFileOpened As Boolean
        Dim hFile As Integer
        Dim sRetVal As String

        sEntryID = ""
        sRetVal = ""

        If Not String.IsNullOrEmpty(msExportFileName) Then
            ' An existing file is deleted first, so each export starts with an empty file.
            myKillFile(msExportFileName)
            If myFileOpenForOutput(msExportFileName, hFile) Then
                bFileOpened = True
            Else
                lRetVal = -8
            End If
        End If

        If lRetVal = 0 Then
            If sCommand.Length > 0 Then
                saParam = sCommand.Split(" "c)
                For i = saParam.GetLowerBound(0) To saParam.GetUpperBound(0)
                    If saParam(i).StartsWith("{") Then
                        ' The first word starting with "{" is taken even if it is not a valid
                        ' GUID; the check below then falls back to the active entry.
                        sEntryID = saParam(i)
                        Exit For
                    End If
                Next
            End If
        End If

        If lRetVal = 0 Then
            If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
                'if not valid EntryID Get active selected entry in Current SR
                sEntryID = MyParentForm.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                If AccGuidHelper.IsValidGuid(sEntryID, "B") = False Then
                    lRetVal = -1
                End If
            End If
        End If

        If lRetVal = 0 Then
            mApiSelect = SetSelectValuesApi(sCommand)
            mApiSelect.GetDetails = True

            mApiContact = ApiContactItem.GetSelect(sEntryID, mApiSelect, Nothing)
            If mApiContact Is Nothing Then
                lRetVal = -101
            Else
                mApiContactOld = ContactEditGetCloneEx.CopyContact(mApiContact)
                If mApiContact.PermissionDenied Then
                    lRetVal = -102
                End If
            End If

            If lRetVal = 0 Then
                ExportSelectValues(sRetVal)
            End If

        End If

        If lRetVal = 0 Then
            If bFileOpened Then
                PrintLine(hFile, sRetVal)
            End If
        End If

        If lRetVal = 0 Then
            If bFileOpened Then
                FileClose(hFile)
                bFileOpened = False
                sRetVal = "0"
            End If
        End If
' Reached both on the normal path and from errhandler. It closes the file if it is still open, so
' the handle is released on every path.
skiperror:
        On Error Resume Next
        If bFileOpened Then
            FileClose(hFile)
            bFileOpened = False
        End If

        ' On success the export text, or "0" after writing to the file, is returned; otherwise the
        ' error code is returned.
        If lRetVal = 0 Then
            pbCommExportEntrySelect = sRetVal
        Else
            pbCommExportEntrySelect = lRetVal.ToString
        End If
        Exit Function
errhandler:
        lRetVal = -2
        Resume skiperror

    End Function

    ''' <summary>
    ''' Exports a range of the current search result to the export file, one record per contact,
    ''' each loaded with the sections named in the argument plus details. Example: start 5, limit 10
    ''' and 12 contacts export entries 5 to 12, which are zero-based indices 4 to 11. The export
    ''' stops at the first load that fails and returns its code, and records already written stay in
    ''' the file. A start past the end writes nothing and returns "0".
    ''' </summary>
    Private Function pbCommExportAllSelect(ByVal sCommand As String) As String

        '      sCommand: fields to show
        '                exclusive
        '      result:   return code

        'used by macro command oa_ExportAllSelect

        On Error GoTo errhandler

        Dim lRetVal As Integer
        Dim i As Integer
        Dim sEntryID As String
        Dim sExport As String
        Dim bFileOpened As Boolean
        Dim hFile As Integer
        Dim lCount As Integer

        sEntryID = ""
        sExport = ""

        ' A file name is required here: none gives -9, and failure to open gives -8.
        If Not String.IsNullOrEmpty(msExportFileName) Then
            myKillFile(msExportFileName)
            If myFileOpenForOutput(msExportFileName, hFile) Then
                bFileOpened = True
            Else
                lRetVal = -8
            End If
        Else
            lRetVal = -9
        End If

        If lRetVal = 0 Then
            lCount = MyParentForm.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            ' Defaults applied here are written back into the fields, so they persist for later
            ' exports.
            If mlExportStart <= 0 Then
                mlExportStart = 1
            End If
            If mlExportLimit <= 0 Then
                mlExportLimit = 100
            End If
            Dim lStart As Integer = mlExportStart
            Dim lLast As Integer = mlExportStart + mlExportLimit - 1
            If lLast > lCount Then
                lLast = lCount
            End If
            lStart -= 1
            lLast -= 1
            For i = lStart To lLast
                sEntryID = MyParentForm.SRDisplay.EntryID(i, AccPBSRDisplay.SearchResultIndex_Enum.Current)
                ' Each pass sets mApiSelect, mApiContact and mApiContactOld again, so after the
                ' loop the last exported contact is the working contact.
                mApiSelect = SetSelectValuesApi(sCommand)
                mApiSelect.GetDetails = True

                mApiContact = ApiContactItem.GetSelect(sEntryID, mApiSelect, Nothing)
                If mApiContact Is Nothing Then
                    lRetVal = -101
                Else
                    mApiContactOld = ContactEditGetCloneEx.CopyContact(mApiContact)
                    If mApiContact.PermissionDenied Then
                        lRetVal = -102
                    End If
                End If

                If lRetVal = 0 Then
                    ExportSelectValues(sExport)
                    ' PrintLine adds its own line end after text that already ends with
                    ' Environment.NewLine, so in the file each record is followed by an empty
                    ' line.
                    PrintLine(hFile, sExport)
                Else
                    Exit For
                End If
            Next

        End If

        If lRetVal = 0 Then
            If bFileOpened Then
                FileClose(hFile)
                bFileOpened = False
            End If
        End If
skiperror:
        On Error Resume Next

        If bFileOpened Then
            FileClose(hFile)
            bFileOpened = False
        End If

        pbCommExportAllSelect = lRetVal.ToString
        Exit Function
errhandler:
        lRetVal = -2
        Resume skiperror

    End Function

    ''' <summary>
    ''' Stores the argument as given and returns "0" unless the assignment fails. An empty argument
    ''' clears the name.
    ''' </summary>
    Private Function pbCommExportFileName(ByVal sCommand As String) As String

        On Error GoTo errhandler

        Dim lRetVal As Integer
        lRetVal = 0

        msExportFileName = sCommand

skiperror:
        On Error Resume Next
        pbCommExportFileName = lRetVal.ToString
        Exit Function
errhandler:
        lRetVal = -2
        Resume skiperror

    End Function

    ''' <summary>
    ''' Val reads the leading number, so "abc" or "0" both become 1.
    ''' </summary>
    Private Function pbCommExportStart(ByVal sCommand As String) As String

        On Error GoTo errhandler

        Dim lRetVal As Integer
        lRetVal = 0

        mlExportStart = Val(sCommand)
        If mlExportStart <= 0 Then
            mlExportStart = 1
        End If

skiperror:
        On Error Resume Next
        pbCommExportStart = lRetVal.ToString
        Exit Function
errhandler:
        lRetVal = -2
        Resume skiperror

    End Function

    ''' <summary>
    ''' Val reads the leading number, so "abc" or "0" both become the default of 100.
    ''' </summary>
    Private Function pbCommExportLimit(ByVal sCommand As String) As String

        On Error GoTo errhandler

        Dim lRetVal As Integer
        lRetVal = 0

        mlExportLimit = Val(sCommand)
        If mlExportLimit <= 0 Then
            mlExportLimit = 100
        End If

skiperror:
        On Error Resume Next
        pbCommExportLimit = lRetVal.ToString
        Exit Function
errhandler:
        lRetVal = -2
        Resume skiperror

    End Function


    'Select value types:

    '  ADDRESS
    '  PHONE
    '  EMAIL
    '  WEB
    '  PUBLICNOTES
    '  PRIVATENOTES
    '  CATS
    '  CUSTOM
    '  foldernames

    Private Function SetSelectValuesApi(ByVal sCommand As String) As ApiContactItemSelect

        Dim saParams() As String
        Dim uApiSelect As ApiContactItemSelect
        Dim i As Integer

        '= Determine what to load

        On Error Resume Next

        uApiSelect = New ApiContactItemSelect

        saParams = sCommand.Split(" "c)
        For i = saParams.GetLowerBound(0) To saParams.GetUpperBound(0)
            Select Case saParams(i).ToUpper
                Case "ADDRESS"
                    uApiSelect.GetAddress = True
                Case "PHONE"
                    uApiSelect.GetPhone = True
                Case "EMAIL"
                    uApiSelect.GetEmail = True
                Case "WEB"
                    uApiSelect.GetWeb = True
                Case "PUBLICNOTES"
                    uApiSelect.GetNotes = True
                Case "PRIVATENOTES"
                    uApiSelect.GetMyNotes = True
                Case "CUSTOM"
                    uApiSelect.GetCustom = True
                Case "CATS"
                Case pbComm_MOVEFOCUSFOLDERS
                    'oa folder
            End Select
        Next

        SetSelectValuesApi = uApiSelect

    End Function

    ''' <summary>
    ''' Builds the tab-separated export text for the working contact. The first line is "Name"
    ''' followed by title, first, middle, last, post, company and the entry id. Each loaded section
    ''' adds one line per item, starting with its label and its one-based number. Address lines hold
    ''' type, position, company, dept, both streets, city, state, zip and country, but not county.
    ''' On an error the text built so far is kept.
    ''' </summary>
    Private Sub ExportSelectValues(ByRef sExport As String)

        'used for exporting contact information to a file

        On Error GoTo errhandler

        Dim uContact As DorvaZa.Contact.EditGetResult
        Dim i As Integer

        sExport = ""

        uContact = ApiContact
        With uContact.Name
            sExport = "Name" & vbTab
            sExport = sExport & .Title & vbTab
            sExport = sExport & .First & vbTab
            sExport = sExport & .Middle & vbTab
            sExport = sExport & .Last & vbTab
            sExport = sExport & .Post & vbTab
            sExport = sExport & .Company & vbTab
            sExport = sExport & ApiContact.EntryID & Environment.NewLine
        End With

        ' Sections are chosen from mApiSelect, so only sections requested at load time are
        ' written.
        If mApiSelect.GetAddress Then
            For i = 1 To uContact.Addresses.Count Step 1
                With uContact.Addresses(i - 1)
                    sExport = sExport & "Address" & vbTab
                    sExport = sExport & i.ToString & vbTab
                    sExport = sExport & .Type & vbTab
                    sExport = sExport & .Position & vbTab
                    sExport = sExport & .Company & vbTab
                    sExport = sExport & .Dept & vbTab
                    sExport = sExport & .StreetA & vbTab
                    sExport = sExport & .StreetB & vbTab
                    sExport = sExport & .City & vbTab
                    sExport = sExport & .State & vbTab
                    sExport = sExport & .Zip & vbTab
                    sExport = sExport & .Country & Environment.NewLine
                End With
            Next
        End If

        If mApiSelect.GetPhone Then
            For i = 1 To uContact.Phones.Count Step 1
                With uContact.Phones(i - 1)
                    sExport = sExport & "Phone" & vbTab
                    sExport = sExport & i.ToString & vbTab
                    sExport = sExport & .Type & vbTab
                    sExport = sExport & .Country & vbTab
                    sExport = sExport & .AreaCode & vbTab
                    sExport = sExport & .Number & vbTab
                    sExport = sExport & .Extension & Environment.NewLine
                End With
            Next
        End If

        If mApiSelect.GetEmail Then
            For i = 1 To uContact.Emails.Count Step 1
                With uContact.Emails(i - 1)
                    sExport = sExport & "Email" & vbTab
                    sExport = sExport & i.ToString & vbTab
                    sExport = sExport & .Type & vbTab
                    sExport = sExport & .Address & Environment.NewLine
                End With
            Next
        End If

        If mApiSelect.GetWeb Then
            For i = 1 To uContact.Webs.Count Step 1
                With uContact.Webs(i - 1)
                    sExport = sExport & "Web" & vbTab
                    sExport = sExport & i.ToString & vbTab
                    sExport = sExport & .Type & vbTab
                    sExport = sExport & .Address & Environment.NewLine
                End With
            Next
        End If

        uContact = Nothing

exit_proc:
        Exit Sub
errhandler:
        Resume exit_proc

    End Sub

    ''' <summary>
    ''' Handles MISC. Information words return fixed or form values: PUBLISHER gives a fixed name,
    ''' ACCOUNT, USERNAME and PBNAME/TITLE come from the current user, VERSION and REVISION come
    ''' from the application's version, and COMMVERSION gives "2". The other words act on the window
    ''' or the display, and MINIMIZE, MAXIMIZE, NORMAL, HIDE and REFRESH act only in NORMAL status.
    ''' Unknown words give "".
    ''' </summary>
    Private Function pbCommMisc(ByVal sCommand As String) As String

        On Error Resume Next

        Dim sVal As String
        sVal = ""

        Select Case sCommand.ToUpper

            Case "PUBLISHER"
                sVal = "Example Software Co."

            Case "ACCOUNT"
                sVal = MyParentForm.CurrentUser.AccountName

            Case "USERNAME"
                sVal = MyParentForm.CurrentUser.UserName.Trim

            Case "PBNAME", "TITLE"
                sVal = MyParentForm.CurrentUser.AppTitle.Trim

            Case "VERSION"
                sVal = My.Application.Info.Version.ToString

            Case "REVISION"
                sVal = CStr(My.Application.Info.Version.Revision)

            Case "COMMVERSION"
                sVal = "2"

            Case "SHUTDOWN"
                sVal = ""
                MyParentForm.ShutDown(5)

            Case "MINIMIZE"
                If MyParentForm.AppStatus = "NORMAL" Then
                    If MyParentForm.WindowState <> FormWindowState.Minimized Then
                        MyParentForm.WindowState = FormWindowState.Minimized
                    End If
                End If

            Case "MAXIMIZE"
                If MyParentForm.AppStatus = "NORMAL" Then
                    If MyParentForm.WindowState <> FormWindowState.Maximized Then
                        MyParentForm.WindowState = FormWindowState.Maximized
                    End If
                End If

            Case "NORMAL"
                If MyParentForm.AppStatus = "NORMAL" Then
                    If MyParentForm.WindowState <> FormWindowState.Normal Then
                        MyParentForm.WindowState = FormWindowState.Normal
                    End If
                End If

            Case "HIDE"
                ' HIDE remembers the maximized state and the position, returns the window to
                ' normal size, then moves it to the left edge so most of it sits below the screen.
                ' Top is the screen height minus the form height plus the client height minus 4,
                ' so the visible strip is the non-client height plus 4 pixels: a 600-pixel form
                ' with a 560-pixel client area leaves 44 pixels visible. "1" is returned even when
                ' the status blocks the move.
                If MyParentForm.AppStatus = "NORMAL" Then
                    mbFormHidden = True
                    If MyParentForm.WindowState = FormWindowState.Maximized Then
                        mbFormMax = True
                    Else
                        mbFormMax = False
                    End If
                    MyParentForm.WindowState = FormWindowState.Normal
                    mlFormLeft = MyParentForm.Left
                    mlFormTop = MyParentForm.Top
                    MyParentForm.SetBounds(0, Screen.PrimaryScreen.Bounds.Height - MyParentForm.Height + MyParentForm.ClientRectangle.Height - 4, 0, 0, BoundsSpecified.Location)
                End If
                sVal = "1"

            Case "RESTORE"
                ' RESTORE moves the form back to the remembered position only after a HIDE, and it
                ' clears the flag so a second RESTORE does nothing. It returns "1" either way.
                If mbFormHidden Then
                    mbFormHidden = False
                    MyParentForm.SetBounds(mlFormLeft, mlFormTop, 0, 0, BoundsSpecified.Location)
                End If
                sVal = "1"

            Case "CLEARDDETEXT"
                sVal = ""

            Case "CURRENTFOLDER"
                'returns the Contact Manager's current folder name to the calling macro
                sVal = MyParentForm.CurrentFolder()

            Case "REFRESH"
                If MyParentForm.AppStatus = "NORMAL" Then
                    ' REFRESH drops the cached column data of the current search result before
                    ' redrawing, so the list shows fresh values.
                    MyParentForm.SRDisplay.CurrentSearchResult.ClearColumnDataCache()
                    MyParentForm.SRDisplay.DrawDisplay(-1)
                End If

        End Select

        pbCommMisc = sVal

    End Function

    ''' <summary>
    ''' Handles MOVE. The argument is "ACTION" or "ACTION=value". The value is trimmed and
    ''' upper-cased but the action is not trimmed, so "ABSOLUTE =5" matches nothing. ABSOLUTE takes
    ''' a one-based position, so "ABSOLUTE=5" calls MoveTo(4). FOCUS moves the focus to the list,
    ''' the category box, the folder tree or a numbered combo.
    ''' </summary>
    Private Sub pbCommMove(ByVal sCommand As String)

        On Error Resume Next

        Dim sCommand1 As String
        Dim lPos As Integer

        sCommand1 = ""
        lPos = sCommand.IndexOf("="c)
        If lPos >= 0 Then
            sCommand1 = sCommand.Substring(lPos + 1).Trim.ToUpper
            sCommand = sCommand.Substring(0, lPos)
        End If

        'used by macro command oa_Move

        Select Case sCommand.ToUpper
            Case pbComm_MOVENEXT
                Call MyParentForm.SRDisplay.ScrollDown()
            Case pbComm_MOVEPREV
                Call MyParentForm.SRDisplay.ScrollUp()
            Case pbComm_MOVETOP
                Call MyParentForm.SRDisplay.MoveToTop()
            Case pbComm_MOVEABSOLUTE
                Call MyParentForm.SRDisplay.MoveTo(Val(sCommand1) - 1)
            Case pbComm_MOVEFOCUS
                Select Case sCommand1
                    Case pbComm_MOVEFOCUSSR
                        MyParentForm.ActiveControl = MyParentForm.panelSR
                    Case pbComm_MOVEFOCUSCAT
                        MyParentForm.dropCat.Focus()
                    Case pbComm_MOVEFOCUSFOLDERS
                        MyParentForm.tvFolders.Focus()
                    Case Else
                        ' "SCn" focuses combo n counted from 1, so "SC3" focuses rbComboSC2.
                        ' Numbers outside 1 to 7 do nothing.
                        If sCommand1.StartsWith(pbComm_MOVEFOCUSSC) Then
                            sCommand1 = sCommand1.Substring(pbComm_MOVEFOCUSSC.Length).Trim
                            lPos = Val(sCommand1)
                            If lPos > 0 Then
                                Select Case lPos - 1
                                    Case 0
                                        MyParentForm.rbComboSC0.Focus()
                                    Case 1
                                        MyParentForm.rbComboSC1.Focus()
                                    Case 2
                                        MyParentForm.rbComboSC2.Focus()
                                    Case 3
                                        MyParentForm.rbComboSC3.Focus()
                                    Case 4
                                        MyParentForm.rbComboSC4.Focus()
                                    Case 5
                                        MyParentForm.rbComboSC5.Focus()
                                    Case 6
                                        MyParentForm.rbComboSC6.Focus()
                                End Select

                            End If
                        End If
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Handles NEWENTRY. It replaces the working contact with a new empty one through the property,
    ''' which cleans it, takes a fresh snapshot and clears mApiSelect; the arguments are not used.
    ''' Later SET* commands fill the contact, and SAVEENTRY chooses the new or existing path from
    ''' its EntryID.
    ''' </summary>
    Private Sub pbCommNewEntry(ByVal sCommand As String)

        'used by macro command oa_NewEntry

        On Error Resume Next

        ApiContact = Nothing
        ApiContact = New DorvaZa.Contact.EditGetResult

    End Sub

    ''' <summary>
    ''' Handles LOOKUPCONTACT. The argument must be a valid, non-null braced GUID, otherwise the
    ''' answer is "-1". A valid id is passed to DbMainModSearch.LookupContact and its code is
    ''' returned as text.
    ''' </summary>
    Private Function pbCommLookupContact(ByVal sCommand As String) As String

        On Error Resume Next

        Dim sEntryID As String
        Dim lRetVal As Integer

        sEntryID = sCommand

        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            lRetVal = -1 'id not found message
        End If

        If lRetVal = 0 Then
            lRetVal = DbMainModSearch.LookupContact(MyParentForm, sEntryID, "Lookup Contact")
        End If

        pbCommLookupContact = lRetVal.ToString

    End Function

    ''' <summary>
    ''' Deletes the file when it exists. Empty names, missing files and any deletion failure are
    ''' ignored, so the open that follows decides whether the export can go on.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)
        Try
            If Not String.IsNullOrEmpty(sFile) Then
                If File.Exists(sFile) Then
                    File.Delete(sFile)
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the file for sequential output under the next free file number, creating or truncating
    ''' it, and returns that number through hFile. Any exception gives False; hFile may already hold
    ''' a number then, but no file is open under it.
    ''' </summary>
    Private Function myFileOpenForOutput(ByVal sFile As String,
                                            ByRef hFile As Integer) As Boolean

        Try
            hFile = FreeFile()
            FileOpen(hFile, sFile, OpenMode.Output)
            myFileOpenForOutput = True
        Catch ex As Exception
            myFileOpenForOutput = False
        End Try

    End Function

End Class
End Namespace
