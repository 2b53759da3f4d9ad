' Defines the upper-case keyword strings that mark the code section of an Ixreria script and name
' each instruction it can hold, from flow control, key sending and dialogs through string,
' clipboard, application, file, sound and setting operations to phone book queries, button pad,
' API results and arithmetic. All members are constants, so there is no state and no call order.
' Module members are reachable without the module name, and Start, Finish, Comment and many
' instruction names also exist in other modules of this namespace, so references need the
' qualified form, such as CodeSection.Start.
Option Strict On
Option Explicit On

Namespace Ixreria
    Module CodeSection
        ''' <summary>
        ''' These two markers bracket the code section; the header and variable sections have their
        ''' own HEADER_ and VARIABLE_ pairs, so no section boundary can be mistaken for another.
        ''' </summary>
        Public Const Start              As String = "CODE_START"
        Public Const Finish             As String = "CODE_FINISH"
        ''' <summary>
        ''' A single apostrophe, the same value as HeaderSection.Comment and
        ''' VariableSection.Comment, so the comment marker is identical in all three sections.
        ''' </summary>
        Public Const Comment            As String = "'"
        ''' <summary>
        ''' END is the last three letters of WEND, so an ends-with or contains test for END would
        ''' also match the keyword that closes a WHILE block.
        ''' </summary>
        Public Const EndScript          As String = "END"

        Public Const ErrGo              As String = "ERRGO"
        Public Const ErrStop            As String = "ERRSTOP"

        Public Const Label              As String = "LABEL"
        ''' <summary>
        ''' GOTO is the leading text of every GOTO_IF_ and GOTO_ON_ keyword below; a starts-with
        ''' test for GOTO would also accept GOTO_IF_EQUAL, so tokens must be compared as whole
        ''' words.
        ''' </summary>
        Public Const GoToLabel          As String = "GOTO"
        Public Const CallLabel          As String = "CALL"
        Public Const CallReturn         As String = "RETURN"

        ''' <summary>
        ''' SENDKEYS begins both SENDKEYS_LITERAL and SENDKEYS_REPEAT, so a starts-with comparison
        ''' would have to try the two longer keywords first.
        ''' </summary>
        Public Const SendKeys           As String = "SENDKEYS"
        Public Const SendKeysLiteral    As String = "SENDKEYS_LITERAL"
        Public Const SendKeysRepeat     As String = "SENDKEYS_REPEAT"

        Public Const GoToIfEqual        As String = "GOTO_IF_EQUAL"
        Public Const GoToIfNotEqual     As String = "GOTO_IF_NOT_EQUAL"
        ''' <summary>
        ''' GOTO_IF_GT is a prefix of GOTO_IF_GTE, and GOTO_IF_LT of GOTO_IF_LTE; the token
        ''' GOTO_IF_GTE would therefore also pass a starts-with test for GOTO_IF_GT.
        ''' </summary>
        Public Const GoToIfGT           As String = "GOTO_IF_GT"
        Public Const GoToIfGTE          As String = "GOTO_IF_GTE"
        Public Const GoToIfLT           As String = "GOTO_IF_LT"
        Public Const GoToIfLTE          As String = "GOTO_IF_LTE"

        Public Const WhileStart         As String = "WHILE"
        Public Const WhileEnd           As String = "WEND"

        Public Const MessageTitle           As String = "MESSAGE_TITLE"
        Public Const MessageActivateLastApp As String = "MESSAGE_ACTIVATELASTAPP"
        ''' <summary>
        ''' MESSAGE_OK is the leading text of MESSAGE_OKCANCEL, three lines below.
        ''' </summary>
        Public Const MessageOK              As String = "MESSAGE_OK"
        Public Const MessageYesNo           As String = "MESSAGE_YESNO"
        Public Const MessageYesNoCancel     As String = "MESSAGE_YESNOCANCEL"
        Public Const MessageOKCancel        As String = "MESSAGE_OKCANCEL"

        Public Const InputTitle                 As String = "INPUT_TITLE"
        Public Const InputActivateLastApp       As String = "INPUT_ACTIVATELASTAPP"
        Public Const InputOKCancel              As String = "INPUT_OKCANCEL"
        Public Const InputMultiOKCancel         As String = "INPUT_MULTI_OKCANCEL"

        Public Const GoToOnClear                As String = "GOTO_ON_CLEAR"
        Public Const GoToOnOK                   As String = "GOTO_ON_OK"
        Public Const GoToOnYes                  As String = "GOTO_ON_YES"
        Public Const GoToOnNo                   As String = "GOTO_ON_NO"
        Public Const GoToOnCancel               As String = "GOTO_ON_CANCEL"

        Public Const StrLeft            As String = "LEFT"
        Public Const StrRight           As String = "RIGHT"
        Public Const StrSubString       As String = "SUBSTRING"
        Public Const StrLength          As String = "LENGTH"

        Public Const StrContains        As String = "CONTAINS"
        Public Const StrContainsI       As String = "CONTAINSI"
        Public Const StrStartsWith      As String = "STARTSWITH"
        Public Const StrStartsWithI     As String = "STARTSWITHI"
        Public Const StrEndsWith        As String = "ENDSWITH"
        Public Const StrEndsWithI       As String = "ENDSWITHI"

        Public Const StrToUpper         As String = "TOUPPER"
        Public Const StrToLower         As String = "TOLOWER"
        Public Const StrToProper        As String = "TOPROPER"

        Public Const StrChr             As String = "CHR"
        Public Const StrAnsi            As String = "ANSI"

        ''' <summary>
        ''' TRIM is the ending of LTRIM and RTRIM, so a contains or ends-with test for TRIM would
        ''' match all three.
        ''' </summary>
        Public Const StrTrim            As String = "TRIM"
        Public Const StrLTrim           As String = "LTRIM"
        Public Const StrRTrim           As String = "RTRIM"

        Public Const ClipboardGet       As String = "CLIPBOARD_GET"
        Public Const ClipboardSet       As String = "CLIPBOARD_SET"

        Public Const AppIsRunning       As String = "APP_IS_RUNNING"
        Public Const AppActivate        As String = "APP_ACTIVATE"
        Public Const AppLaunch          As String = "APP_LAUNCH"
        Public Const AppLastActivate    As String = "APP_LASTACTIVATE"

        Public Const FileExists         As String = "FILEEXISTS"
        Public Const PathExists         As String = "PATHEXISTS"

        Public Const Delay              As String = "DELAY"

        Public Const SoundAsterisk      As String = "SOUND_ASTERISK"
        Public Const SoundBeep          As String = "SOUND_BEEP"
        Public Const SoundExclamation   As String = "SOUND_EXCLAMATION"
        Public Const SoundHand          As String = "SOUND_HAND"
        Public Const SoundQuestion      As String = "SOUND_QUESTION"

        Public Const SettingGet         As String = "SETTING_GET"
        Public Const SettingSet         As String = "SETTING_SET"

        Public Const FindList           As String = "FINDLIST"

        Public Const PBIsRunning        As String = "PB_ISRUNNING"
        Public Const PBIsNormal         As String = "PB_ISNORMAL"
        Public Const PBActivate         As String = "PB_ACTIVATE"
        Public Const PBLaunch           As String = "PB_LAUNCH"

        Public Const PBScreenMinimize   As String = "PB_SCREEN_MINIMIZE"
        Public Const PBScreenMaximize   As String = "PB_SCREEN_MAXIMIZE"
        Public Const PBScreenRegular    As String = "PB_SCREEN_REGULAR"

        Public Const PBVersion          As String = "PB_VERSION"
        Public Const PBRevision         As String = "PB_REVISION"

        Public Const PBSRCount          As String = "PB_SR_COUNT"
        Public Const PBSRIndex          As String = "PB_SR_INDEX"
        Public Const PBSRMoveTop        As String = "PB_SR_MOVETOP"
        Public Const PBSRMoveNext       As String = "PB_SR_MOVENEXT"
        Public Const PBSRMovePrev       As String = "PB_SR_MOVEPREV"

        Public Const PBContact_LoadActive               As String = "PB_CONTACT_LOADACTIVE"
        Public Const PBContact_GetEid                   As String = "PB_CONTACT_GETEID"
        Public Const PBContact_GetNameByPart            As String = "PB_CONTACT_GETNAME_BYPART"
        Public Const PBContact_GetNameFormat            As String = "PB_CONTACT_GETNAME_FORMAT"
        Public Const PBContact_GetMailing               As String = "PB_CONTACT_GETMAILING"
        Public Const PBContact_GetCounts                As String = "PB_CONTACT_GETCOUNTS"
        Public Const PBContact_GetAddressByPart         As String = "PB_CONTACT_GETADDRESS_BYPART"
        Public Const PBContact_GetAddressFormat         As String = "PB_CONTACT_GETADDRESS_FORMAT"
        Public Const PBContact_GetPhoneByPart           As String = "PB_CONTACT_GETPHONE_BYPART"
        Public Const PBContact_GetPhoneFormat           As String = "PB_CONTACT_GETPHONE_FORMAT"
        Public Const PBContact_GetEmailByPart           As String = "PB_CONTACT_GETEMAIL_BYPART"
        Public Const PBContact_GetWebByPart             As String = "PB_CONTACT_GETWEB_BYPART"
        ''' <summary>
        ''' PB_CONTACT_GETADDRESS begins three keywords, the two address ones above and this one,
        ''' and PB_CONTACT_GETPHONE likewise begins three, so none can be picked out by that leading
        ''' text alone.
        ''' </summary>
        Public Const PBContact_GetAddressIndex_ByType   As String = "PB_CONTACT_GETADDRESSINDEX_BYTYPE"
        Public Const PBContact_GetPhoneIndex_ByType     As String = "PB_CONTACT_GETPHONEINDEX_BYTYPE"

        Public Const PBButtonPad_Reset          As String = "PB_BUTTONPAD_RESET"
        Public Const PBButtonPad_Title          As String = "PB_BUTTONPAD_TITLE"
        Public Const PBButtonPad_Text           As String = "PB_BUTTONPAD_TEXT"
        Public Const PBButtonPad_Cancel         As String = "PB_BUTTONPAD_CANCEL"
        Public Const PBButtonPad_Default        As String = "PB_BUTTONPAD_DEFAULT"
        Public Const PBButtonPad_Timeout        As String = "PB_BUTTONPAD_TIMEOUT"
        Public Const PBButtonPad_Start          As String = "PB_BUTTONPAD_START"

        Public Const API_PB_Command             As String = "API_PB_COMMAND"
        ''' <summary>
        ''' Each API_ keyword ends with the text of a plain GOTO_ON_ keyword, e.g. API_GOTO_ON_OK
        ''' ends with GOTO_ON_OK, so an ends-with or contains test would mix the two families.
        ''' </summary>
        Public Const API_GoToOn_Clear           As String = "API_GOTO_ON_CLEAR"
        Public Const API_GoToOn_OK              As String = "API_GOTO_ON_OK"
        Public Const API_GoToOn_Error           As String = "API_GOTO_ON_ERROR"
        Public Const API_GoToOn_Cancel          As String = "API_GOTO_ON_CANCEL"

        Public Const Equation_Assign            As String = "ASSIGN"
        Public Const Equation_Add               As String = "ADD"
        Public Const Equation_Subtract          As String = "SUBTRACT"
        Public Const Equation_Multiply          As String = "MULTIPLY"
        Public Const Equation_Divide            As String = "DIVIDE"
        ''' <summary>
        ''' INTDIVIDE ends with DIVIDE, so an ends-with or contains test for DIVIDE would also match
        ''' integer division.
        ''' </summary>
        Public Const Equation_IntDivide         As String = "INTDIVIDE"
        Public Const Equation_Concat            As String = "CONCAT"

    End Module
End Namespace
