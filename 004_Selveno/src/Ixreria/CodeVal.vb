' Assigns a numeric code to each kind of Ixreria script line: comments, end of script, error
' handling, labels and jumps, key sending, dialogs, string, clipboard, application, file, sound
' and setting operations, phone book queries, button pad, API results and equations. Codes are
' grouped in blocks with gaps between them, and every value is distinct, so a code alone
' identifies its instruction. Names such as Comment, Label, Delay and FindList also exist in
' CodeSection in the same namespace, so references must be qualified, e.g. CodeVal.Delay as
' opposed to CodeSection.Delay.
Option Strict On
Option Explicit On

Namespace Ixreria
    Module CodeVal

        ''' <summary>
        ''' Zero is the default of an Integer that was never assigned, so keeping every instruction
        ''' off 0 lets an unset code be told from any real one.
        ''' </summary>
        Public Const NotSet             As Integer = 0

        ''' <summary>
        ''' Codes 1 to 4 sit below the first block of ten and hold the comment, end-of-script and
        ''' two error handling codes.
        ''' </summary>
        Public Const Comment            As Integer = 1
        Public Const End_Script         As Integer = 2

        Public Const ErrorHandling_On   As Integer = 3
        Public Const ErrorHandling_Off  As Integer = 4

        ''' <summary>
        ''' Each block from here starts at a multiple of ten and numbers its members consecutively:
        ''' 10 to 13, then 20 to 22, 30 to 35, 40 to 45, 50 to 53 and 60 to 64.
        ''' </summary>
        Public Const Label              As Integer = 10
        Public Const Goto_Label         As Integer = 11
        Public Const Call_Label         As Integer = 12
        Public Const Call_Return        As Integer = 13

        Public Const SendKeys_Keys      As Integer = 20
        Public Const SendKeys_KeysLit   As Integer = 21
        Public Const SendKeys_KeysMulti As Integer = 22

        ''' <summary>
        ''' The six conditional jumps are consecutive, 30 to 35, so a seventh comparison fits at 36
        ''' without touching another block.
        ''' </summary>
        Public Const GotoIf_Equal       As Integer = 30
        Public Const GotoIf_NotEqual    As Integer = 31
        Public Const GotoIf_GT          As Integer = 32
        Public Const GotoIf_GTE         As Integer = 33
        Public Const GotoIf_LT          As Integer = 34
        Public Const GotoIf_LTE         As Integer = 35

        Public Const MsgBox_SetTitle        As Integer = 40
        Public Const MsgBox_ActivateLastApp As Integer = 41
        Public Const MsgBox_OK              As Integer = 42
        Public Const MsgBox_YesNo           As Integer = 43
        Public Const MsgBox_YesNoCancel     As Integer = 44
        Public Const MsgBox_OKCancel        As Integer = 45
        Public Const Input_SetTitle         As Integer = 50
        Public Const Input_ActivateLastApp  As Integer = 51
        Public Const Input_OKCancel         As Integer = 52
        Public Const Input_MultiOKCancel    As Integer = 53

        Public Const GotoOn_Clear           As Integer = 60
        Public Const GotoOn_OK              As Integer = 61
        Public Const GotoOn_Yes             As Integer = 62
        Public Const GotoOn_No              As Integer = 63
        Public Const GotoOn_Cancel          As Integer = 64

        ''' <summary>
        ''' String operations run from 100 to 117 with no gaps, so the next free string code is 118,
        ''' and the block can grow up to 129 before reaching Clipboard_Get at 130.
        ''' </summary>
        Public Const String_Left        As Integer = 100
        Public Const String_Right       As Integer = 101
        Public Const String_SubString   As Integer = 102
        Public Const String_Length      As Integer = 103

        Public Const String_Contains    As Integer = 104
        Public Const String_ContainsI   As Integer = 105
        Public Const String_StartsWith  As Integer = 106
        Public Const String_StartsWithI As Integer = 107
        Public Const String_EndsWith    As Integer = 108
        Public Const String_EndsWithI   As Integer = 109

        Public Const String_ToUpper     As Integer = 110
        Public Const String_ToLower     As Integer = 111
        Public Const String_ToProper    As Integer = 112

        Public Const String_Chr         As Integer = 113
        Public Const String_Ansi        As Integer = 114

        Public Const String_Trim        As Integer = 115
        Public Const String_LTrim       As Integer = 116
        Public Const String_RTrim       As Integer = 117

        ''' <summary>
        ''' From here blocks are ten apart: 130 clipboard, 140 application, 150 file checks with
        ''' Delay at 152, 160 sounds, 170 settings and 180 for FindList.
        ''' </summary>
        Public Const Clipboard_Get      As Integer = 130
        Public Const Clipboard_Set      As Integer = 131
        Public Const AppIsRunning       As Integer = 140
        Public Const AppActivate        As Integer = 141
        Public Const AppLaunch          As Integer = 142
        Public Const AppLastActivate    As Integer = 143
        Public Const FileExists         As Integer = 150
        Public Const PathExists         As Integer = 151
        Public Const Delay              As Integer = 152
        Public Const Sound_Asterisk     As Integer = 160
        Public Const Sound_Beep         As Integer = 161
        Public Const Sound_Exclamation  As Integer = 162
        Public Const Sound_Hand         As Integer = 163
        Public Const Sound_Question     As Integer = 164
        Public Const Setting_Get        As Integer = 170
        Public Const Setting_Set        As Integer = 171
        Public Const FindList           As Integer = 180
        ''' <summary>
        ''' Phone book codes start at 200: 200 to 208 for the program itself, 220 to 224 for SR
        ''' navigation and 250 for loading the active contact.
        ''' </summary>
        Public Const PB_IsRunning       As Integer = 200
        Public Const PB_IsReady         As Integer = 201
        Public Const PB_Activate        As Integer = 202
        Public Const PB_Launch          As Integer = 203
        Public Const PB_Min             As Integer = 204
        Public Const PB_Max             As Integer = 205
        Public Const PB_Regular         As Integer = 206
        Public Const PB_Version         As Integer = 207
        Public Const PB_Revision        As Integer = 208
        Public Const PB_SR_Count        As Integer = 220
        Public Const PB_SR_Index        As Integer = 221
        Public Const PB_SR_MoveTop      As Integer = 222
        Public Const PB_SR_MoveNext     As Integer = 223
        Public Const PB_SR_MovePrev     As Integer = 224
        Public Const PB_Cont_LoadActive                 As Integer = 250
        ''' <summary>
        ''' Contact getters run from 260 to 272, one code each, so a new getter takes 273, still
        ''' well below ButtonPad_Reset at 300.
        ''' </summary>
        Public Const PB_Cont_GetEid                     As Integer = 260
        Public Const PB_Cont_GetNameByPart              As Integer = 261
        Public Const PB_Cont_GetNameFormat              As Integer = 262
        Public Const PB_Cont_GetMailing                 As Integer = 263
        Public Const PB_Cont_GetCounts                  As Integer = 264
        Public Const PB_Cont_GetAddressByPart           As Integer = 265
        Public Const PB_Cont_GetAddressFormat           As Integer = 266
        Public Const PB_Cont_GetPhoneByPart             As Integer = 267
        Public Const PB_Cont_GetPhoneFormat             As Integer = 268
        Public Const PB_Cont_GetEmailByPart             As Integer = 269
        Public Const PB_Cont_GetWebByPart               As Integer = 270
        Public Const PB_Cont_GetAddressIndexByType      As Integer = 271
        Public Const PB_Cont_GetPhoneIndexByType        As Integer = 272
        ''' <summary>
        ''' Button pad codes are 300 to 306, followed by Api_PBCommand at 320 and the API jump codes
        ''' at 330 to 333.
        ''' </summary>
        Public Const ButtonPad_Reset            As Integer = 300
        Public Const ButtonPad_SetTitle         As Integer = 301
        Public Const ButtonPad_Text             As Integer = 302
        Public Const ButtonPad_Cancel           As Integer = 303
        Public Const ButtonPad_Default          As Integer = 304
        Public Const ButtonPad_Timeout          As Integer = 305
        Public Const ButtonPad_Start            As Integer = 306
        Public Const Api_PBCommand              As Integer = 320
        Public Const ApiGotoOn_Clear            As Integer = 330
        Public Const ApiGotoOn_OK               As Integer = 331
        Public Const ApiGotoOn_Error            As Integer = 332
        Public Const ApiGotoOn_Cancel           As Integer = 333
        ''' <summary>
        ''' Equation codes fill 400 to 406 in the same order as the Equation_ keywords in
        ''' CodeSection, from Assign to Concat.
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
