Option Strict On
Option Explicit On

Namespace Ixreria
    ''' <summary>
    ''' Numeric codes paired by name with the keywords in CodeSection. The codes are grouped in
    ''' ranges with gaps between groups: 1 to 35 for flow and keys, 40 to 64 for dialogs, 100 to 117
    ''' for strings, 130 to 180 for system commands, 200 to 306 for the phone book, 320 to 333 for
    ''' API commands and 400 to 406 for arithmetic. The compiler does not reject two constants with
    ''' the same value, so check that a new code is unused.
    ''' </summary>
    Module CodeVal

        ''' <summary>
        ''' Zero is the default value of an Integer, so a code that is never assigned reads as
        ''' NotSet. No keyword maps to it.
        ''' </summary>
        Public Const NotSet             As Integer = 0

        ''' <summary>
        ''' This is 1 here but an apostrophe in CodeSection. Only the shared name links the two.
        ''' </summary>
        Public Const Comment            As Integer = 1
        Public Const EndScript          As Integer = 2

        Public Const ErrGo              As Integer = 3
        Public Const ErrStop            As Integer = 4

        Public Const Label              As Integer = 10
        Public Const GoToLabel          As Integer = 11
        Public Const CallLabel          As Integer = 12
        Public Const CallReturn         As Integer = 13

        Public Const SendKeys           As Integer = 20
        Public Const SendKeysLiteral    As Integer = 21
        Public Const SendKeysRepeat     As Integer = 22

        ''' <summary>
        ''' The six comparisons run consecutively from 30 to 35. A seventh would need 36 to keep
        ''' them contiguous.
        ''' </summary>
        Public Const GoToIfEqual        As Integer = 30
        Public Const GoToIfNotEqual     As Integer = 31
        Public Const GoToIfGT           As Integer = 32
        Public Const GoToIfGTE          As Integer = 33
        Public Const GoToIfLT           As Integer = 34
        Public Const GoToIfLTE          As Integer = 35

        Public Const MessageTitle           As Integer = 40
        Public Const MessageActivateLastApp As Integer = 41
        Public Const MessageOK              As Integer = 42
        Public Const MessageYesNo           As Integer = 43
        Public Const MessageYesNoCancel     As Integer = 44
        Public Const MessageOKCancel        As Integer = 45
        ''' <summary>
        ''' The input dialogs start a new block at 50, apart from the message dialogs at 40 to 45.
        ''' </summary>
        Public Const InputTitle             As Integer = 50
        Public Const InputActivateLastApp   As Integer = 51
        Public Const InputOKCancel          As Integer = 52
        Public Const InputMultiOKCancel     As Integer = 53

        Public Const GoToOnClear            As Integer = 60
        Public Const GoToOnOK               As Integer = 61
        Public Const GoToOnYes              As Integer = 62
        Public Const GoToOnNo               As Integer = 63
        Public Const GoToOnCancel           As Integer = 64

        ''' <summary>
        ''' The string functions fill every number from 100 to 117. The next free number in this
        ''' group is 118.
        ''' </summary>
        Public Const StrLeft            As Integer = 100
        Public Const StrRight           As Integer = 101
        Public Const StrSubString       As Integer = 102
        Public Const StrLength          As Integer = 103

        Public Const StrContains        As Integer = 104
        Public Const StrContainsI       As Integer = 105
        Public Const StrStartsWith      As Integer = 106
        Public Const StrStartsWithI     As Integer = 107
        Public Const StrEndsWith        As Integer = 108
        Public Const StrEndsWithI       As Integer = 109

        Public Const StrToUpper         As Integer = 110
        Public Const StrToLower         As Integer = 111
        Public Const StrToProper        As Integer = 112

        Public Const StrChr             As Integer = 113
        Public Const StrAnsi            As Integer = 114

        Public Const StrTrim            As Integer = 115
        Public Const StrLTrim           As Integer = 116
        Public Const StrRTrim           As Integer = 117

        Public Const ClipboardGet       As Integer = 130
        Public Const ClipboardSet       As Integer = 131
        Public Const AppIsRunning       As Integer = 140
        Public Const AppActivate        As Integer = 141
        Public Const AppLaunch          As Integer = 142
        Public Const AppLastActivate    As Integer = 143
        Public Const FileExists         As Integer = 150
        Public Const PathExists         As Integer = 151
        ''' <summary>
        ''' Delay takes 152, right after the file checks at 150 and 151, so a new file check would
        ''' need 153 or a number from another block.
        ''' </summary>
        Public Const Delay              As Integer = 152
        Public Const SoundAsterisk      As Integer = 160
        Public Const SoundBeep          As Integer = 161
        Public Const SoundExclamation   As Integer = 162
        Public Const SoundHand          As Integer = 163
        Public Const SoundQuestion      As Integer = 164
        Public Const SettingGet         As Integer = 170
        Public Const SettingSet         As Integer = 171
        Public Const FindList           As Integer = 180
        Public Const PBIsRunning        As Integer = 200
        Public Const PBIsNormal         As Integer = 201
        Public Const PBActivate         As Integer = 202
        Public Const PBLaunch           As Integer = 203
        Public Const PBScreenMinimize   As Integer = 204
        Public Const PBScreenMaximize   As Integer = 205
        Public Const PBScreenRegular    As Integer = 206
        Public Const PBVersion          As Integer = 207
        Public Const PBRevision         As Integer = 208
        Public Const PBSRCount          As Integer = 220
        Public Const PBSRIndex          As Integer = 221
        Public Const PBSRMoveTop        As Integer = 222
        Public Const PBSRMoveNext       As Integer = 223
        Public Const PBSRMovePrev       As Integer = 224
        ''' <summary>
        ''' LoadActive sits alone at 250, and the contact getters start at 260.
        ''' </summary>
        Public Const PBContact_LoadActive               As Integer = 250
        Public Const PBContact_GetEid                   As Integer = 260
        Public Const PBContact_GetNameByPart            As Integer = 261
        Public Const PBContact_GetNameFormat            As Integer = 262
        Public Const PBContact_GetMailing               As Integer = 263
        Public Const PBContact_GetCounts                As Integer = 264
        Public Const PBContact_GetAddressByPart         As Integer = 265
        Public Const PBContact_GetAddressFormat         As Integer = 266
        Public Const PBContact_GetPhoneByPart           As Integer = 267
        Public Const PBContact_GetPhoneFormat           As Integer = 268
        Public Const PBContact_GetEmailByPart           As Integer = 269
        Public Const PBContact_GetWebByPart             As Integer = 270
        Public Const PBContact_GetAddressIndex_ByType   As Integer = 271
        Public Const PBContact_GetPhoneIndex_ByType     As Integer = 272
        Public Const PBButtonPad_Reset          As Integer = 300
        Public Const PBButtonPad_Title          As Integer = 301
        Public Const PBButtonPad_Text           As Integer = 302
        Public Const PBButtonPad_Cancel         As Integer = 303
        Public Const PBButtonPad_Default        As Integer = 304
        Public Const PBButtonPad_Timeout        As Integer = 305
        Public Const PBButtonPad_Start          As Integer = 306
        Public Const API_PB_Command             As Integer = 320
        Public Const API_GoToOn_Clear           As Integer = 330
        Public Const API_GoToOn_OK              As Integer = 331
        Public Const API_GoToOn_Error           As Integer = 332
        Public Const API_GoToOn_Cancel          As Integer = 333
        ''' <summary>
        ''' The arithmetic operations run from 400 to 406. The next free number is 407.
        ''' </summary>
        Public Const Equation_Assign            As Integer = 400
        Public Const Equation_Add               As Integer = 401
        Public Const Equation_Subtract          As Integer = 402
        Public Const Equation_Multiply          As Integer = 403
        Public Const Equation_Divide            As Integer = 404
        Public Const Equation_IntDivide         As Integer = 405
        Public Const Equation_Concat            As Integer = 406

    End Module
End Namespace
