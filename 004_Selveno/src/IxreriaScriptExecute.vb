''' <summary>
''' Runs a script file one compiled line at a time. Execute checks the file name, opens the file
''' through IxreriaScriptFile, compiles it with IxreriaScriptCompiler, and then myExecute walks the
''' compiled lines. Each command handler receives the current code line and returns the index of the
''' next line to run, so jumps, calls, returns and dialog branches are all just different return
''' values. The handlers share class-level state: the error-handling switch, the call return stack,
''' the jump targets set by the GotoOn and ApiGotoOn commands, dialog titles and tracking flags, the
''' button pad setup and the settings, which are loaded on first use. When error handling is off, a
''' handler rethrows its exception and myExecute turns it into code -101 with the failing command
''' appended; when it is on, the handler swallows the exception and returns its default next line.
''' </summary>
Public Class IxreriaScriptExecute

#Region "Public Properties"

    ''' <summary>
    ''' Cleared at the start of Execute and, on failure, set to a message starting with "Error in
    ''' Execution:" followed by the detail from whichever stage failed; after a run that returns 0
    ''' it stays empty.
    ''' </summary>
    Public Property ErrorDescription As String = ""
    ''' <summary>
    ''' Window information supplied by the caller. myAppLastActivate passes its owner and window
    ''' titles to ReturnToApp, and the manager created by the IxreriaManager property receives it
    ''' when that property is first read.
    ''' </summary>
    Public Property ActiveApp() As clsActiveApp
    ''' <summary>
    ''' Path of the script to run. Execute rejects a blank value, or a path where no file exists,
    ''' with code -101 before anything is opened.
    ''' </summary>
    Public Property ScriptFileName As String = ""

#End Region 'Public Properties

#Region " Fields "

    ''' <summary>
    ''' The opened script file, kept after Execute so the title helpers and the setting commands can
    ''' read its Title and ScriptFileName while the script runs.
    ''' </summary>
    Private mScriptFile As IxreriaScriptFile = Nothing
    ''' <summary>
    ''' Holds the compiled lines that myExecute steps through and the variable table that
    ''' mySendKeys_Helper reads for {VAR name} substitution.
    ''' </summary>
    Private mScriptCompiler As IxreriaScriptCompiler = Nothing
    ''' <summary>
    ''' Set and cleared by the ErrorHandling_On and ErrorHandling_Off lines. While True, each
    ''' handler's Catch block swallows the exception and the handler returns its default next line,
    ''' so a failing command is skipped instead of ending the script; many handlers also test it
    ''' before raising their own errors.
    ''' </summary>
    Private mbOnErrorGo As Boolean

    Private mIxreriaManager As AccIXRERIAManager
    ''' <summary>
    ''' Creates the manager on first use and gives it the ActiveApp value of that moment. ActiveApp
    ''' is assigned to the manager only at creation, so a value set on ActiveApp after the first
    ''' command that uses the manager does not reach it.
    ''' </summary>
    Private ReadOnly Property IxreriaManager As AccIXRERIAManager
        Get
            If mIxreriaManager Is Nothing Then
                mIxreriaManager = New AccIXRERIAManager()
                mIxreriaManager.ActiveApp = ActiveApp
            End If
            Return mIxreriaManager
        End Get
    End Property

    ''' <summary>
    ''' Number of return addresses in use. The array below may have more slots than this, because
    ''' myCall_Return only lowers the count and leaves the array size as it is.
    ''' </summary>
    Private miReturnStackCount As Integer
    ''' <summary>
    ''' Return addresses pushed by Call_Label, each one the index of the line after its Call; the
    ''' top of the stack is entry miReturnStackCount - 1.
    ''' </summary>
    Private miReturnStack() As Integer

    ''' <summary>
    ''' Line indexes that the message and input dialogs jump to for each button, or -1 when no
    ''' target is set, in which case the dialog continues at the next line.
    ''' </summary>
    Private miGotoOn_OK As Integer
    Private miGotoOn_Cancel As Integer
    Private miGotoOn_Yes As Integer
    Private miGotoOn_No As Integer

    ''' <summary>
    ''' Window information recorded by mTrackAppTimer_Tick while a tracked dialog is open and read
    ''' after the dialog closes, to switch back to the window that had the focus.
    ''' </summary>
    Private mTrackApp As clsActiveApp
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on mTrackAppTimer_Tick follows each new Timer
    ''' assigned here; each tracked dialog creates its own timer and disposes it in its Finally
    ''' block.
    ''' </summary>
    Private WithEvents mTrackAppTimer As Windows.Forms.Timer

    ''' <summary>
    ''' When True, message boxes record the foreground window while they are shown and switch back
    ''' to it afterward; set by MsgBox_ActivateLastApp.
    ''' </summary>
    Private mbMsgTrackApp As Boolean
    ''' <summary>
    ''' Title for message boxes; Nothing until MsgBox_SetTitle sets it or myMsgBoxGetTitle resolves
    ''' and caches a fallback.
    ''' </summary>
    Private msMsgTitle As String

    ''' <summary>
    ''' Input-box counterparts of the message box tracking flag and title, kept apart so the two
    ''' dialog kinds can behave differently.
    ''' </summary>
    Private mbInputTrackApp As Boolean
    Private msInputTitle As String

    ''' <summary>
    ''' Caption for the button pad; Nothing until ButtonPad_SetTitle sets it or myButtonPadGetTitle
    ''' caches a fallback.
    ''' </summary>
    Private msButtonPadTitle As String
    ''' <summary>
    ''' Highest text slot index, so the pad holds six text slots, numbered 0 through 5.
    ''' </summary>
    Private Const mButtonPad_Max As Integer = 5
    Private msButtonPadText() As String
    ''' <summary>
    ''' Zero-based indexes of the cancel and default buttons, with -1 meaning none. myButtonPadStart
    ''' sends them only when they name an existing button.
    ''' </summary>
    Private miButtonPadCancel As Integer
    Private miButtonPadDefault As Integer
    ''' <summary>
    ''' Seconds the button pad waits for a click; 0 means wait without limit.
    ''' </summary>
    Private miButtonPadTimeout As Integer

    ''' <summary>
    ''' Line indexes that myApi_PBCommand jumps to for replies starting with "OK:", "CANCEL:" or
    ''' "ERROR:", or -1 when a target is unset.
    ''' </summary>
    Private miApiGotoOn_OK As Integer
    Private miApiGotoOn_Cancel As Integer
    Private miApiGotoOn_Error As Integer

    ''' <summary>
    ''' Loaded on the first Setting_Get or Setting_Set and then reused for the rest of this object's
    ''' life.
    ''' </summary>
    Private mSettings As IxreriaSettings = Nothing

#End Region ' Fields

#Region "Execute"

    ''' <summary>
    ''' Runs the three stages in order, opening, compiling and executing, each only if the previous
    ''' one left errnum at 0, and returns 0 on success or the first nonzero code. Code -101 covers a
    ''' missing file name, a missing file and any exception; the other codes come unchanged from
    ''' OpenFile, Compile or myExecute.
    ''' </summary>
    Public Function Execute() As Integer
        Dim errnum As Integer = 0
        Dim errdesc As String = ""
        Try

            ErrorDescription = ""
            If String.IsNullOrWhiteSpace(ScriptFileName) Then
                errnum = -101
                errdesc = "No script file name is given."
            ElseIf Not IO.File.Exists(ScriptFileName) Then
                errnum = -101
                errdesc = "The script file does not exist: " & Environment.NewLine & ScriptFileName
            End If

            If errnum = 0 Then
                ' A new file object is created on every call, so a second Execute rereads the
                ' script from disk.
                mScriptFile = New IxreriaScriptFile()
                With mScriptFile
                    .ScriptFileName = ScriptFileName
                    errnum = .OpenFile()
                    If errnum <> 0 Then
                        errdesc = .ErrorDescription
                    End If
                End With
            End If

            If errnum = 0 Then
                ' The compiler works from the already opened file object, so OpenFile must have
                ' succeeded before Compile is called.
                mScriptCompiler = New IxreriaScriptCompiler()
                If errnum = 0 Then
                    With mScriptCompiler
                        .ScriptFile = mScriptFile
                        errnum = .Compile()
                        If errnum <> 0 Then
                            errdesc = .ErrorDescription
                        End If
                    End With
                End If
            End If

            ' myExecute writes its own detail into ErrorDescription, which is read back here
            ' before the Finally block adds the prefix.
            If errnum = 0 Then
                errnum = myExecute()
                If errnum <> 0 Then
                    errdesc = ErrorDescription
                End If
            End If

        Catch ex As Exception
            ' Any exception from the stages becomes -101 with the full exception text, stack trace
            ' included.
            errdesc = ex.ToString
            errnum = -101
        Finally
            ' The prefix is added in one place, so the detail from every stage appears under the
            ' same heading.
            If errnum <> 0 Then
                ErrorDescription = "Error in Execution: " & Environment.NewLine & errdesc
            End If
        End Try

        Return errnum

    End Function

    ''' <summary>
    ''' The interpreter loop. It resets the dialog, jump and button pad state, starts at index 0 and
    ''' dispatches while the index lies inside the compiled lines and no error is set. Returns 0,
    ''' -1001 when a line sends control straight back to itself, -1002 for an unknown command, or
    ''' -101 for an exception that a handler rethrew.
    ''' </summary>
    Private Function myExecute() As Integer
        Dim errnum As Integer = 0
        Dim errdesc As String = ""
        Dim cline As IxreriaScriptCodeLine = Nothing
        Try

            ' These resets run at the start of every run, so jump targets, titles and button pad
            ' text never carry over from an earlier script.
            myGotoOn_Init()
            myMsgBox_Init()
            myInputBox_Init()
            myApiGotoOn_Init()
            myButtonPad_Init()

            Dim iline As Integer = 0
            ' lastline starts one below the first index, so the check in the loop never matches on
            ' the first pass.
            Dim lastline As Integer = iline - 1
            ' Leaving the range in either direction ends the run without error: a handler that
            ' returns Count or more, or a negative index, simply stops the loop.
            While iline >= 0 And iline < mScriptCompiler.ScriptCodeLines.Count And errnum = 0
                ' Only two visits in a row to the same index are caught, such as a handler that
                ' returns its own index; a loop that runs through two or more lines passes this
                ' check and relies on the script to end it.
                If lastline = iline Then
                    errnum = -1001
                    ' cline still holds the line that just ran, which is the same line as the
                    ' repeated index, so its text identifies the loop.
                    errdesc = "Infinite loop encountered at" & Environment.NewLine & cline.OriginalCommand
                    Exit While
                End If
                lastline = iline

                ' Each handler gets the current code line and returns the next index; most return
                ' LineNumber + 1, treating LineNumber as the line's position in ScriptCodeLines.
                cline = mScriptCompiler.ScriptCodeLines.ItemByIndex(iline)
                Select Case cline.CodeVal

                    Case Is = CodeVal.ApiGotoOn_Cancel
                        iline = myApiGotoOn_Cancel(cline)
                    Case Is = CodeVal.ApiGotoOn_Clear
                        iline = myApiGotoOn_Clear(cline)
                    Case Is = CodeVal.ApiGotoOn_Error
                        iline = myApiGotoOn_Error(cline)
                    Case Is = CodeVal.ApiGotoOn_OK
                        iline = myApiGotoOn_OK(cline)
                    Case Is = CodeVal.Api_PBCommand
                        iline = myApi_PBCommand(cline)

                    Case Is = CodeVal.AppActivate
                        iline = myAppActivate(cline)
                    Case Is = CodeVal.AppIsRunning
                        iline = myAppIsRunning(cline)
                    Case Is = CodeVal.AppLastActivate
                        iline = myAppLastActivate(cline)
                    Case Is = CodeVal.AppLaunch
                        iline = myAppLaunch(cline)

                    Case Is = CodeVal.Call_Label
                        iline = myCall_Label(cline)
                    Case Is = CodeVal.Call_Return
                        iline = myCall_Return(cline)

                    Case Is = CodeVal.Clipboard_Get
                        iline = myClipboard_Get(cline)
                    Case Is = CodeVal.Clipboard_Set
                        iline = myClipboard_Set(cline)

                    Case Is = CodeVal.Comment
                        iline += 1

                    Case Is = CodeVal.Delay
                        iline = myDelay(cline)

                    ' Setting the index to Count fails the loop's range test, so the run ends
                    ' normally with errnum still 0.
                    Case Is = CodeVal.End_Script
                        iline = mScriptCompiler.ScriptCodeLines.Count

                    Case Is = CodeVal.Equation_Add
                        iline = myEquation_Add(cline)
                    Case Is = CodeVal.Equation_Assign
                        iline = myEquation_Assign(cline)
                    Case Is = CodeVal.Equation_Concat
                        iline = myEquation_Concat(cline)
                    Case Is = CodeVal.Equation_Divide
                        iline = myEquation_Divide(cline)
                    Case Is = CodeVal.Equation_IntDivide
                        iline = myEquation_IntDivide(cline)
                    Case Is = CodeVal.Equation_Multiply
                        iline = myEquation_Multiply(cline)
                    Case Is = CodeVal.Equation_Subtract
                        iline = myEquation_Subtract(cline)

                    ' Error handling needs no handler of its own: this flag is read in every later
                    ' handler's Catch block.
                    Case Is = CodeVal.ErrorHandling_On
                        mbOnErrorGo = True
                        iline += 1
                    Case Is = CodeVal.ErrorHandling_Off
                        mbOnErrorGo = False
                        iline += 1

                    Case Is = CodeVal.FileExists
                        iline = myFileExists(cline)

                    Case Is = CodeVal.FindList
                        iline = myFindList(cline)

                    Case Is = CodeVal.GotoIf_Equal
                        iline = myGotoIf_Equal(cline)
                    Case Is = CodeVal.GotoIf_GT
                        iline = myGotoIf_GT(cline)
                    Case Is = CodeVal.GotoIf_GTE
                        iline = myGotoIf_GTE(cline)
                    Case Is = CodeVal.GotoIf_LT
                        iline = myGotoIf_LT(cline)
                    Case Is = CodeVal.GotoIf_LTE
                        iline = myGotoIf_LTE(cline)
                    Case Is = CodeVal.GotoIf_NotEqual
                        iline = myGotoIf_NotEqual(cline)

                    Case Is = CodeVal.Goto_Label
                        iline = myGoto_Label(cline)

                    Case Is = CodeVal.GotoOn_Cancel
                        iline = myGotoOn_Cancel(cline)
                    Case Is = CodeVal.GotoOn_Clear
                        iline = myGotoOn_Clear(cline)
                    Case Is = CodeVal.GotoOn_No
                        iline = myGotoOn_No(cline)
                    Case Is = CodeVal.GotoOn_OK
                        iline = myGotoOn_OK(cline)
                    Case Is = CodeVal.GotoOn_Yes
                        iline = myGotoOn_Yes(cline)

                    Case Is = CodeVal.Input_ActivateLastApp
                        iline = myInputActivateLastApp(cline)
                    Case Is = CodeVal.Input_MultiOKCancel
                        iline = myInputBoxMultiOKCancel(cline)
                    Case Is = CodeVal.Input_OKCancel
                        iline = myInputBoxOKCancel(cline)
                    Case Is = CodeVal.Input_SetTitle
                        iline = myInputBoxSetTitle(cline)

                    ' Labels only mark a position; jumps read their target index from
                    ' ParamLabelPointer, so reaching a label just moves on.
                    Case Is = CodeVal.Label
                        iline += 1

                    Case Is = CodeVal.MsgBox_ActivateLastApp
                        iline = myMsgBoxActivateLastApp(cline)
                    Case Is = CodeVal.MsgBox_OK
                        iline = myMsgBoxOK(cline)
                    Case Is = CodeVal.MsgBox_OKCancel
                        iline = myMsgBoxOKCancel(cline)
                    Case Is = CodeVal.MsgBox_SetTitle
                        iline = myMsgBoxSetTitle(cline)
                    Case Is = CodeVal.MsgBox_YesNo
                        iline = myMsgBoxYesNo(cline)
                    Case Is = CodeVal.MsgBox_YesNoCancel
                        iline = myMsgBoxYesNoCancel(cline)

                    Case Is = CodeVal.PathExists
                        iline = myPathExists(cline)

                    Case Is = CodeVal.PB_Activate
                        iline = myPBActivate(cline)

                    Case Is = CodeVal.ButtonPad_Cancel
                        iline = myButtonPadCancel(cline)
                    Case Is = CodeVal.ButtonPad_Default
                        iline = myButtonPadDefault(cline)
                    Case Is = CodeVal.ButtonPad_Reset
                        iline = myButtonPadReset(cline)
                    Case Is = CodeVal.ButtonPad_Start
                        iline = myButtonPadStart(cline)
                    Case Is = CodeVal.ButtonPad_Text
                        iline = myButtonPadText(cline)
                    Case Is = CodeVal.ButtonPad_Timeout
                        iline = myButtonPadTimeout(cline)
                    Case Is = CodeVal.ButtonPad_SetTitle
                        iline = myButtonPadSetTitle(cline)

                    Case Is = CodeVal.PB_Cont_GetAddressByPart
                        iline = myPBContact_GetAddressByPart(cline)
                    Case Is = CodeVal.PB_Cont_GetAddressFormat
                        iline = myPBContact_GetAddressFormat(cline)
                    Case Is = CodeVal.PB_Cont_GetAddressIndexByType
                        iline = myPBContact_GetAddressIndex_ByType(cline)
                    Case Is = CodeVal.PB_Cont_GetCounts
                        iline = myPBContact_GetCounts(cline)
                    Case Is = CodeVal.PB_Cont_GetEid
                        iline = myPBContact_GetEid(cline)
                    Case Is = CodeVal.PB_Cont_GetEmailByPart
                        iline = myPBContact_GetEmailByPart(cline)
                    Case Is = CodeVal.PB_Cont_GetMailing
                        iline = myPBContact_GetMailing(cline)
                    Case Is = CodeVal.PB_Cont_GetNameByPart
                        iline = myPBContact_GetNameByPart(cline)
                    Case Is = CodeVal.PB_Cont_GetNameFormat
                        iline = myPBContact_GetNameFormat(cline)
                    Case Is = CodeVal.PB_Cont_GetPhoneByPart
                        iline = myPBContact_GetPhoneByPart(cline)
                    Case Is = CodeVal.PB_Cont_GetPhoneFormat
                        iline = myPBContact_GetPhoneFormat(cline)
                    Case Is = CodeVal.PB_Cont_GetPhoneIndexByType
                        iline = myPBContact_GetPhoneIndex_ByType(cline)
                    Case Is = CodeVal.PB_Cont_GetWebByPart
                        iline = myPBContact_GetWebByPart(cline)
                    Case Is = CodeVal.PB_Cont_LoadActive
                        iline = myPBContact_LoadActive(cline)

                    ' PB_IsReady is served by myPBIsNormal, which tests for the status text
                    ' NORMAL.
                    Case Is = CodeVal.PB_IsReady
                        iline = myPBIsNormal(cline)
                    Case Is = CodeVal.PB_IsRunning
                        iline = myPBIsRunning(cline)
                    Case Is = CodeVal.PB_Launch
                        iline = myPBLaunch(cline)
                    Case Is = CodeVal.PB_Min
                        iline = myPBScreenMinimize(cline)
                    Case Is = CodeVal.PB_Max
                        iline = myPBScreenMaximize(cline)
                    Case Is = CodeVal.PB_Regular
                        iline = myPBScreenRegular(cline)
                    Case Is = CodeVal.PB_Version
                        iline = myPBVersion(cline)
                    Case Is = CodeVal.PB_Revision
                        iline = myPBRevision(cline)
                    Case Is = CodeVal.PB_SR_Count
                        iline = myPB_SR_Count(cline)
                    Case Is = CodeVal.PB_SR_Index
                        iline = myPB_SR_Index(cline)
                    Case Is = CodeVal.PB_SR_MoveNext
                        iline = myPB_SR_MoveNext(cline)
                    Case Is = CodeVal.PB_SR_MovePrev
                        iline = myPB_SR_MovePrev(cline)
                    Case Is = CodeVal.PB_SR_MoveTop
                        iline = myPB_SR_MoveTop(cline)

                    ' The three SendKeys variants share one handler; the two flags choose literal
                    ' escaping of special characters and repeated sending with a count from the
                    ' line's third parameter.
                    Case Is = CodeVal.SendKeys_Keys
                        iline = mySendKeys(cline, False, False)
                    Case Is = CodeVal.SendKeys_KeysLit
                        iline = mySendKeys(cline, True, False)
                    Case Is = CodeVal.SendKeys_KeysMulti
                        iline = mySendKeys(cline, False, True)

                    Case Is = CodeVal.Setting_Get
                        iline = mySettingGet(cline)
                    Case Is = CodeVal.Setting_Set
                        iline = mySettingSet(cline)

                    Case Is = CodeVal.Sound_Asterisk
                        iline = mySound_Asterisk(cline)
                    Case Is = CodeVal.Sound_Beep
                        iline = mySound_Beep(cline)
                    Case Is = CodeVal.Sound_Exclamation
                        iline = mySound_Exclamation(cline)
                    Case Is = CodeVal.Sound_Hand
                        iline = mySound_Hand(cline)
                    Case Is = CodeVal.Sound_Question
                        iline = mySound_Question(cline)

                    Case Is = CodeVal.String_Ansi
                        iline = myString_Ansi(cline)
                    Case Is = CodeVal.String_Chr
                        iline = myString_Chr(cline)
                    Case Is = CodeVal.String_Contains
                        iline = myString_Contains(cline)
                    Case Is = CodeVal.String_ContainsI
                        iline = myString_ContainsI(cline)
                    Case Is = CodeVal.String_EndsWith
                        iline = myString_EndsWith(cline)
                    Case Is = CodeVal.String_EndsWithI
                        iline = myString_EndsWithI(cline)
                    Case Is = CodeVal.String_Left
                        iline = myString_Left(cline)
                    Case Is = CodeVal.String_Length
                        iline = myString_Length(cline)
                    Case Is = CodeVal.String_LTrim
                        iline = myString_LTrim(cline)
                    Case Is = CodeVal.String_Right
                        iline = myString_Right(cline)
                    Case Is = CodeVal.String_RTrim
                        iline = myString_RTrim(cline)
                    Case Is = CodeVal.String_StartsWith
                        iline = myString_StartsWith(cline)
                    Case Is = CodeVal.String_StartsWithI
                        iline = myString_StartsWithI(cline)
                    Case Is = CodeVal.String_SubString
                        iline = myString_SubString(cline)
                    Case Is = CodeVal.String_ToLower
                        iline = myString_ToLower(cline)
                    Case Is = CodeVal.String_ToProper
                        iline = myString_ToProper(cline)
                    Case Is = CodeVal.String_ToUpper
                        iline = myString_ToUpper(cline)
                    Case Is = CodeVal.String_Trim
                        iline = myString_Trim(cline)

                    ' An unknown command sets -1002 but leaves iline as it is; the loop still ends
                    ' because errnum is no longer 0.
                    Case Else
                        errnum = -1002
                        errdesc = "Invalid command encountered at" & Environment.NewLine & cline.OriginalCommand

                End Select

            End While

        Catch ex As Exception
            ' cline is Nothing only when the exception came before the first line was fetched, for
            ' example from one of the init routines.
            If cline IsNot Nothing Then
                errdesc = ex.ToString & Environment.NewLine & cline.OriginalCommand
            Else
                errdesc = ex.ToString
            End If
            errnum = -101
        Finally
            ' ErrorDescription is written only on failure; Execute then reads it back and adds its
            ' prefix.
            If errnum <> 0 Then
                ErrorDescription = errdesc
            End If
        End Try

        Return errnum

    End Function

    ''' <summary>
    ''' Pushes the index of the line after the Call, then jumps to the label. The array is resized
    ''' to exactly count + 1 slots before each push: with count 0 it becomes one slot, and at count
    ''' 2 ReDim Preserve makes three slots while keeping the two saved addresses.
    ''' </summary>
    Private Function myCall_Label(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1

        Try
            ' A count of zero or below starts a fresh one-slot array instead of growing the old
            ' one.
            If miReturnStackCount <= 0 Then
                miReturnStackCount = 0
                ReDim miReturnStack(0)
            Else
                ReDim Preserve miReturnStack(miReturnStackCount)
            End If
            miReturnStack(miReturnStackCount) = c.LineNumber + 1
            miReturnStackCount += 1

            ' If the label lookup fails after the push and error handling is on, the address stays
            ' on the stack and the script continues at the line after the Call.
            iline = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline

    End Function

    ''' <summary>
    ''' Pops the most recent address: a Call at index 4 pushed 5, so this Return resumes at index 5.
    ''' An empty stack throws; with error handling on, the script continues at the line after the
    ''' Return.
    ''' </summary>
    Private Function myCall_Return(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1

        Try
            If miReturnStackCount <= 0 Then
                Throw New Exception("Return command encountered without a corresponding Call command.")
            End If

            miReturnStackCount -= 1
            iline = miReturnStack(miReturnStackCount)

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline

    End Function

    ''' <summary>
    ''' Jumps to the label's line index; with error handling on, a failed lookup continues at the
    ''' next line.
    ''' </summary>
    Private Function myGoto_Label(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1

        Try
            iline = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline

    End Function

    ''' <summary>
    ''' -1 marks each dialog target as unset, which every dialog handler reads as "continue at the
    ''' next line".
    ''' </summary>
    Private Sub myGotoOn_Init()
        Try
            miGotoOn_OK = -1
            miGotoOn_Cancel = -1
            miGotoOn_Yes = -1
            miGotoOn_No = -1
        Catch
            Throw
        End Try
    End Sub

#End Region 'Execute

#Region "Basic-Level Commands"

    ''' <summary>
    ''' Clears all four dialog targets at once, so later dialogs fall through until new GotoOn lines
    ''' set them again.
    ''' </summary>
    Private Function myGotoOn_Clear(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miGotoOn_OK = -1
            miGotoOn_Cancel = -1
            miGotoOn_Yes = -1
            miGotoOn_No = -1
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' The target is reset to -1 before the lookup, so if ParamLabelPointer fails and error
    ''' handling swallows it, the Cancel target ends up unset instead of keeping an older label.
    ''' </summary>
    Private Function myGotoOn_Cancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miGotoOn_Cancel = -1
            miGotoOn_Cancel = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same reset-then-set order for the OK target.
    ''' </summary>
    Private Function myGotoOn_OK(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miGotoOn_OK = -1
            miGotoOn_OK = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same reset-then-set order for the Yes target, which the Yes/No dialogs read.
    ''' </summary>
    Private Function myGotoOn_Yes(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miGotoOn_Yes = -1
            miGotoOn_Yes = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same reset-then-set order for the No target.
    ''' </summary>
    Private Function myGotoOn_No(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miGotoOn_No = -1
            miGotoOn_No = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' Basic-Level Commands

#Region "MsgBox"

    ''' <summary>
    ''' Samples the foreground window while a tracked dialog is open. The first tick fires after 1
    ''' ms; each tick disables the timer while it works, records into mTrackApp, then re-arms it at
    ''' 10 ms, so ticks never overlap. The timer ticks through the message loop that ShowDialog
    ''' runs, and any exception is ignored, leaving the timer disabled for the rest of that dialog.
    ''' </summary>
    Private Sub mTrackAppTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTrackAppTimer.Tick
        Try
            mTrackAppTimer.Enabled = False
            ' mTrackApp is created once and reused by every later tracked dialog.
            If mTrackApp Is Nothing Then
                mTrackApp = New clsActiveApp
            End If
            mTrackApp.GetActiveApp(IxreriaManager.MyAppFormPtr())
            mTrackAppTimer.Interval = 10
            mTrackAppTimer.Enabled = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Resets the title to Nothing so the next message box resolves it again, and turns tracking
    ''' off.
    ''' </summary>
    Private Sub myMsgBox_Init()
        Try
            msMsgTitle = Nothing
            mbMsgTrackApp = False
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the title in three steps and caches the result in msMsgTitle: the MsgBox_SetTitle
    ''' text, else the script file's Title, else the file name without folder or extension, so a
    ''' script named Report.scr with no title shows Report. The cached value is returned trimmed.
    ''' </summary>
    Private Function myMsgBoxGetTitle() As String
        Try
            If String.IsNullOrWhiteSpace(msMsgTitle) Then
                msMsgTitle = mScriptFile.Title
                If String.IsNullOrWhiteSpace(msMsgTitle) Then
                    msMsgTitle = IO.Path.GetFileNameWithoutExtension(mScriptFile.ScriptFileName)
                End If
            End If
            Return msMsgTitle.Trim()
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' A blank value makes myMsgBoxGetTitle fall back again at the next dialog.
    ''' </summary>
    Private Function myMsgBoxSetTitle(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            msMsgTitle = c(0).ValueAsString()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Only the value 1 turns tracking on; 0, 2 or any other value turns it off.
    ''' </summary>
    Private Function myMsgBoxActivateLastApp(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            mbMsgTrackApp = (c(0).ValueAsInteger = 1)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Shows a one-button message over the manager's application form and always continues at the
    ''' next line. With tracking on, a timer records the foreground window while the dialog is open,
    ''' and after it closes the recorded owner and window titles are passed to ReturnToApp.
    ''' </summary>
    Private Function myMsgBoxOK(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(0).ValueAsString
            Dim mb As frmIxreriaScriptMsgBox = New frmIxreriaScriptMsgBox
            mb.SetupForOK(s, myMsgBoxGetTitle)
            If mbMsgTrackApp Then
                mTrackAppTimer = New Windows.Forms.Timer
                mTrackAppTimer.Interval = 1
                mTrackAppTimer.Enabled = True
            End If
            mb.ShowDialog(IxreriaManager.MyAppForm)
            If mbMsgTrackApp Then
                IxreriaManager.ReturnToApp(mTrackApp.ActiveOwnerTitle, mTrackApp.ActiveWindowTitle)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        Finally
            ' Finally disposes the timer on every path, a rethrown exception included, so no tick
            ' can run after the dialog is gone.
            If mTrackAppTimer IsNot Nothing Then
                mTrackAppTimer.Enabled = False
                mTrackAppTimer.Dispose()
                mTrackAppTimer = Nothing
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Chooses the next line from the button pressed, using the OK and Cancel targets set by
    ''' GotoOn. An unset target, or a close that is neither OK nor Cancel, continues at the next
    ''' line. Example: with the OK target at index 20 and no Cancel target, OK gives 20 and Cancel
    ''' gives LineNumber + 1.
    ''' </summary>
    Private Function myMsgBoxOKCancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iret As Integer = c.LineNumber + 1
        Try
            Dim s As String = c(0).ValueAsString
            Dim mb As frmIxreriaScriptMsgBox = New frmIxreriaScriptMsgBox
            mb.SetupForOKCancel(s, myMsgBoxGetTitle)
            If mbMsgTrackApp Then
                mTrackAppTimer = New Windows.Forms.Timer
                mTrackAppTimer.Interval = 1
                mTrackAppTimer.Enabled = True
            End If
            mb.ShowDialog(IxreriaManager.MyAppForm)
            If mb.IsOK Then
                iret = miGotoOn_OK
            ElseIf mb.IsCancel Then
                iret = miGotoOn_Cancel
            End If
            If iret < 0 Then
                iret = c.LineNumber + 1
            End If
            If mbMsgTrackApp Then
                IxreriaManager.ReturnToApp(mTrackApp.ActiveOwnerTitle, mTrackApp.ActiveWindowTitle)
            End If
            mb = Nothing
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        Finally
            If mTrackAppTimer IsNot Nothing Then
                mTrackAppTimer.Enabled = False
                mTrackAppTimer.Dispose()
                mTrackAppTimer = Nothing
            End If
        End Try
        Return iret
    End Function

    ''' <summary>
    ''' Works like myMsgBoxOKCancel but uses the Yes and No targets; the OK and Cancel targets take
    ''' no part here.
    ''' </summary>
    Private Function myMsgBoxYesNo(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iret As Integer = c.LineNumber + 1
        Try
            Dim s As String = c(0).ValueAsString
            Dim mb As frmIxreriaScriptMsgBox = New frmIxreriaScriptMsgBox
            mb.SetupForYesNo(s, myMsgBoxGetTitle)
            If mbMsgTrackApp Then
                mTrackAppTimer = New Windows.Forms.Timer
                mTrackAppTimer.Interval = 1
                mTrackAppTimer.Enabled = True
            End If
            mb.ShowDialog(IxreriaManager.MyAppForm)
            If mb.IsYes Then
                iret = miGotoOn_Yes
            ElseIf mb.IsNo Then
                iret = miGotoOn_No
            End If
            If iret < 0 Then
                iret = c.LineNumber + 1
            End If
            If mbMsgTrackApp Then
                IxreriaManager.ReturnToApp(mTrackApp.ActiveOwnerTitle, mTrackApp.ActiveWindowTitle)
            End If
            mb = Nothing
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        Finally
            If mTrackAppTimer IsNot Nothing Then
                mTrackAppTimer.Enabled = False
                mTrackAppTimer.Dispose()
                mTrackAppTimer = Nothing
            End If
        End Try
        Return iret
    End Function

    ''' <summary>
    ''' Three-way form: Yes and No use their own targets, while Cancel uses the same Cancel target
    ''' as the OK/Cancel dialogs.
    ''' </summary>
    Private Function myMsgBoxYesNoCancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iret As Integer = c.LineNumber + 1
        Try
            Dim s As String = c(0).ValueAsString
            Dim mb As frmIxreriaScriptMsgBox = New frmIxreriaScriptMsgBox
            mb.SetupForYesNoCancel(s, myMsgBoxGetTitle)
            If mbMsgTrackApp Then
                mTrackAppTimer = New Windows.Forms.Timer
                mTrackAppTimer.Interval = 1
                mTrackAppTimer.Enabled = True
            End If
            mb.ShowDialog(IxreriaManager.MyAppForm)
            If mb.IsYes Then
                iret = miGotoOn_Yes
            ElseIf mb.IsNo Then
                iret = miGotoOn_No
            ElseIf mb.IsCancel Then
                iret = miGotoOn_Cancel
            End If
            If iret < 0 Then
                iret = c.LineNumber + 1
            End If
            If mbMsgTrackApp Then
                IxreriaManager.ReturnToApp(mTrackApp.ActiveOwnerTitle, mTrackApp.ActiveWindowTitle)
            End If
            mb = Nothing
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        Finally
            If mTrackAppTimer IsNot Nothing Then
                mTrackAppTimer.Enabled = False
                mTrackAppTimer.Dispose()
                mTrackAppTimer = Nothing
            End If
        End Try
        Return iret
    End Function

#End Region ' MsgBox

#Region "InputBox"

    ''' <summary>
    ''' Resets the input title and tracking flag, like myMsgBox_Init does for message boxes.
    ''' </summary>
    Private Sub myInputBox_Init()
        Try
            msInputTitle = Nothing
            mbInputTrackApp = False
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same fallback chain as myMsgBoxGetTitle but cached separately in msInputTitle, so message
    ''' and input dialogs can carry different titles.
    ''' </summary>
    Private Function myInputBoxGetTitle() As String
        Try
            If String.IsNullOrWhiteSpace(msInputTitle) Then
                msInputTitle = mScriptFile.Title
                If String.IsNullOrWhiteSpace(msInputTitle) Then
                    msInputTitle = IO.Path.GetFileNameWithoutExtension(mScriptFile.ScriptFileName)
                End If
            End If
            Return msInputTitle.Trim()
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' A blank value makes myInputBoxGetTitle fall back again at the next input box.
    ''' </summary>
    Private Function myInputBoxSetTitle(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            msInputTitle = c(0).ValueAsString()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' As for message boxes, only the value 1 turns tracking on.
    ''' </summary>
    Private Function myInputActivateLastApp(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            mbInputTrackApp = (c(0).ValueAsInteger = 1)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' The prompt text is c(0), and c(1) is both the default text and the variable that receives
    ''' the answer. Branching follows the OK and Cancel targets shared with the message boxes, with
    ''' -1 or any other close falling through to the next line.
    ''' </summary>
    Private Function myInputBoxOKCancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iret As Integer = c.LineNumber + 1
        Try
            Dim s As String = c(0).ValueAsString
            Dim mb As frmIxreriaScriptInputBox = New frmIxreriaScriptInputBox
            ' The variable's current value is the default text. It is overwritten only on OK,
            ' so Cancel leaves it as it was.
            mb.SetupForOKCancel(s, myInputBoxGetTitle, c(1).ValueAsString)
            If mbInputTrackApp Then
                mTrackAppTimer = New Windows.Forms.Timer
                mTrackAppTimer.Interval = 1
                mTrackAppTimer.Enabled = True
            End If
            mb.ShowDialog()
            If mb.IsOK Then
                iret = miGotoOn_OK
                c(1).SetValue(mb.InputResult)
            ElseIf mb.IsCancel Then
                iret = miGotoOn_Cancel
            End If
            If iret < 0 Then
                iret = c.LineNumber + 1
            End If
            If mbInputTrackApp Then
                IxreriaManager.ReturnToApp(mTrackApp.ActiveOwnerTitle, mTrackApp.ActiveWindowTitle)
            End If
            mb = Nothing
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        Finally
            If mTrackAppTimer IsNot Nothing Then
                mTrackAppTimer.Enabled = False
                mTrackAppTimer.Dispose()
                mTrackAppTimer = Nothing
            End If
        End Try
        Return iret
    End Function

    ''' <summary>
    ''' Same flow as myInputBoxOKCancel but the dialog is set up through SetupForMultiOKCancel; the
    ''' answer again replaces c(1) only on OK.
    ''' </summary>
    Private Function myInputBoxMultiOKCancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iret As Integer = c.LineNumber + 1
        Try
            Dim s As String = c(0).ValueAsString
            Dim mb As frmIxreriaScriptInputBox = New frmIxreriaScriptInputBox
            mb.SetupForMultiOKCancel(s, myInputBoxGetTitle, c(1).ValueAsString)
            If mbInputTrackApp Then
                mTrackAppTimer = New Windows.Forms.Timer
                mTrackAppTimer.Interval = 1
                mTrackAppTimer.Enabled = True
            End If
            mb.ShowDialog()
            If mb.IsOK Then
                iret = miGotoOn_OK
                c(1).SetValue(mb.InputResult)
            ElseIf mb.IsCancel Then
                iret = miGotoOn_Cancel
            End If
            If iret < 0 Then
                iret = c.LineNumber + 1
            End If
            If mbInputTrackApp Then
                IxreriaManager.ReturnToApp(mTrackApp.ActiveOwnerTitle, mTrackApp.ActiveWindowTitle)
            End If
            mb = Nothing
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        Finally
            If mTrackAppTimer IsNot Nothing Then
                mTrackAppTimer.Enabled = False
                mTrackAppTimer.Dispose()
                mTrackAppTimer = Nothing
            End If
        End Try
        Return iret
    End Function

#End Region ' InputBox

#Region "Equation-Level Commands"

    ''' <summary>
    ''' Jumps to the label when c(1) equals c(2), otherwise continues. The type of c(1) decides how
    ''' both are read: integer, string or double. Any other type throws before the test, so with
    ''' error handling on the line counts as not matched.
    ''' </summary>
    Private Function myGotoIf_Equal(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1
        Try
            Dim domatch As Boolean = False
            With c(1)
                If .IsInteger Then
                    domatch = (.ValueAsInteger = c(2).ValueAsInteger)
                ElseIf .IsString Then
                    ' Visual Basic string = follows the project's Option Compare setting; under
                    ' the default binary setting "abc" and "ABC" are not equal.
                    domatch = (.ValueAsString = c(2).ValueAsString)
                ElseIf .IsDouble Then
                    domatch = (.ValueAsDouble = c(2).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
            If domatch Then
                iline = c.ParamLabelPointer.LineIndex
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline
    End Function

    ''' <summary>
    ''' Mirror of myGotoIf_Equal with the test inverted; an unsupported type still throws before the
    ''' test, so it falls through rather than jumping.
    ''' </summary>
    Private Function myGotoIf_NotEqual(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1
        Try
            Dim domatch As Boolean = False
            With c(1)
                If .IsInteger Then
                    domatch = (.ValueAsInteger <> c(2).ValueAsInteger)
                ElseIf .IsString Then
                    domatch = (.ValueAsString <> c(2).ValueAsString)
                ElseIf .IsDouble Then
                    domatch = (.ValueAsDouble <> c(2).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
            If domatch Then
                iline = c.ParamLabelPointer.LineIndex
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline
    End Function

    ''' <summary>
    ''' Same dispatch on the type of c(1). For strings, &gt; follows Option Compare; with the
    ''' default binary setting "b" &gt; "B" holds, because lowercase letters have higher character
    ''' codes than uppercase ones.
    ''' </summary>
    Private Function myGotoIf_GT(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1
        Try
            Dim domatch As Boolean = False
            With c(1)
                If .IsInteger Then
                    domatch = (.ValueAsInteger > c(2).ValueAsInteger)
                ElseIf .IsString Then
                    domatch = (.ValueAsString > c(2).ValueAsString)
                ElseIf .IsDouble Then
                    domatch = (.ValueAsDouble > c(2).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
            If domatch Then
                iline = c.ParamLabelPointer.LineIndex
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline
    End Function

    ''' <summary>
    ''' Inclusive form of myGotoIf_GT: 5 and 5 jump here, while myGotoIf_GT would continue.
    ''' </summary>
    Private Function myGotoIf_GTE(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1
        Try
            Dim domatch As Boolean = False
            With c(1)
                If .IsInteger Then
                    domatch = (.ValueAsInteger >= c(2).ValueAsInteger)
                ElseIf .IsString Then
                    domatch = (.ValueAsString >= c(2).ValueAsString)
                ElseIf .IsDouble Then
                    domatch = (.ValueAsDouble >= c(2).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
            If domatch Then
                iline = c.ParamLabelPointer.LineIndex
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline
    End Function

    ''' <summary>
    ''' Jumps when c(1) is smaller than c(2): integers 3 and 7 jump, 7 and 3 continue.
    ''' </summary>
    Private Function myGotoIf_LT(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1
        Try
            Dim domatch As Boolean = False
            With c(1)
                If .IsInteger Then
                    domatch = (.ValueAsInteger < c(2).ValueAsInteger)
                ElseIf .IsString Then
                    domatch = (.ValueAsString < c(2).ValueAsString)
                ElseIf .IsDouble Then
                    domatch = (.ValueAsDouble < c(2).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
            If domatch Then
                iline = c.ParamLabelPointer.LineIndex
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline
    End Function

    ''' <summary>
    ''' Inclusive form of the less-than test. For doubles, a NaN on either side makes every
    ''' comparison false, so the line continues.
    ''' </summary>
    Private Function myGotoIf_LTE(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iline As Integer = c.LineNumber + 1
        Try
            Dim domatch As Boolean = False
            With c(1)
                If .IsInteger Then
                    domatch = (.ValueAsInteger <= c(2).ValueAsInteger)
                ElseIf .IsString Then
                    domatch = (.ValueAsString <= c(2).ValueAsString)
                ElseIf .IsDouble Then
                    domatch = (.ValueAsDouble <= c(2).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
            If domatch Then
                iline = c.ParamLabelPointer.LineIndex
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try

        Return iline
    End Function

    ''' <summary>
    ''' Copies c(1) into c(0), reading c(1) in c(0)'s current type, so the target's type decides the
    ''' conversion: an integer target reads c(1) through ValueAsInteger even when c(1) holds text.
    ''' </summary>
    Private Function myEquation_Assign(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            With c(0)
                If .IsInteger Then
                    .SetValue(c(1).ValueAsInteger)
                ElseIf .IsString Then
                    .SetValue(c(1).ValueAsString)
                ElseIf .IsDouble Then
                    .SetValue(c(1).ValueAsDouble)
                Else
                    Throw New Exception("Invalid parameter type")
                End If
            End With
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Joins the text forms of both sources, so 12 and 34 give "1234" whatever their types.
    ''' </summary>
    Private Function myEquation_Concat(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString & c(2).ValueAsString)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Arithmetic runs in Double whatever the operand types, so 2 and 3 give 5.0; how it is stored
    ''' depends on c(0).SetValue with a Double argument.
    ''' </summary>
    Private Function myEquation_Add(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsDouble + c(2).ValueAsDouble)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Computes c(1) minus c(2) in Double; the order matters, so 10 and 4 give 6.
    ''' </summary>
    Private Function myEquation_Subtract(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsDouble - c(2).ValueAsDouble)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Double product: 2.5 and 4 give 10.
    ''' </summary>
    Private Function myEquation_Multiply(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsDouble * c(2).ValueAsDouble)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Floating division, so 7 and 2 give 3.5. Dividing by zero does not throw in Double
    ''' arithmetic; it yields positive or negative infinity, or NaN for 0 / 0, and that value is
    ''' stored.
    ''' </summary>
    Private Function myEquation_Divide(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsDouble / c(2).ValueAsDouble)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Integer division with \ truncates toward zero: 7 and 2 give 3, -7 and 2 give -3. A zero
    ''' divisor throws DivideByZeroException, which error handling can swallow, leaving c(0)
    ''' unchanged.
    ''' </summary>
    Private Function myEquation_IntDivide(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsInteger \ c(2).ValueAsInteger)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' Equation

#Region "String"

    ''' <summary>
    ''' Stores the first c(2) characters of c(1) in c(0); a count of zero or less gives an empty
    ''' string, and "Hello" with 2 gives "He".
    ''' </summary>
    Private Function myString_Left(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim i As Integer = c(2).ValueAsInteger
            Dim s As String = c(1).ValueAsString
            If i <= 0 Then
                s = ""
            Else
                s = s.Substring(0, i)
            End If
            c(0).SetValue(s)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores the last c(2) characters; a count at or beyond the length keeps the whole string, so
    ''' "Hello" with 3 gives "llo" and with 10 gives "Hello".
    ''' </summary>
    Private Function myString_Right(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim i As Integer = c(2).ValueAsInteger
            Dim s As String = c(1).ValueAsString
            If i <= 0 Then
                s = ""
            ElseIf i < s.Length Then
                s = s.Substring(s.Length - i)
            End If
            c(0).SetValue(s)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Zero-based start c(2) and length c(3). Length 0, a negative start, or a start at or past the
    ''' end give an empty string; a negative length or one that runs past the end takes the rest.
    ''' With "Hello": start 1, length 3 gives "ell"; start 3, length 10 gives "lo"; start 2, length
    ''' -1 gives "llo".
    ''' </summary>
    Private Function myString_SubString(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim istart As Integer = c(2).ValueAsInteger
            Dim ilength As Integer = c(3).ValueAsInteger
            Dim s As String = c(1).ValueAsString
            If ilength = 0 OrElse istart < 0 OrElse istart >= s.Length Then
                s = ""
            ElseIf ilength < 0 OrElse (istart + ilength) > s.Length Then
                s = s.Substring(istart)
            Else
                s = s.Substring(istart, ilength)
            End If
            c(0).SetValue(s)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores the character count of c(1)'s text as a number; an empty string gives 0.
    ''' </summary>
    Private Function myString_Length(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString.Length)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores the zero-based position of c(2) in c(1), or -1 when it is absent, rather than a
    ''' true/false flag: "Hello" and "ll" give 2. String.IndexOf with a string argument compares
    ''' with the current culture, and an empty search string gives 0.
    ''' </summary>
    Private Function myString_Contains(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            Dim z As String = c(2).ValueAsString
            c(0).SetValue(s.IndexOf(z))
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Case-insensitive form using the current culture: "Hello" and "LL" give 2.
    ''' </summary>
    Private Function myString_ContainsI(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            Dim z As String = c(2).ValueAsString
            c(0).SetValue(s.IndexOf(z, StringComparison.CurrentCultureIgnoreCase))
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Follows the same position convention as the Contains commands: 0, where a prefix starts, on
    ''' a match and -1 otherwise, so a script can test every one of these with GotoIf against -1.
    ''' </summary>
    Private Function myString_StartsWith(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            Dim z As String = c(2).ValueAsString
            If s.StartsWith(z) Then
                c(0).SetValue(0)
            Else
                c(0).SetValue(-1)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Case-insensitive prefix test using the current culture: "Hello" and "he" give 0.
    ''' </summary>
    Private Function myString_StartsWithI(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            Dim z As String = c(2).ValueAsString
            If s.StartsWith(z, StringComparison.CurrentCultureIgnoreCase) Then
                c(0).SetValue(0)
            Else
                c(0).SetValue(-1)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' On a match, stores where the suffix begins, the length of c(1) minus the length of c(2):
    ''' "Hello" and "lo" give 3. No match gives -1.
    ''' </summary>
    Private Function myString_EndsWith(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            Dim z As String = c(2).ValueAsString
            If s.EndsWith(z) Then
                c(0).SetValue(s.Length - z.Length)
            Else
                c(0).SetValue(-1)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Case-insensitive suffix test using the current culture: "Hello" and "LO" give 3.
    ''' </summary>
    Private Function myString_EndsWithI(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            Dim z As String = c(2).ValueAsString
            If s.EndsWith(z, StringComparison.CurrentCultureIgnoreCase) Then
                c(0).SetValue(s.Length - z.Length)
            Else
                c(0).SetValue(-1)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' ToUpper and ToLower without arguments use the current culture's casing rules.
    ''' </summary>
    Private Function myString_ToUpper(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString.ToUpper)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myString_ToLower(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString.ToLower)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' StrConv with ProperCase capitalises the first letter of each word and lowercases the rest,
    ''' so "hELLO wORLD" becomes "Hello World".
    ''' </summary>
    Private Function myString_ToProper(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(StrConv(c(1).ValueAsString, VbStrConv.ProperCase))
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' c(1) is a character code and c(2) a repeat count: 65 with 3 gives "AAA". A count of 1, 0 or
    ''' below still gives a single character.
    ''' </summary>
    Private Function myString_Chr(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim i As Integer = c(2).ValueAsInteger
            If i > 1 Then
                c(0).SetValue(StrDup(i, Chr(c(1).ValueAsInteger)))
            Else
                c(0).SetValue(Chr(c(1).ValueAsInteger).ToString())
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores the code of the first character via Asc, which maps through the current code page, so
    ''' "ABC" gives 65; an empty string stores 0.
    ''' </summary>
    Private Function myString_Ansi(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString
            If s.Length = 0 Then
                c(0).SetValue(0)
            Else
                c(0).SetValue(Asc(s.Chars(0)))
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' String.Trim removes all leading and trailing white space, tabs and line breaks included, not
    ''' only spaces.
    ''' </summary>
    Private Function myString_Trim(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString.Trim())
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' TrimStart removes white space from the start only, so "  a  " becomes "a  ".
    ''' </summary>
    Private Function myString_LTrim(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString.TrimStart())
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' TrimEnd removes white space from the end only, so "  a  " becomes "  a".
    ''' </summary>
    Private Function myString_RTrim(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(c(1).ValueAsString.TrimEnd())
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Looks for c(1) in c(2) split on the first character of c(3), and stores the zero-based index
    ''' of the first match in c(0), or -1. c(4) picks the test: 1 starts with, 2 contains, 3 ends
    ''' with, anything else equals, all ignoring case. Example: "gre" in "Red;Green;Blue" with ";"
    ''' and test 1 gives 1.
    ''' </summary>
    Private Function myFindList(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer = -1

            Dim sFind As String = c(1).ValueAsString
            Dim sList As String = c(2).ValueAsString
            Dim sSplit As String = c(3).ValueAsString
            Dim iOper As Integer = c(4).ValueAsInteger
            Dim sKeys As String = c(5).ValueAsString
            Dim sDownArrows As String = c(6).ValueAsString
            Dim bSendKeysLit As Boolean = (c(7).ValueAsInteger <> 0)

            ' An empty search text, list or separator skips the search and stores -1. Only the
            ' first character of c(3) splits, so ";," splits on ";" alone.
            If Not String.IsNullOrEmpty(sFind) AndAlso Not String.IsNullOrEmpty(sList) AndAlso Not String.IsNullOrEmpty(sSplit) Then
                Dim ilist() As String = sList.Split(sSplit(0))
                For i As Integer = 0 To ilist.GetUpperBound(0)
                    Select Case iOper
                        Case 1 'Starts With
                            If ilist(i).StartsWith(sFind, StringComparison.OrdinalIgnoreCase) Then
                                iret = i
                            End If
                        Case 2 'Contains
                            ' Contains upper-cases both sides to ignore case, while the other
                            ' three tests use ordinal ignore-case comparison.
                            If ilist(i).ToUpper.Contains(sFind.ToUpper()) Then
                                iret = i
                            End If
                        Case 3 'Ends With
                            If ilist(i).EndsWith(sFind, StringComparison.OrdinalIgnoreCase) Then
                                iret = i
                            End If
                        Case Else 'Equals
                            If sFind.Equals(ilist(i), StringComparison.OrdinalIgnoreCase) Then
                                iret = i
                            End If
                    End Select
                    ' The first match wins; later items are never tested.
                    If iret >= 0 Then
                        Exit For
                    End If
                Next
            End If

            ' On a match, c(5) is sent once and c(6) is then sent iret times through the repeat
            ' path, so a match at index 2 sends c(6) twice and a match at index 0 sends it not at
            ' all. Both strings go through mySendKeys_Helper, so {VAR name} substitution applies
            ' to them.
            If iret >= 0 Then
                If Not String.IsNullOrEmpty(sKeys) Then
                    mySendKeys_Helper(sKeys, bSendKeysLit, 1, False, False)
                End If
                If Not String.IsNullOrEmpty(sDownArrows) AndAlso iret > 0 Then
                    mySendKeys_Helper(sDownArrows, bSendKeysLit, iret, False, True)
                End If
            End If

            ' c(0) is written whether or not a match was found, so a failed search leaves -1
            ' there.
            c(0).SetValue(iret)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' String

#Region "Clipboard"

    ''' <summary>
    ''' Stores the clipboard's text in c(0); Clipboard.GetText returns an empty string when the
    ''' clipboard holds no text.
    ''' </summary>
    Private Function myClipboard_Get(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(System.Windows.Forms.Clipboard.GetText())
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myClipboard_Set(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            ' Clipboard.SetText throws for an empty string or Nothing, so an empty c(0) is an
            ' error unless error handling is on.
            System.Windows.Forms.Clipboard.SetText(c(0).ValueAsString())
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' Clipboard

#Region "Sound"

    ''' <summary>
    ''' Each sound command plays one Windows system sound and continues at the next line; the sound
    ''' chosen is the only difference among these five handlers.
    ''' </summary>
    Private Function mySound_Asterisk(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Asterisk)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function mySound_Beep(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function mySound_Exclamation(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function mySound_Hand(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function mySound_Question(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Question)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' Sound

#Region "File & Path"

    ''' <summary>
    ''' Stores 1 when c(1) names an existing file and 0 otherwise; a blank path gives 0 without
    ''' touching the file system. File.Exists returns False for a folder, so a directory path gives
    ''' 0 here and 1 in myPathExists.
    ''' </summary>
    Private Function myFileExists(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString()
            If String.IsNullOrWhiteSpace(s) Then
                c(0).SetValue(0)
            Else
                If IO.File.Exists(s) Then
                    c(0).SetValue(1)
                Else
                    c(0).SetValue(0)
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Folder counterpart of myFileExists; Directory.Exists returns False for a file path, and a
    ''' blank path gives 0.
    ''' </summary>
    Private Function myPathExists(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = c(1).ValueAsString()
            If String.IsNullOrWhiteSpace(s) Then
                c(0).SetValue(0)
            Else
                If IO.Directory.Exists(s) Then
                    c(0).SetValue(1)
                Else
                    c(0).SetValue(0)
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' File

#Region "Keyboard"

    ''' <summary>
    ''' Blocks for c(0) seconds, capped at 10: 2.5 waits 2500 ms and 25 waits 10000 ms. Zero or a
    ''' negative value returns at once. The thread sleeps, so nothing else on it runs during the
    ''' wait.
    ''' </summary>
    Private Function myDelay(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As Double = c(0).ValueAsDouble()
            If s > 0.0 Then
                If s > 10.0 Then
                    s = 10.0
                End If
                System.Threading.Thread.Sleep(CInt(s * 1000))
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' c(0) is the key string and a nonzero c(1) waits for the keys to be processed. The count c(2)
    ''' is read only in repeat mode; otherwise the keys are sent once.
    ''' </summary>
    Private Function mySendKeys(ByRef c As IxreriaScriptCodeLine, ByVal bLiteral As Boolean, ByVal bRepeat As Boolean) As Integer
        Try
            Dim sKeys As String = c(0).ValueAsString()
            Dim bWait As Boolean = (c(1).ValueAsInteger() <> 0)
            Dim iRepeat As Integer = 1
            If bRepeat Then
                iRepeat = c(2).ValueAsInteger
            End If
            mySendKeys_Helper(sKeys, bWait, iRepeat, bLiteral, bRepeat)

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Expands variables, optionally escapes special characters, then sends. Each {VAR name} whose
    ''' name is a known script variable is replaced by its text, so "Hi {VAR who}!" with who set to
    ''' Ann becomes "Hi Ann!". The match on "{VAR " ignores case, and unknown or empty names stay in
    ''' the string as written.
    ''' </summary>
    Private Sub mySendKeys_Helper(ByVal sKeys As String, ByVal bWait As Boolean, ByVal iRepeat As Integer, ByVal bLiteral As Boolean, bRepeat As Boolean)
        Dim iVarStart As Integer
        Try
            iVarStart = sKeys.IndexOf("{VAR ", iVarStart, StringComparison.CurrentCultureIgnoreCase)
            ' At most 100 placeholders are examined, which bounds the loop even if the string
            ' keeps producing matches.
            Dim iLoopCount As Integer = 100
            While iVarStart >= 0 And iLoopCount > 0
                iLoopCount -= 1
                Dim iVarEnd As Integer = sKeys.IndexOf("}", iVarStart)
                ' IndexOf gives -1 when there is no closing brace after the opening text, which
                ' ends the scan.
                If iVarEnd <= iVarStart Then
                    iVarStart = -1
                Else
                    ' For "{VAR }" the brace sits at or before iVarStart + 5, so there is no name
                    ' and the scan skips past the brace.
                    If iVarEnd <= iVarStart + 5 Then
                        iVarStart = iVarEnd
                    Else
                        Dim sVarName As String = sKeys.Substring(iVarStart + 5, iVarEnd - iVarStart - 5)
                        If mScriptCompiler.ScriptVariables.IsKeyValid(sVarName) Then
                            Dim sVarValue As String = mScriptCompiler.ScriptVariables.ItemByKey(sVarName).ValueAsString
                            sKeys = sKeys.Substring(0, iVarStart) & sVarValue & sKeys.Substring(iVarEnd + 1)
                            ' Resuming after the inserted value means text inside a variable's
                            ' value is never expanded again, even if it contains {VAR ...}.
                            iVarStart = iVarStart + sVarValue.Length
                        Else
                            iVarStart = iVarEnd
                        End If
                    End If
                    ' IndexOf throws for a start index beyond the string's length, so the scan
                    ' ends here instead.
                    If iVarStart < sKeys.Length Then
                        iVarStart = sKeys.IndexOf("{VAR ", iVarStart, StringComparison.CurrentCultureIgnoreCase)
                    Else
                        iVarStart = -1
                    End If
                End If
            End While

            ' Wraps each of %, ^, +, { and } in braces so SendKeys types it as text. Placeholders
            ' Chr(1) to Chr(5) are used first so the braces added for one character are not
            ' escaped again by a later Replace: "50%+{x}" becomes "50{%}{+}{{}x{}}".
            If bLiteral Then
                sKeys = sKeys. _
                            Replace("%"c, Chr(1)). _
                            Replace("^"c, Chr(2)). _
                            Replace("+"c, Chr(3)). _
                            Replace("{"c, Chr(4)). _
                            Replace("}"c, Chr(5)). _
                            Replace(Chr(1), "{%}"). _
                            Replace(Chr(2), "{^}"). _
                            Replace(Chr(3), "{+}"). _
                            Replace(Chr(4), "{{}"). _
                            Replace(Chr(5), "{}}")
            End If
            ' If Caps Lock is on, a {CAPSLOCK} key is sent first, which toggles it off, and it
            ' stays off afterward. In repeat mode it goes once before the loop; otherwise it is
            ' joined to the same SendKeys call.
            If bRepeat Then
                If My.Computer.Keyboard.CapsLock = True Then
                    My.Computer.Keyboard.SendKeys("{CAPSLOCK}", bWait)
                End If
                ' A repeat count of 0 or below runs the loop zero times, so nothing but the Caps
                ' Lock toggle is sent.
                For i As Integer = 1 To iRepeat
                    My.Computer.Keyboard.SendKeys(sKeys, bWait)
                Next
            Else
                If My.Computer.Keyboard.CapsLock = True Then
                    My.Computer.Keyboard.SendKeys("{CAPSLOCK}" & sKeys, bWait)
                Else
                    My.Computer.Keyboard.SendKeys(sKeys, bWait)
                End If
            End If

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
    End Sub

#End Region ' Keyboard


#Region "Application"

    ''' <summary>
    ''' Stores 1 when the finder locates c(1) and 0 otherwise. FindAppByExe returns 0 when the
    ''' search itself ran, with AppIsFound telling whether the app was found; a nonzero return
    ''' throws with the finder's description only when error handling is off, and with it on the
    ''' result stays 0.
    ''' </summary>
    Private Function myAppIsRunning(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(0)
            Dim sApp As String = c(1).ValueAsString()
            Dim af As New AccAppFinder
            If af.FindAppByExe(sApp, False) = 0 Then
                If af.AppIsFound Then
                    c(0).SetValue(1)
                End If
            ElseIf mbOnErrorGo = False Then
                Throw New Exception("Error in AppIsRunning: " & af.ErrorDescription)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Uses the same finder with True as the second argument; a nonzero return raises an error only
    ''' while error handling is off.
    ''' </summary>
    Private Function myAppActivate(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim sApp As String = c(0).ValueAsString()
            Dim af As New AccAppFinder
            If af.FindAppByExe(sApp, True) <> 0 AndAlso mbOnErrorGo = False Then
                Throw New Exception("Error in AppActivate: " & af.ErrorDescription)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Starts c(1) with arguments c(2) through clsShellExec3 and stores 1 once ShellExecuteOpen2
    ''' returns without throwing; a blank c(1) stores 0 and starts nothing. A thrown exception
    ''' leaves the 0 stored at the top when error handling is on.
    ''' </summary>
    Private Function myAppLaunch(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue(0)
            Dim sExec As String = c(1).ValueAsString()
            If Not String.IsNullOrWhiteSpace(sExec) Then
                Dim sSwitches As String = c(2).ValueAsString()
                Dim se As New clsShellExec3()
                se.ShellExecuteOpen2(sExec, sSwitches, "")
                c(0).SetValue(1)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Passes the titles held in ActiveApp to ReturnToApp; when the caller set no ActiveApp,
    ''' nothing happens.
    ''' </summary>
    Private Function myAppLastActivate(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            If ActiveApp IsNot Nothing Then
                IxreriaManager.ReturnToApp(ActiveApp.ActiveOwnerTitle, ActiveApp.ActiveWindowTitle)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' Application

#Region "Phone Book Manager"

    ''' <summary>
    ''' Stores 1 or 0 from IxreriaManager.IsPBRunning, so scripts can test it with GotoIf.
    ''' </summary>
    Private Function myPBIsRunning(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            If IxreriaManager.IsPBRunning Then
                c(0).SetValue(1)
            Else
                c(0).SetValue(0)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Compares PBStatus() with "NORMAL" using the Visual Basic = operator; any other status, an
    ''' empty one included, stores 0.
    ''' </summary>
    Private Function myPBIsNormal(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            If IxreriaManager.PBStatus() = "NORMAL" Then
                c(0).SetValue(1)
            Else
                c(0).SetValue(0)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Brings the PB application forward through the manager and continues at the next line.
    ''' </summary>
    Private Function myPBActivate(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.SwitchToPB()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' StartPB's Boolean result becomes 1 or 0 in c(0).
    ''' </summary>
    Private Function myPBLaunch(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            If IxreriaManager.StartPB(False, True) Then
                c(0).SetValue(1)
            Else
                c(0).SetValue(0)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' ExecuteAPIToPBCleanResult returns 0 on success with the reply in s; on failure with error
    ''' handling on, c(0) keeps its earlier value.
    ''' </summary>
    Private Function myPBVersion(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = ""
            If IxreriaManager.ExecuteAPIToPBCleanResult("MISC VERSION", s) <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the phone book version.")
                End If
            Else
                c(0).SetValue(s)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same pattern as myPBVersion, sending the MISC REVISION command.
    ''' </summary>
    Private Function myPBRevision(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim s As String = ""
            If IxreriaManager.ExecuteAPIToPBCleanResult("MISC REVISION", s) <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the phone book revision.")
                End If
            Else
                c(0).SetValue(s)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' The three window-state commands send a fixed API string and discard its reply and status, so
    ''' they never branch or fail on a bad reply; only an exception reaches the error handling.
    ''' </summary>
    Private Function myPBScreenMinimize(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.ExecuteAPIToPBIgnoreResult("MISC MINIMIZE")
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myPBScreenMaximize(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.ExecuteAPIToPBIgnoreResult("MISC MAXIMIZE")
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myPBScreenRegular(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.ExecuteAPIToPBIgnoreResult("MISC NORMAL")
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores -1 first, so a failed call leaves -1 in c(0) when error handling is on. Val reads the
    ''' leading number of the reply and gives 0 when there is none: "12" gives 12, "abc" gives 0. A
    ''' negative count is replaced by -1.
    ''' </summary>
    Private Function myPB_SR_Count(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer = -1
            c(0).SetValue(iret)
            Dim res As String = ""
            If IxreriaManager.ExecuteAPIToPBCleanResult("GETSR NUM 1", res) <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the search result count.")
                End If
            Else
                iret = CInt(Val(res))
                If iret < 0 Then
                    iret = -1
                    If mbOnErrorGo = False Then
                        Throw New Exception("The search result count is invalid.")
                    End If
                End If
            End If
            c(0).SetValue(iret)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Converts the 1-based entry number in the reply to a zero-based index: "1" gives 0 and "0"
    ''' gives -1. -2 marks a failed call or a negative reply, so scripts can tell it apart from the
    ''' -1 that a reply of 0 produces.
    ''' </summary>
    Private Function myPB_SR_Index(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer = -2
            c(0).SetValue(iret)
            Dim res As String = ""
            If IxreriaManager.ExecuteAPIToPBCleanResult("GETSR ENTRY 1", res) <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the selected contact index.")
                End If
            Else
                iret = CInt(Val(res))
                If iret < 0 Then
                    iret = -2
                    If mbOnErrorGo = False Then
                        Throw New Exception("The selected contact index is invalid.")
                    End If
                Else
                    iret = iret - 1
                End If
            End If
            c(0).SetValue(iret)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' MOVE TOP, MOVE NEXT and MOVE PREV send a fixed command with the reply ignored and always
    ''' continue at the next line.
    ''' </summary>
    Private Function myPB_SR_MoveTop(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.ExecuteAPIToPBIgnoreResult("MOVE TOP")
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myPB_SR_MoveNext(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.ExecuteAPIToPBIgnoreResult("MOVE NEXT")
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myPB_SR_MovePrev(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            IxreriaManager.ExecuteAPIToPBIgnoreResult("MOVE PREV")
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' Phone Book Manager

#Region "PB Contact"

    ''' <summary>
    ''' Sends LOADENTRY only after GETSR ENTRY 1 reports a positive number; a failed call and a
    ''' value of 0 or below raise different messages and skip the load. Unlike most ignore-result
    ''' calls, the return code of LOADENTRY is checked here.
    ''' </summary>
    Private Function myPBContact_LoadActive(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim res As String = ""
            If IxreriaManager.ExecuteAPIToPBCleanResult("GETSR ENTRY 1", res) <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to load the contact.")
                End If
            ElseIf Val(res) <= 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("No contact is selected.")
                End If
            Else
                If IxreriaManager.ExecuteAPIToPBIgnoreResult("LOADENTRY") <> 0 Then
                    If mbOnErrorGo = False Then
                        Throw New Exception("Unable to load the contact.")
                    End If
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores the GETNAME ENTRYID reply in c(0) unchanged; on failure with error handling on, c(0)
    ''' keeps its earlier value.
    ''' </summary>
    Private Function myPBContact_GetEid(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim res As String = ""
            If IxreriaManager.ExecuteAPIToPBCleanResult("GETNAME ENTRYID", res) <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the contact eid.")
                End If
            Else
                c(0).SetValue(res)
            End If

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Fills c(0) to c(6) with the replies for TITLE, FIRST, MIDDLE, LAST, POST, NICKRAW and
    ''' COMPANY, in that order. The first failing call stops the loop; slots already written keep
    ''' their new values and the rest keep their old ones.
    ''' </summary>
    Private Function myPBContact_GetNameByPart(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim names() As String = {"TITLE", "FIRST", "MIDDLE", "LAST", "POST", "NICKRAW", "COMPANY"}
            For i As Integer = 0 To names.GetUpperBound(0)
                iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETNAME " & names(i), res)
                If iret <> 0 Then
                    Exit For
                Else
                    c(i).SetValue(res)
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the contact name by parts.")
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' c(1) picks the format: 0 FULL NAME, 1 FIRST LAST, 2 TITLE FIRST LAST, 3 LAST, FIRST. Any
    ''' other value sends no call, so errnum stays 0 and c(0) gets an empty string. c(0) is cleared
    ''' first, so a failed call with error handling on leaves it empty.
    ''' </summary>
    Private Function myPBContact_GetNameFormat(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim errnum As Integer = 0
            Dim teststr As String = ""
            Dim apicmd As String = ""
            Dim strips As Boolean = False
            c(0).SetValue("")
            Select Case c(1).ValueAsInteger()
                Case 0 'FULL
                    apicmd = "FULL NAME"
                Case 1 'First Last
                    apicmd = "FIRST LAST"
                Case 2 'Title First Last
                    apicmd = "TITLE FIRST LAST"
                Case 3 'Last, First
                    apicmd = "LAST, FIRST"
                    strips = True
            End Select
            If Not String.IsNullOrWhiteSpace(apicmd) Then
                errnum = IxreriaManager.ExecuteAPIToPBCleanResult("GETNAME " & apicmd, teststr)
            End If
            If errnum = 0 Then
                ' For the LAST, FIRST format, one dangling comma is removed when a part is
                ' missing: ", Ann" becomes "Ann" after the trim, and "Lee," becomes "Lee". A
                ' leading comma is checked first, so only one side is stripped.
                If strips Then
                    If teststr.StartsWith(",") Then
                        teststr = teststr.Substring(1)
                    ElseIf teststr.EndsWith(",") Then
                        teststr = teststr.Substring(0, teststr.Length - 1)
                    End If
                End If
                c(0).SetValue(teststr.Trim)
            Else
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the contact name format.")
                End If
            End If

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stores the mailing block in c(0): the full name, then each non-blank address part on its
    ''' own line, trimmed.
    ''' </summary>
    Private Function myPBContact_GetMailing(ByRef c As IxreriaScriptCodeLine) As Integer
        ' The name comes from GETNAME FULL NAME and the parts from GETADDRESS with position 0. If
        ' the name call fails with error handling on, the parts are not requested and c(0) gets
        ' only the name reply; a failing part stops the loop, and the parts read so far are still
        ' joined.
        Try
            c(0).SetValue("")
            Dim iret As Integer
            Dim teststr As String = ""
            Dim fullname As String = ""
            iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETNAME FULL NAME", fullname)
            If iret <> 0 AndAlso mbOnErrorGo = False Then
                Throw New Exception("Unable to get the mailing address contact name.")
            End If
            Dim apiparts() As String = {"COMPANY", "DEPT", "STREET1", "STREET2", "CSZ", "COUNTRY"}
            Dim apires(apiparts.GetUpperBound(0)) As String
            If iret = 0 Then
                For i As Integer = 0 To apiparts.GetUpperBound(0)
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETADDRESS " & apiparts(i) & " 0", teststr)
                    If iret <> 0 Then
                        Exit For
                    Else
                        apires(i) = teststr
                    End If
                Next
                If iret <> 0 AndAlso mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the mailing address format.")
                End If
            End If
            ' The name is used as returned while each part is trimmed; blank parts are skipped, so
            ' a name with only STREET1 and CSZ filled in gives three lines.
            Dim s As String = fullname
            For i As Integer = 0 To apires.GetUpperBound(0)
                If Not String.IsNullOrWhiteSpace(apires(i)) Then
                    If s.Length = 0 Then
                        s = apires(i).Trim
                    Else
                        s = s & Environment.NewLine & apires(i).Trim
                    End If
                End If
            Next
            c(0).SetValue(s)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Sends GETADDRESS, GETPHONE, GETEMAIL and GETWEB without arguments and stores the replies as
    ''' text in c(0) to c(3); the ByType searches below read the same bare GETADDRESS and GETPHONE
    ''' replies as their entry totals.
    ''' </summary>
    Private Function myPBContact_GetCounts(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim names() As String = {"GETADDRESS", "GETPHONE", "GETEMAIL", "GETWEB"}
            For i As Integer = 0 To names.GetUpperBound(0)
                iret = IxreriaManager.ExecuteAPIToPBCleanResult(names(i), res)
                If iret <> 0 Then
                    Exit For
                Else
                    c(i).SetValue(res)
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the contact counts.")
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' c(0) is a zero-based address position, while the API takes it 1-based, so position 0 sends
    ''' GETADDRESS TYPE 1, GETADDRESS POS 1 and so on. The eleven replies go to c(1) to c(11) in the
    ''' order of parts, and the first failure stops the loop.
    ''' </summary>
    Private Function myPBContact_GetAddressByPart(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim parts() As String = {"TYPE", "POS", "COMPANY", "DEPT", "STREET1", "STREET2", "CITY", "STATE", "ZIP", "COUNTRY", "COUNTY"}
            Dim loc As Integer = c(0).ValueAsInteger
            For i As Integer = 0 To parts.GetUpperBound(0)
                If loc >= 0 Then
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETADDRESS " & parts(i) & " " & (loc + 1).ToString, res)
                End If
                If iret <> 0 Then
                    Exit For
                Else
                    c(i + 1).SetValue(res)
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the address by parts.")
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Reads nine parts for position c(0), blanks some according to style c(2), and joins the rest,
    ''' trimmed and non-blank, one per line into c(1). Slots: 0 TYPE, 1 POS, 2 COMPANY, 3 DEPT, 4
    ''' STREET1, 5 STREET2, 6 CSZ, 7 COUNTRY, 8 COUNTY.
    ''' </summary>
    Private Function myPBContact_GetAddressFormat(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim parts() As String = {"TYPE", "POS", "COMPANY", "DEPT", "STREET1", "STREET2", "CSZ", "COUNTRY", "COUNTY"}
            Dim apires(parts.GetUpperBound(0)) As String
            Dim loc As Integer = c(0).ValueAsInteger

            For i As Integer = 0 To parts.GetUpperBound(0)
                If loc >= 0 Then
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETADDRESS " & parts(i) & " " & (loc + 1).ToString, res)
                End If
                If iret <> 0 Then
                    Exit For
                Else
                    apires(i) = res
                End If
            Next
            ' With error handling on, a failed read still reaches the formatting below; slots
            ' after the failure are Nothing and are skipped as blank.
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the address format.")
                End If
            End If
            Dim s As String = ""
            ' Style 4 and any value outside 0 to 4 keep every part. Example: style 1 keeps
            ' STREET1, STREET2, CSZ and COUNTRY, so a contact with only a street line and a CSZ
            ' line gives two lines.
            Select Case c(2).ValueAsInteger()
                Case 0 'Without Type-Pos & County
                    apires(0) = ""
                    apires(1) = ""
                    apires(8) = ""
                Case 1 'Without Type-Pos-Company-Dept & County
                    apires(0) = ""
                    apires(1) = ""
                    apires(2) = ""
                    apires(3) = ""
                    apires(8) = ""
                Case 2 'Without Type-Pos-Company-Dept-Country & County
                    apires(0) = ""
                    apires(1) = ""
                    apires(2) = ""
                    apires(3) = ""
                    apires(7) = ""
                    apires(8) = ""
                Case 3 'Without Type & County
                    apires(0) = ""
                    apires(8) = ""
                Case 4 'Full address display.
            End Select

            For i As Integer = 0 To apires.GetUpperBound(0)
                If Not String.IsNullOrWhiteSpace(apires(i)) Then
                    If s.Length = 0 Then
                        s = apires(i).Trim
                    Else
                        s = s & Environment.NewLine & apires(i).Trim
                    End If
                End If
            Next
            c(1).SetValue(s)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same position rule as the address parts: zero-based c(0), 1-based in the API. TYPE, COUNTRY,
    ''' AREA, PHONE and EXT go to c(1) to c(5).
    ''' </summary>
    Private Function myPBContact_GetPhoneByPart(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim parts() As String = {"TYPE", "COUNTRY", "AREA", "PHONE", "EXT"}
            Dim loc As Integer = c(0).ValueAsInteger
            For i As Integer = 0 To parts.GetUpperBound(0)
                If loc >= 0 Then
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETPHONE " & parts(i) & " " & (loc + 1).ToString, res)
                End If
                If iret <> 0 Then
                    Exit For
                Else
                    c(i + 1).SetValue(res)
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the phone by parts.")
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Slots: 0 TYPE, 1 COUNTRY, 2 AREA, 3 PHONE, 4 EXT. With type Work, country 1, area 555, phone
    ''' 555-0100 and extension 12: style 0 gives "Work [1] (555)555-0100 x12", style 1 the same
    ''' without "Work ", style 2 "(555)555-0100", style 3 "555-555-0100", style 4 "5555550100",
    ''' style 5 "5550100". Other styles store an empty string.
    ''' </summary>
    Private Function myPBContact_GetPhoneFormat(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim parts() As String = {"TYPE", "COUNTRY", "AREA", "PHONE", "EXT"}
            Dim apires(parts.GetUpperBound(0)) As String
            Dim loc As Integer = c(0).ValueAsInteger

            For i As Integer = 0 To parts.GetUpperBound(0)
                If loc >= 0 Then
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETPHONE " & parts(i) & " " & (loc + 1).ToString, res)
                End If
                If iret <> 0 Then
                    Exit For
                Else
                    apires(i) = res
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the phone format.")
                End If
            End If
            Dim s As String = ""
            Select Case c(2).ValueAsInteger()
                ' Each decoration is added only when its part is non-blank, so a missing area code
                ' leaves no empty parentheses and a missing extension no trailing " x".
                Case 0, 1 'Full version with country code in front
                    If Not String.IsNullOrWhiteSpace(apires(1)) Then
                        apires(1) = "[" & apires(1).Trim() & "] "
                    End If
                    If Not String.IsNullOrWhiteSpace(apires(2)) Then
                        apires(2) = "(" & apires(2).Trim() & ")"
                    End If
                    If Not String.IsNullOrWhiteSpace(apires(4)) Then
                        apires(4) = " x" & apires(4).Trim()
                    End If
                    s = (apires(1) & apires(2) & apires(3) & apires(4)).Trim()
                    If c(2).ValueAsInteger() = 0 AndAlso Not String.IsNullOrWhiteSpace(apires(0)) Then
                        s = apires(0) & " " & s
                    End If
                Case 2 'Without extension
                    If Not String.IsNullOrWhiteSpace(apires(2)) Then
                        apires(2) = "(" & apires(2).Trim() & ")"
                    End If
                    s = (apires(2) & apires(3)).Trim()
                Case 3 'Area code with a dash, no extension
                    If Not String.IsNullOrWhiteSpace(apires(2)) Then
                        apires(2) = apires(2) & "-"
                    End If
                    s = (apires(2) & apires(3)).Trim()
                Case 4 'All numbers, area code but no extension
                    s = (apires(2) & apires(3)).Trim().Replace(" ", "").Replace("-", "")
                Case 5 'Just numbers, no area code or extension
                    s = (apires(3)).Trim().Replace(" ", "").Replace("-", "")
            End Select
            c(1).SetValue(s)
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Reads TYPE and ADDRESS for zero-based position c(0), sent 1-based to GETEMAIL, into c(1) and
    ''' c(2).
    ''' </summary>
    Private Function myPBContact_GetEmailByPart(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim parts() As String = {"TYPE", "ADDRESS"}
            Dim loc As Integer = c(0).ValueAsInteger
            For i As Integer = 0 To parts.GetUpperBound(0)
                If loc >= 0 Then
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETEMAIL " & parts(i) & " " & (loc + 1).ToString, res)
                End If
                If iret <> 0 Then
                    Exit For
                Else
                    c(i + 1).SetValue(res)
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the email by parts.")
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Web counterpart of myPBContact_GetEmailByPart, sending GETWEB with the same position rule.
    ''' </summary>
    Private Function myPBContact_GetWebByPart(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer
            Dim res As String = ""
            Dim parts() As String = {"TYPE", "ADDRESS"}
            Dim loc As Integer = c(0).ValueAsInteger
            For i As Integer = 0 To parts.GetUpperBound(0)
                If loc >= 0 Then
                    iret = IxreriaManager.ExecuteAPIToPBCleanResult("GETWEB " & parts(i) & " " & (loc + 1).ToString, res)
                End If
                If iret <> 0 Then
                    Exit For
                Else
                    c(i + 1).SetValue(res)
                End If
            Next
            If iret <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the web by parts.")
                End If
            End If

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Finds the zero-based address whose TYPE matches a name in c(1), split on the first character
    ''' of c(2), counting matches until the c(4)-th; c(3) picks the test as in myFindList. Example:
    ''' types Home, Work, Home with list "home", test 0 and occurrence 2 give 2. An empty separator
    ''' or a total of 0 stores -1 without reading any type.
    ''' </summary>
    Private Function myPBContact_GetAddressIndex_ByType(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer = -1
            Dim itypeList As String = c(1).ValueAsString
            Dim itypeSplit As String = c(2).ValueAsString
            Dim iOper As Integer = c(3).ValueAsInteger
            Dim ioccur As Integer = c(4).ValueAsInteger
            ' An occurrence of 0 or below means the first match.
            If ioccur <= 0 Then
                ioccur = 1
            End If

            Dim itotal As Integer = 0
            Dim res As String = ""
            Dim iapi As Integer = IxreriaManager.ExecuteAPIToPBCleanResult("GETADDRESS", res)
            If iapi = 0 Then
                itotal = CInt(res)
            End If

            If iapi = 0 AndAlso Not String.IsNullOrEmpty(itypeSplit) AndAlso itotal > 0 Then
                Dim sList As String = itypeList
                Dim sSplit As String = itypeSplit
                Dim ilist() As String = sList.Split(sSplit(0))
                Dim iget As String = ""
                Dim icount As Integer = 0
                For i As Integer = 1 To itotal
                    iapi = IxreriaManager.ExecuteAPIToPBCleanResult("GETADDRESS TYPE " & i.ToString, iget)
                    If iapi <> 0 Then
                        Exit For
                    End If
                    For j As Integer = 0 To ilist.GetUpperBound(0)
                        Select Case iOper
                            Case 1 'Starts With
                                If iget.StartsWith(ilist(j), StringComparison.OrdinalIgnoreCase) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                            Case 2 'Contains
                                If iget.ToUpper.Contains(ilist(j).ToUpper()) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                            Case 3 'Ends With
                                If iget.EndsWith(ilist(j), StringComparison.OrdinalIgnoreCase) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                            Case Else 'Equals
                                If iget.Equals(ilist(j), StringComparison.OrdinalIgnoreCase) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                        End Select
                        If iret >= 0 Then
                            Exit For
                        End If
                    Next
                    If iret >= 0 Then
                        Exit For
                    End If
                Next
            End If

            ' c(0) is written before the error check, so it holds -1 or the index found even when
            ' an error is raised next.
            c(0).SetValue(iret)

            If iapi <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the address index by type.")
                End If
            End If

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Phone counterpart of the address search, using GETPHONE and GETPHONE TYPE n with the same
    ''' rules and the same -1 when nothing matches.
    ''' </summary>
    Private Function myPBContact_GetPhoneIndex_ByType(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim iret As Integer = -1
            Dim itypeList As String = c(1).ValueAsString
            Dim itypeSplit As String = c(2).ValueAsString
            Dim iOper As Integer = c(3).ValueAsInteger
            Dim ioccur As Integer = c(4).ValueAsInteger
            If ioccur <= 0 Then
                ioccur = 1
            End If

            Dim itotal As Integer = 0
            Dim res As String = ""
            Dim iapi As Integer = IxreriaManager.ExecuteAPIToPBCleanResult("GETPHONE", res)
            If iapi = 0 Then
                itotal = CInt(res)
            End If

            If iapi = 0 AndAlso Not String.IsNullOrEmpty(itypeSplit) AndAlso itotal > 0 Then
                Dim sList As String = itypeList
                Dim sSplit As String = itypeSplit
                Dim ilist() As String = sList.Split(sSplit(0))
                Dim iget As String = ""
                Dim icount As Integer = 0
                For i As Integer = 1 To itotal
                    iapi = IxreriaManager.ExecuteAPIToPBCleanResult("GETPHONE TYPE " & i.ToString, iget)
                    If iapi <> 0 Then
                        Exit For
                    End If
                    For j As Integer = 0 To ilist.GetUpperBound(0)
                        Select Case iOper
                            Case 1 'Starts With
                                If iget.StartsWith(ilist(j), StringComparison.OrdinalIgnoreCase) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                            Case 2 'Contains
                                If iget.ToUpper.Contains(ilist(j).ToUpper()) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                            Case 3 'Ends With
                                If iget.EndsWith(ilist(j), StringComparison.OrdinalIgnoreCase) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                            Case Else 'Equals
                                If iget.Equals(ilist(j), StringComparison.OrdinalIgnoreCase) Then
                                    icount += 1
                                    If icount = ioccur Then iret = i - 1
                                End If
                        End Select
                        If iret >= 0 Then
                            Exit For
                        End If
                    Next
                    If iret >= 0 Then
                        Exit For
                    End If
                Next
            End If

            c(0).SetValue(iret)

            If iapi <> 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get the phone index by type.")
                End If
            End If

        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' PB Contact

#Region "ButtonPad"

    ''' <summary>
    ''' ReDim with upper bound mButtonPad_Max gives six empty slots, 0 to 5. Cancel and default
    ''' start at -1, meaning none is sent, and a timeout of 0 means no limit. Runs at the start of
    ''' every script and on ButtonPad_Reset.
    ''' </summary>
    Private Sub myButtonPad_Init()
        Try
            msButtonPadTitle = Nothing
            ReDim msButtonPadText(mButtonPad_Max)
            miButtonPadCancel = -1
            miButtonPadDefault = -1
            miButtonPadTimeout = 0
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears every text, the title, the cancel and default buttons and the timeout in one step.
    ''' </summary>
    Private Function myButtonPadReset(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            myButtonPad_Init()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same fallback chain as the dialog titles, cached separately in msButtonPadTitle.
    ''' </summary>
    Private Function myButtonPadGetTitle() As String
        Try
            If String.IsNullOrWhiteSpace(msButtonPadTitle) Then
                msButtonPadTitle = mScriptFile.Title
                If String.IsNullOrWhiteSpace(msButtonPadTitle) Then
                    msButtonPadTitle = IO.Path.GetFileNameWithoutExtension(mScriptFile.ScriptFileName)
                End If
            End If
            Return msButtonPadTitle.Trim()
        Catch
            Throw
        End Try
    End Function

    Private Function myButtonPadSetTitle(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            msButtonPadTitle = c(0).ValueAsString()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' c(0) is the zero-based slot; values outside 0 to 5 are ignored without raising an error.
    ''' </summary>
    Private Function myButtonPadText(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim i As Integer = c(0).ValueAsInteger
            If i >= 0 AndAlso i <= mButtonPad_Max Then
                msButtonPadText(i) = c(1).ValueAsString()
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Stored as given; myButtonPadStart sends it only when it names one of the counted buttons.
    ''' </summary>
    Private Function myButtonPadCancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miButtonPadCancel = c(0).ValueAsInteger()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    Private Function myButtonPadDefault(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miButtonPadDefault = c(0).ValueAsInteger()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Seconds to wait for a click; 0 or a negative value means no limit, because the timeout test
    ''' needs a value above 0.
    ''' </summary>
    Private Function myButtonPadTimeout(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miButtonPadTimeout = c(0).ValueAsInteger()
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Shows the pad through the API and waits for a click. c(0) ends as the zero-based button
    ''' clicked, -1 when no valid click arrives or a call fails, or -2 on timeout. It sends the
    ''' count, each text, the optional cancel and default, the caption and SHOW, then polls, and
    ''' sends HIDE afterward.
    ''' </summary>
    Private Function myButtonPadStart(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            Dim ireturn As Integer = -1
            c(0).SetValue(ireturn)
            Dim butonCount As Integer = 0
            ' Buttons are counted from slot 0 up to the first blank slot, so text in slots 0, 1
            ' and 3 gives two buttons and slot 3 is never shown.
            For i As Integer = 0 To mButtonPad_Max
                If String.IsNullOrWhiteSpace(msButtonPadText(i)) Then
                    Exit For
                End If
                butonCount += 1
            Next
            If butonCount = 0 Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Attempting to show a button pad with no buttons")
                End If
            Else
                With IxreriaManager
                    Dim iapi As Integer = 0
                    Dim sret As String = ""
                    .SwitchToPB()
                    If iapi = 0 Then
                        iapi = .ExecuteAPIToPBCleanResult("BUTTONPAD NUM=" & butonCount.ToString, sret)
                    End If
                    If iapi = 0 Then
                        ' Button numbers are 1-based in the API: slot 0 goes out as TEXT1.
                        For i As Integer = 0 To butonCount - 1
                            iapi = .ExecuteAPIToPBCleanResult("BUTTONPAD TEXT" & (i + 1).ToString & "=" & msButtonPadText(i), sret)
                            If iapi <> 0 Then
                                Exit For
                            End If
                        Next
                    End If
                    ' Cancel and default are sent only when they name a counted button, converted
                    ' to 1-based: default 0 sends DEFAULT=1, and default 4 with two buttons is
                    ' left out.
                    If iapi = 0 AndAlso miButtonPadCancel >= 0 AndAlso miButtonPadCancel < butonCount Then
                        iapi = .ExecuteAPIToPBCleanResult("BUTTONPAD CANCEL=" & (miButtonPadCancel + 1).ToString, sret)
                    End If
                    If iapi = 0 AndAlso miButtonPadDefault >= 0 AndAlso miButtonPadDefault < butonCount Then
                        iapi = .ExecuteAPIToPBCleanResult("BUTTONPAD DEFAULT=" & (miButtonPadDefault + 1).ToString, sret)
                    End If
                    If iapi = 0 Then
                        iapi = .ExecuteAPIToPBCleanResult("BUTTONPAD CAPTION=" & myButtonPadGetTitle(), sret)
                    End If
                    If iapi = 0 Then
                        iapi = .ExecuteAPIToPBCleanResult("BUTTONPAD SHOW", sret)
                    End If
                    If iapi = 0 Then
                        Dim itime As DateTime = DateTime.Now
                        Dim done As Boolean = False
                        ' Polls every 10 ms and calls DoEvents, so this thread's message queue
                        ' keeps being processed during the wait.
                        While done = False
                            System.Threading.Thread.Sleep(10)
                            Application.DoEvents()
                            If .ExecuteAPIToPBCleanResult("BUTTONPAD GETCLICK", sret) = 0 Then
                                ' An empty reply means no click yet. A reply starting with
                                ' BUTTONPAD_CLICK= gives the 1-based number minus one, so
                                ' BUTTONPAD_CLICK=2 gives 1. Any other non-empty reply ends the
                                ' wait with -1, and so does a failed call.
                                If sret.Length > 0 Then
                                    If sret.StartsWith("BUTTONPAD_CLICK=") Then
                                        ireturn = CInt(Val(sret.Substring("BUTTONPAD_CLICK=".Length).Trim)) - 1
                                    End If
                                    done = True
                                End If
                            Else
                                done = True
                            End If
                            If Not done Then
                                'If PB isn't active, bring it forward
                                If Not .IsPBActive() Then
                                    .SwitchToPB()
                                End If
                                ' The timeout counts from before the first poll: with 30, the wait
                                ' ends with -2 once 30 seconds pass without a click.
                                If miButtonPadTimeout > 0 Then
                                    If itime.AddSeconds(miButtonPadTimeout) < DateTime.Now Then
                                        ireturn = -2
                                        done = True
                                    End If
                                End If
                            End If
                        End While
                    End If
                    c(0).SetValue(ireturn)
                    ' HIDE is sent after every wait, and its reply is ignored.
                    .ExecuteAPIToPBIgnoreResult("BUTTONPAD HIDE")
                End With
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' ButtonPad

#Region "ApiGotoOn"

    ''' <summary>
    ''' -1 marks each API reply target as unset, which myApi_PBCommand reads as "continue at the
    ''' next line".
    ''' </summary>
    Private Sub myApiGotoOn_Init()
        Try
            miApiGotoOn_OK = -1
            miApiGotoOn_Cancel = -1
            miApiGotoOn_Error = -1
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears all three API reply targets at once.
    ''' </summary>
    Private Function myApiGotoOn_Clear(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miApiGotoOn_OK = -1
            miApiGotoOn_Cancel = -1
            miApiGotoOn_Error = -1
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Reset to -1 before the lookup, so a failed lookup swallowed by error handling leaves this
    ''' target unset rather than keeping an older label.
    ''' </summary>
    Private Function myApiGotoOn_Cancel(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miApiGotoOn_Cancel = -1
            miApiGotoOn_Cancel = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same reset-then-set order for the OK reply target.
    ''' </summary>
    Private Function myApiGotoOn_OK(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miApiGotoOn_OK = -1
            miApiGotoOn_OK = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Same reset-then-set order for the ERROR reply target.
    ''' </summary>
    Private Function myApiGotoOn_Error(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            miApiGotoOn_Error = -1
            miApiGotoOn_Error = c.ParamLabelPointer.LineIndex
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Sends c(1) through ExecuteAPIToPB, the form that keeps the reply prefix, and branches on
    ''' that prefix using the ApiGotoOn targets; an unset target falls through to the next line. A
    ''' blank command sends nothing and continues.
    ''' </summary>
    Private Function myApi_PBCommand(ByRef c As IxreriaScriptCodeLine) As Integer
        Dim iret As Integer = c.LineNumber + 1
        Try
            Dim sCommand As String = c(1).ValueAsString()
            If Not String.IsNullOrWhiteSpace(sCommand) Then
                Dim sResponse As String = ""
                ' A failed call leaves c(0) unchanged and, with error handling on, continues at
                ' the next line.
                If IxreriaManager.ExecuteAPIToPB(sCommand, sResponse) <> 0 Then
                    If mbOnErrorGo = False Then
                        Throw New Exception("Error executing: " & sCommand)
                    End If
                Else
                    ' The prefix picks the jump target, and the rest of the reply, leading spaces
                    ' removed, goes to c(0). Example: "OK: 42" leaves "42" and goes to the OK
                    ' target.
                    If sResponse.StartsWith("OK:") Then
                        c(0).SetValue(sResponse.Substring(3).TrimStart())
                        iret = miApiGotoOn_OK
                    ElseIf sResponse.StartsWith("CANCEL:") Then
                        c(0).SetValue(sResponse.Substring(7).TrimStart())
                        iret = miApiGotoOn_Cancel
                    ElseIf sResponse.StartsWith("ERROR:") Then
                        c(0).SetValue(sResponse.Substring(6).TrimStart())
                        iret = miApiGotoOn_Error
                    Else
                        ' With error handling on, an unknown reply leaves c(0) unchanged and
                        ' continues at the next line.
                        If mbOnErrorGo = False Then
                            Throw New Exception("Invalid response executing: " & sCommand)
                        End If
                    End If
                    If iret < 0 Then
                        iret = c.LineNumber + 1
                    End If
                End If
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return iret
    End Function

    ''' <summary>
    ''' Clears c(0), then looks up key c(1) in group c(2). A blank group defaults to the script file
    ''' name without extension, so each script gets its own group unless it names one. A missing
    ''' setting stores an empty string.
    ''' </summary>
    Private Function mySettingGet(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            c(0).SetValue("")
            ' GetSettings is given mSettings to fill; if the field is still Nothing afterward, a
            ' new empty IxreriaSettings is used so lookups still work.
            If mSettings Is Nothing Then
                IxreriaSettings.GetSettings(mSettings)
                If mSettings Is Nothing Then mSettings = New IxreriaSettings
            End If
            Dim skey As String = c(1).ValueAsString()
            If String.IsNullOrWhiteSpace(skey) Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to get setting: no setting name given")
                End If
            Else
                Dim sgroup As String = c(2).ValueAsString()
                If String.IsNullOrWhiteSpace(sgroup) Then
                    sgroup = IO.Path.GetFileNameWithoutExtension(mScriptFile.ScriptFileName)
                End If
                Dim sValue As String = ""
                Dim mSetting As IxreriaSetting = mSettings.FindSetting(sgroup, skey)
                If mSetting IsNot Nothing Then
                    sValue = mSetting.Value
                End If
                c(0).SetValue(sValue)
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

    ''' <summary>
    ''' Writes c(0) under key c(1) in group c(2), with the same group default as mySettingGet. The
    ''' setting is added if absent or its value replaced, and the whole collection is saved on every
    ''' call.
    ''' </summary>
    Private Function mySettingSet(ByRef c As IxreriaScriptCodeLine) As Integer
        Try
            If mSettings Is Nothing Then
                IxreriaSettings.GetSettings(mSettings)
                If mSettings Is Nothing Then mSettings = New IxreriaSettings
            End If
            Dim skey As String = c(1).ValueAsString()
            If String.IsNullOrWhiteSpace(skey) Then
                If mbOnErrorGo = False Then
                    Throw New Exception("Unable to save setting: no setting name given")
                End If
            Else
                Dim sgroup As String = c(2).ValueAsString()
                If String.IsNullOrWhiteSpace(sgroup) Then
                    sgroup = IO.Path.GetFileNameWithoutExtension(mScriptFile.ScriptFileName)
                End If
                Dim sValue As String = c(0).ValueAsString()
                Dim mSetting As IxreriaSetting = mSettings.FindSetting(sgroup, skey)
                If mSetting Is Nothing Then
                    mSettings.Add(sgroup, skey, sValue)
                Else
                    mSetting.Value = sValue
                End If
                mSettings.SaveSettings()
            End If
        Catch ex As Exception
            If mbOnErrorGo = False Then
                Throw
            End If
        End Try
        Return c.LineNumber + 1
    End Function

#End Region ' ApiGotoOn

End Class
