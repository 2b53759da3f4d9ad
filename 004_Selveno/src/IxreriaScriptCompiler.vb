' Turns the variable and code sections of an IxreriaScriptFile, both arrays of strings, into
' parsed script variables, labels and code lines, then checks each code line's parameter count and
' resolves its label and variable references. Compile runs the stages in a fixed order: it parses
' the variables and checks that their names are unique, parses the code lines into a GUID-keyed
' collection, then calls myCompileLines. That method runs the label pass, the jump, call and
' comment pass, and the general command pass, and finally checks that every line has been marked
' compiled. Each pass skips lines already marked CommandCompiled, so the first pass that
' recognises a line's CodeVal is the one that handles it. The passes share the private variable,
' code-line and label collections, collect error text in CompilerErrors or ErrorDescription, and
' return 0 on success or a negative code.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Collections.ObjectModel

''' <summary>
''' Wraps a KeyedCollection of code lines that is created only when first needed. Until Add or
''' GetEnumerator runs, the inner collection is Nothing, so Count reports 0 and every lookup returns
''' Nothing or False.
''' </summary>
Public Class IxreriaScriptCodeLines
    Implements IEnumerable
    ''' <summary>
    ''' Nothing means the wrapper is empty. ClearData puts it back into that state.
    ''' </summary>
    Protected myCol As MyCollection
    ''' <summary>
    ''' Creates an empty collection on demand, so enumerating a wrapper that was never filled yields
    ''' no items instead of failing. After the first enumeration the inner collection is no longer
    ''' Nothing.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        If myCol Is Nothing Then
            myCol = New MyCollection()
        End If
        Return myCol.GetEnumerator()
    End Function
    ''' <summary>
    ''' Drops the whole collection in one step, so Count returns 0 afterwards and the next Add
    ''' starts a new one.
    ''' </summary>
    Public Sub ClearData()
        myCol = Nothing
    End Sub
    ''' <summary>
    ''' A KeyedCollection keeps insertion order for access by index and also looks items up by the
    ''' key that GetKeyForItem returns, which here is the Key that Add assigns.
    ''' </summary>
    Public Class MyCollection
        Inherits KeyedCollection(Of String, IxreriaScriptCodeLine)
        Protected Overrides Function GetKeyForItem(item As IxreriaScriptCodeLine) As String
            Return item.Key
        End Function
    End Class
    ''' <summary>
    ''' Reports 0 when the collection has never been created, so callers can loop from 0 to Count -
    ''' 1 without a Nothing check.
    ''' </summary>
    Public ReadOnly Property Count As Integer
        Get
            If myCol IsNot Nothing Then
                Return myCol.Count
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Accepts only 0 to Count - 1. With three items, indexes 0, 1 and 2 pass and both -1 and 3
    ''' fail. An uncreated collection fails every index.
    ''' </summary>
    Public Function IsIndexValid(index As Integer) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Upper-cases the key before the lookup so that it matches the upper-case GUID keys that Add
    ''' stores. A lower-case GUID string still finds its item. The key is dereferenced only when the
    ''' collection has items.
    ''' </summary>
    Public Function IsKeyValid(key As String) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > 0 Then
            Return myCol.Contains(key.ToUpper)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' An index out of range is ignored silently instead of raising an error.
    ''' </summary>
    Public Sub Remove(index As Integer)
        If IsIndexValid(index) = True Then
            myCol.RemoveAt(index)
        End If
    End Sub
    ''' <summary>
    ''' Runs the same upper-case key check as ItemByKey, so removing a missing key does nothing.
    ''' </summary>
    Public Sub Remove(key As String)
        If IsKeyValid(key) = True Then
            myCol.Remove(key.ToUpper)
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing for an index out of range instead of throwing, which lets callers test the
    ''' result.
    ''' </summary>
    Public Function ItemByIndex(index As Integer) As IxreriaScriptCodeLine
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return myCol.Item(index)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Returns Nothing when the key is absent or the collection is empty.
    ''' </summary>
    Public Function ItemByKey(key As String) As IxreriaScriptCodeLine
        If IsKeyValid(key) = True Then
            Return myCol.Item(key.ToUpper)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Every added line gets a new brace-format, upper-case GUID as its Key, replacing any Key it
    ''' already had. Two identical lines therefore never collide, and a caller must read obj.Key
    ''' after Add if it wants to find the line again by key.
    ''' </summary>
    Public Sub Add(obj As IxreriaScriptCodeLine)
        If myCol Is Nothing Then
            myCol = New MyCollection
        End If
        obj.Key = Guid.NewGuid.ToString("B").ToUpper
        myCol.Add(obj)
    End Sub
End Class
''' <summary>
''' Holds the compile state for one script file: its parsed variables, code lines and labels. The
''' text of errors gathered during the last Compile call is kept here too.
''' </summary>
Public Class IxreriaScriptCompiler
    ''' <summary>
    ''' Collects messages from the later compile passes and from caught exceptions. Compile clears
    ''' it at the start, and each pass appends to it.
    ''' </summary>
    Public Property ErrorDescription As String = ""
    Public Property ScriptFile As IxreriaScriptFile = Nothing
    ''' <summary>
    ''' Collects per-line parse messages from the variable and code sections, using 1-based line
    ''' numbers.
    ''' </summary>
    Public Property CompilerErrors As String
    ''' <summary>
    ''' The three backing collections stay Nothing until Compile fills them or one of the read-only
    ''' accessors creates an empty one.
    ''' </summary>
    Private Property mScriptVariables As IxreriaScriptVariables
    Private Property mScriptCodeLines As IxreriaScriptCodeLines
    Private Property mScriptLabels As IxreriaScriptLabels
    ''' <summary>
    ''' Never returns Nothing. After ClearData, the next read creates a new empty collection.
    ''' </summary>
    Public ReadOnly Property ScriptVariables As IxreriaScriptVariables
        Get
            If mScriptVariables Is Nothing Then
                mScriptVariables = New IxreriaScriptVariables
            End If
            Return mScriptVariables
        End Get
    End Property
    Public ReadOnly Property ScriptCodeLines As IxreriaScriptCodeLines
        Get
            If mScriptCodeLines Is Nothing Then
                mScriptCodeLines = New IxreriaScriptCodeLines
            End If
            Return mScriptCodeLines
        End Get
    End Property
    Public ReadOnly Property ScriptLabels As IxreriaScriptLabels
        Get
            If mScriptLabels Is Nothing Then
                mScriptLabels = New IxreriaScriptLabels
            End If
            Return mScriptLabels
        End Get
    End Property
    ''' <summary>
    ''' Starts with no script file and no compiled data.
    ''' </summary>
    Public Sub New()
        ErrorDescription = ""
        ScriptFile = Nothing
        ClearData()
    End Sub
    ''' <summary>
    ''' Resets the compiled variables and code lines and the parse error text. ErrorDescription and
    ''' ScriptFile are left unchanged.
    ''' </summary>
    Public Sub ClearData()
        CompilerErrors = ""
        mScriptVariables = Nothing
        mScriptCodeLines = Nothing
    End Sub
    ''' <summary>
    ''' Return codes: 0 on success; -1000 if no script file is set; -101 for a duplicate variable
    ''' name or an exception; otherwise the nonzero code from a failing ParseCommand or from the
    ''' later passes (-2001, -2002, -2010).
    ''' </summary>
    Public Function Compile() As Integer
        '
        ' returns 0 if Variable is validated correct
        '
        Dim iReturn As Integer = 0
        Dim sList() As String = Nothing
        Try
            ErrorDescription = ""

            ' ClearData resets the error text, the variables and the code lines. Labels are
            ' replaced in the label pass.
            ClearData()

            ' Without a script file every later stage is skipped, because each one first checks
            ' that iReturn is still 0.
            If ScriptFile Is Nothing Then
                iReturn = -1000
                ErrorDescription = "The Script File object is null."
            End If

            If iReturn = 0 Then
                ' A variable section that is Nothing is allowed; the variables collection is then
                ' replaced with an empty one before myCompileLines runs.
                If ScriptFile.VariableSection IsNot Nothing Then
                    Dim iReturn1 As Integer = 0
                    sList = ScriptFile.VariableSection
                    mScriptVariables = New IxreriaScriptVariables
                    ' For an empty array, GetUpperBound(0) is -1, so the loop body never runs.
                    For i As Integer = 0 To sList.GetUpperBound(0)
                        Dim v As New IxreriaScriptVariable
                        v.OriginalCommand = sList(i)
                        ' The loop keeps going after a failed line so that every faulty line is
                        ' reported; iReturn ends up holding the code of the last failure.
                        iReturn1 = v.ParseCommand
                        If iReturn1 = 0 Then
                            ' Lines whose IsNotSet is True are neither stored nor checked for
                            ' duplicate names.
                            If v.IsNotSet = False Then
                                If mScriptVariables.IsKeyValid(v.Name) = False Then
                                    mScriptVariables.Add(v)
                                Else
                                    iReturn = -101
                                    CompilerErrors = CompilerErrors & String.Format("Variable Line {0}: Variable name is not unique: {1}", i + 1, v.OriginalCommand) & Environment.NewLine
                                End If
                            End If
                        Else
                            iReturn = iReturn1
                            CompilerErrors = CompilerErrors & String.Format("Variable Line {0}: {1}", i + 1, v.CompilerError) & Environment.NewLine
                        End If
                    Next
                End If
            End If

            ' The code section is parsed only if every variable line succeeded.
            If iReturn = 0 Then
                If ScriptFile.CodeSection IsNot Nothing Then
                    Dim iReturn1 As Integer = 0

                    sList = ScriptFile.CodeSection
                    mScriptCodeLines = New IxreriaScriptCodeLines
                    For i As Integer = 0 To sList.GetUpperBound(0)
                        Dim v As New IxreriaScriptCodeLine
                        v.OriginalCommand = sList(i)
                        ' LineNumber is 0-based, while the messages report i + 1.
                        v.LineNumber = i
                        iReturn1 = v.ParseCommand
                        If iReturn1 = 0 Then
                            ' Only lines that parse successfully are added. Any parse failure
                            ' stops compilation, so when the later passes do run, each index in
                            ' the collection equals the 0-based position in the code section.
                            mScriptCodeLines.Add(v)
                        Else
                            iReturn = iReturn1
                            CompilerErrors = CompilerErrors & String.Format("Code Line {0}: {1}", i + 1, v.CompilerError) & Environment.NewLine
                        End If
                    Next
                End If
            End If

            If iReturn = 0 Then
                '
                ' at this point the script variables and code lines have been successfully seperated
                ' now time to begin the compile to see if the code is logically correct
                '
                If mScriptVariables Is Nothing Then mScriptVariables = New IxreriaScriptVariables
                If mScriptCodeLines Is Nothing Then mScriptCodeLines = New IxreriaScriptCodeLines

                iReturn = myCompileLines()
            End If
        Catch ex As Exception
            ' An exception replaces, rather than extends, any text already in ErrorDescription.
            ErrorDescription = "Error in Compile: " & Environment.NewLine & ex.ToString
            iReturn = -101
        End Try
        Return iReturn
    End Function
    ''' <summary>
    ''' Runs the passes in a required order. Labels must be registered before jump and call lines
    ''' can resolve label names. Those lines are marked compiled first so that myCompileCode skips
    ''' them. A final sweep then reports every line that no pass recognised. Each pass runs only
    ''' while iReturn is 0.
    ''' </summary>
    Private Function myCompileLines() As Integer
        '
        ' returns 0 if compiled successfully
        '
        Dim iReturn As Integer = 0
        Try
            ' Parsing a standalone END line checks that ParseCommand accepts END. A failure here
            ' stops all the passes that follow.
            Dim cl As New IxreriaScriptCodeLine
            cl.OriginalCommand = "END"
            iReturn = cl.ParseCommand
            If iReturn <> 0 Then
                ErrorDescription = "Unable to add an END command to the script"
            End If

            If iReturn = 0 Then
                iReturn = myCompileLabelPointers()
            End If

            If iReturn = 0 Then
                iReturn = myCompileGoTosAndComments()
            End If

            If iReturn = 0 Then
                iReturn = myCompileCode()
            End If

            ' Reports every line that is still not compiled instead of stopping at the first one,
            ' each with its own message, and returns -2010.
            If iReturn = 0 Then
                For i As Integer = 0 To mScriptCodeLines.Count - 1
                    cl = mScriptCodeLines.ItemByIndex(i)
                    If cl.CommandCompiled = False Then
                        iReturn = -2010
                        ErrorDescription = ErrorDescription & "Unable to compile: " & cl.OriginalCommand & System.Environment.NewLine
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorDescription = "Error in myCompileLines: " & Environment.NewLine & ex.ToString
            iReturn = -101
        End Try
        Return iReturn
    End Function
    ''' <summary>
    ''' Handles lines with CodeVal 10. Each must have exactly one parameter, a valid and not yet
    ''' used name, which is recorded with the line's index and marked compiled. The loop goes on
    ''' after an error so that every bad label is reported.
    ''' </summary>
    Private Function myCompileLabelPointers() As Integer
        '
        ' returns 0 if compiled successfully
        '
        Dim iReturn As Integer = 0
        Dim sCurrentLine As String = ""
        Try
            '10 - Label
            mScriptLabels = New IxreriaScriptLabels
            Dim cl As IxreriaScriptCodeLine
            For iRow As Integer = 0 To mScriptCodeLines.Count - 1
                cl = mScriptCodeLines.ItemByIndex(iRow)
                If cl.CodeVal = 10 Then
                    sCurrentLine = cl.OriginalCommand
                    If cl.ParamVarCount <> 1 Then
                        iReturn = -2001
                        ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameter is allowed for: {2}", iRow + 1, 1, cl.OriginalCommand) & System.Environment.NewLine
                    Else
                        ' cl(0) reads the first parameter through the code line's default
                        ' property; here that parameter is the label name.
                        Dim cv As IxreriaScriptVariable = cl(0)
                        If cv.IsValidName(cv.Name) = False Then
                            iReturn = -2001
                            ErrorDescription = ErrorDescription & String.Format("Line {0}: Invalid label name for: {1}", iRow + 1, cl.OriginalCommand) & System.Environment.NewLine
                        Else
                            If mScriptLabels.IsKeyValid(cv.Name) = True Then
                                iReturn = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: Label name has already been used: {1}", iRow + 1, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                Dim sl As New IxreriaScriptLabel
                                sl.Name = cv.Name
                                ' LineIndex is the position in mScriptCodeLines, which equals the
                                ' 0-based position in the code section because every line parsed.
                                sl.LineIndex = iRow

                                mScriptLabels.Add(sl)
                                cl.CommandCompiled = True
                            End If
                        End If
                    End If
                End If

            Next
        Catch ex As Exception
            ' sCurrentLine holds the most recent label line examined, or is blank if none has been
            ' reached; that decides which message form is used.
            If String.IsNullOrWhiteSpace(sCurrentLine) = True Then
                ErrorDescription = "Error in myCompileLabelPointers: " & Environment.NewLine & ex.ToString
            Else
                ErrorDescription = "Error in myCompileLabelPointers at line: " & Environment.NewLine & sCurrentLine & Environment.NewLine & ex.ToString
            End If
            iReturn = -101
        End Try
        Return iReturn
    End Function
    ''' <summary>
    ''' Resolves label targets for jumps and calls and accepts comments, END and Return. Any other
    ''' CodeVal is left uncompiled for myCompileCode. Conditional jumps keep the first failure code,
    ''' while the other cases overwrite iReturn with the latest one.
    ''' </summary>
    Private Function myCompileGoTosAndComments() As Integer
        '
        ' returns 0 if compiled successfully
        '
        Dim iReturn As Integer = 0
        Dim sCurrentLine As String = ""
        Try
            Dim cl As IxreriaScriptCodeLine
            For iRow As Integer = 0 To mScriptCodeLines.Count - 1
                cl = mScriptCodeLines.ItemByIndex(iRow)
                If cl.CommandCompiled = False Then
                    sCurrentLine = cl.OriginalCommand
                    ' There is no Case Else, so lines with any other CodeVal pass through
                    ' unchanged.
                    Select Case cl.CodeVal
                        Case 1 : cl.CommandCompiled = True                                              '1 = Comment
                        ' Conditional jumps take three parameters: the label first, then two
                        ' operands.
                        Case 30, 31, 32, 33, 34, 35                                                     '30 = JumpIf0  31 = JumpIf1 32 = Jump== 33 = Jump!= 34 = Jump> 35 = Jump<
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount <> 3 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameters are required for: {2}", iRow + 1, 3, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                ' The first parameter's name must be a label registered by the
                                ' label pass, so a jump can target a label defined earlier or
                                ' later in the script.
                                If mScriptLabels.IsKeyValid(cl(0).Name) = False Then
                                    iReturn1 = -2002
                                    ErrorDescription = ErrorDescription & String.Format("Line {0}: Invalid label name for: {1}", iRow + 1, cl.OriginalCommand) & System.Environment.NewLine
                                Else
                                    cl.ParamLabelPointer = mScriptLabels.ItemByKey(cl(0).Name)
                                    ' Start 1 and max 2 resolve only the two operands, leaving the
                                    ' label parameter as it is. Passing False means a blank
                                    ' operand is an error. On success myProcessParameters also
                                    ' sets CommandCompiled itself.
                                    iReturn1 = myProcessParameters(cl, iRow, 1, 2, False)
                                End If
                            End If
                            If iReturn1 = 0 Then
                                cl.CommandCompiled = True
                            Else
                                ' Only the first failing jump sets the return code, but each
                                ' failure adds its own message.
                                If iReturn = 0 Then iReturn = iReturn1
                            End If
                        ' These commands take exactly one parameter, a label name. The resolved
                        ' label object is stored in ParamLabelPointer.
                        Case 11, 12, 61, 62, 63, 64, 331, 332, 333                                      '11 = Switch   12 = SwitchAfterAudioEnd   61 = CallFunc 62 = CallFuncIf0 63 = CallFuncIf1 64 = CallFuncAfterAudioEnd   331 = Overlay   332 = Background   333 = Foreground With Label Pointer
                            If cl.ParamVarCount <> 1 Then
                                iReturn = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameter is allowed for: {2}", iRow + 1, 1, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                If mScriptLabels.IsKeyValid(cl(0).Name) = False Then
                                    iReturn = -2002
                                    ErrorDescription = ErrorDescription & String.Format("Line {0}: Invalid label name for: {1}", iRow + 1, cl.OriginalCommand) & System.Environment.NewLine
                                Else
                                    cl.ParamLabelPointer = mScriptLabels.ItemByKey(cl(0).Name)
                                    cl.CommandCompiled = True
                                End If
                            End If
                        ' Return and End must have no parameters.
                        Case 60, 330                                                                    '60 = Return   330 = End
                            If cl.ParamVarCount <> 0 Then
                                iReturn = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: No parameters are required for: {1}", iRow + 1, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                cl.CommandCompiled = True
                            End If
                    End Select
                End If
            Next
        Catch ex As Exception
            ' sCurrentLine holds the most recent line this pass checked, or is blank if none.
            If String.IsNullOrWhiteSpace(sCurrentLine) = True Then
                ErrorDescription = "Error in myCompileLines: " & Environment.NewLine & ex.ToString
            Else
                ErrorDescription = "Error in myCompileLines at line: " & Environment.NewLine & sCurrentLine & Environment.NewLine & ex.ToString
            End If
            iReturn = -101
        End Try
        Return iReturn
    End Function
    ''' <summary>
    ''' For each index from iParamIndexStart to iParamIndexMax, replaces the parameter with one of
    ''' three things: the declared script variable of that name; a new constant variable typed by
    ''' the literal's form; or, when optional parameters are allowed, an empty string constant for a
    ''' blank slot. Returns -2001 if any slot fails, and sets CommandCompiled only when every slot
    ''' succeeds.
    ''' </summary>
    Private Function myProcessParameters(ByRef c As IxreriaScriptCodeLine, iLineIndex As Integer, iParamIndexStart As Integer, iParamIndexMax As Integer, Optional bAllowOptionalParams As Boolean = False) As Integer
        '
        ' returns 0 if setup successfully
        '
        Dim iReturn As Integer = 0
        Dim sCurrentLine As String = ""

        Try
            sCurrentLine = c.OriginalCommand
            ' The count is captured before any resize, so slots added by the resize are treated as
            ' blank rather than read.
            Dim iParamVarCount As Integer = c.ParamVarCount
            ' Grows the parameter list so that every index up to iParamIndexMax can be assigned.
            ' With two parameters and a max of 3, the list is resized to four, and slots 2 and 3
            ' are filled as blanks.
            If iParamVarCount < iParamIndexMax + 1 Then
                c.ParamResize(iParamIndexMax + 1)
            End If
            For j As Integer = iParamIndexStart To iParamIndexMax
                Dim sVar As String = ""
                Dim bIsVar As Boolean = False

                ' Only slots that existed originally have a name to read; padded slots keep sVar
                ' empty.
                If j < iParamVarCount Then
                    sVar = c(j).Name
                    bIsVar = c(j).IsValidName(sVar)
                End If

                ' A blank parameter is an error unless optional parameters are allowed. In that
                ' case it becomes an empty string constant.
                If String.IsNullOrWhiteSpace(sVar) = True Then
                    If bAllowOptionalParams = True Then
                        Dim cv As New IxreriaScriptVariable
                        ' The STR prefix plus a 32-hex-digit GUID in N format gives each constant
                        ' its own name. The constant is placed only in this line's parameter slot
                        ' and is not added to mScriptVariables.
                        cv.Name = "STR" & Guid.NewGuid.ToString("N").ToUpper
                        cv.SetIsString()
                        cv.SetValue("")
                        c(j) = Nothing
                        c(j) = cv
                    Else
                        iReturn = -2001
                        ErrorDescription = ErrorDescription & String.Format("Line {0}: Blank parameters are not allowed: {1}", iLineIndex + 1, c.OriginalCommand) & System.Environment.NewLine
                    End If

                ElseIf bIsVar = True Then
                    ' A valid name must match a declared variable; the slot then takes the entry
                    ' from mScriptVariables instead of the parsed placeholder.
                    If mScriptVariables.IsKeyValid(sVar) = True Then
                        c(j) = Nothing
                        c(j) = mScriptVariables.ItemByKey(sVar)
                    Else
                        ' The message's format placeholders are out of order, which places the
                        ' variable name after the command text.
                        iReturn = -2001
                        ErrorDescription = ErrorDescription & String.Format("Line {0}: Invalid variable name {2} for: {1}", iLineIndex + 1, c.OriginalCommand, sVar) & System.Environment.NewLine
                    End If
                Else
                    ' The order of the tests decides the type. A leading quote makes a string even
                    ' if the text contains a dot, so "a.b" in quotes stays a string, 3.5 becomes a
                    ' double and 7 becomes an integer. Any other unquoted text without a dot that
                    ' is not a valid name is also handed to SetValue as an integer.
                    If sVar.StartsWith("""") = True Then
                        Dim cv As New IxreriaScriptVariable
                        cv.Name = "STR" & Guid.NewGuid.ToString("N").ToUpper
                        cv.SetIsString()
                        cv.SetValue(cv.ConvertStringConstantToValue(sVar))
                        c(j) = Nothing
                        c(j) = cv
                    ElseIf sVar.Contains(".") = True Then
                        Dim cv As New IxreriaScriptVariable
                        cv.Name = "DBL" & Guid.NewGuid.ToString("N").ToUpper
                        cv.SetIsDouble()
                        cv.SetValue(sVar)
                        c(j) = Nothing
                        c(j) = cv
                    Else
                        Dim cv As New IxreriaScriptVariable
                        cv.Name = "INT" & Guid.NewGuid.ToString("N").ToUpper
                        cv.SetIsInteger()
                        cv.SetValue(sVar)
                        c(j) = Nothing
                        c(j) = cv
                    End If
                End If
            Next

            ' Any failing slot leaves the line uncompiled, which also means the final sweep in
            ' myCompileLines reports it again.
            If iReturn = 0 Then
                c.CommandCompiled = True
            End If
        Catch ex As Exception
            ' sCurrentLine is set at entry, so the message normally includes the command text.
            If String.IsNullOrWhiteSpace(sCurrentLine) = True Then
                ErrorDescription = "Error in myCompileLines: " & Environment.NewLine & ex.ToString
            Else
                ErrorDescription = "Error in myCompileLines at line: " & Environment.NewLine & sCurrentLine & Environment.NewLine & ex.ToString
            End If
            iReturn = -101
        End Try
        Return iReturn
    End Function
    ''' <summary>
    ''' Checks the parameter counts of the remaining commands and resolves their parameters.
    ''' Fixed-count groups pass ParamVarCount - 1 as the max, so no resize happens, and blanks are
    ''' errors. Ranged groups pass iParamMax - 1 with optional parameters allowed, which pads the
    ''' missing trailing slots with empty strings. Lines whose CodeVal matches no case stay
    ''' uncompiled and get -2010 in the final sweep.
    ''' </summary>
    Private Function myCompileCode() As Integer
        '
        ' returns 0 if compiled successfully
        '
        Dim iReturn As Integer = 0
        Dim sCurrentLine As String = ""
        Try
            Dim cl As IxreriaScriptCodeLine
            For iRow As Integer = 0 To mScriptCodeLines.Count - 1
                cl = mScriptCodeLines.ItemByIndex(iRow)
                If cl.CommandCompiled = False Then
                    sCurrentLine = cl.OriginalCommand
                    Select Case cl.CodeVal
                        ' Commands that take no parameters need nothing resolved and are marked
                        ' compiled directly.
                        Case 2, 3, 4, 13, 143, 160, 161, 162, 163, 164, 202, 204, 205, 206, 222, 223, 224, 250, 300      '2 = HideTextArea    3 = ShowTextArea     4 = ClearTextArea        13 = animBackgroundRoutineWait
                            '143 = StartTutorialTease    160 = BackgroundCurtainPause     161 = BackgroundCurtainPlay     162 = ForegroundCurtainPause    163 = ForegroundCurtainPlay
                            '164 = OverlayCurtainPause   202 = BackgroundPanFullNoWait    204 = ForegroundPanNoWait       205 = HideForeground            206 = EnableRuntimeLogging
                            '222 = DeleteForeground      223 = DeleteForegroundGroup     224 = PauseForeground           250 = GoBackOneScene            300 = WebDebugShow
                            If cl.ParamVarCount <> 0 Then
                                iReturn = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: No parameters are required for: {1}", iRow + 1, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                cl.CommandCompiled = True
                            End If
                        ' Exactly one parameter. Max 0 resolves only slot 0.
                        Case 40, 41, 42, 43, 44, 45, 50, 51, 130, 131, 141, 152, 200, 201, 203, 207, 208, 220, 221, 260, 263, 301, 303, 304, 305, 306   '40 = VerifyAudioFileExists    41 = VerifyVideoFileExists   42 = VerifyImageFileExists     43 = PreloadAudio   44 = PreloadImage    45 = PreloadVideo    50 = OverlayAudio   51 = BackgroundAudio    130 = SetMouseLocation    131 = SetAlwaysMouseCursor
                            '141 = SmartChoice     152 = LoadBackground      
                            '200 = ForegroundImageAdd     201 = BackgroundImageSwap    203 = ForegroundPanThenWait     207 = GetPlayerAnswer    208 = GetServerTime  220 = ForegroundImagePreload    221 = PlaceForegroundGroup   260 = PangBackground    263 = SetCurtainBackground   
                            '301 = WebDebugSetLayer   303 = Hourglass   304 = GetDesktopSize   305 = WriteToLog   306 = GetGameStatus
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount <> 1 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameter is required for: {2}", iRow + 1, 1, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, cl.ParamVarCount - 1)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Exactly two parameters, resolved as slots 0 and 1.
                        Case 20, 21, 52, 53, 103, 110, 111, 112, 114, 115, 116, 117, 140, 150, 151, 262, 302, 320, 400   '20 = VerifyChoice        21 = OverlayAudioAndWait     52 = SetBackgroundHotspot    53 = SetBackgroundHotspotDuration    103 = ForegroundImageAddWait    110 = JumpCompare := Script Val    111 = JumpCompare != Script Val
                            '112 = JumpCompare > Script Val    114 = JumpCompareCompare := Script Val     115 = JumpCompareCompare != Script Val    116 = JumpCompareCompare > Script Val    117 = JumpCompareCompare < Script Val 
                            '140 = SmartChoiceWithAudio       150 = BackgroundCurtain             151 = ForegroundCurtain             262 = PangForeground      302 = WebDebugSetText   320 = OverlayImage   400 = SetVariable
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount <> 2 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameters are required for: {2}", iRow + 1, 2, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, cl.ParamVarCount - 1)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Exactly three parameters, each resolved to a declared variable or a
                        ' constant.
                        Case 22, 100, 101, 104, 105, 106, 107, 108, 109, 113, 266, 268, 401, 402, 403, 404, 405, 406    '22 = MoveMouseCursor      100 = JumpIf             101 = JumpIfNot          104 = JumpCompareCompareCompare := Script Val      105 = JumpCompareCompareCompare != Script Val    106 = JumpCompareCompareCompare > Script Val
                            '107 = JumpCompareCompareCompare < Script Val   108 = JumpCompareCompareCompare = JumpCompareCompareCompare := Script Val   109 = JumpCompareCompareCompare = JumpCompareCompareCompare != Script Val     113 = ForegroundImageAddWaitWait
                            '266 = PangBackgroundDuration    268 = PangForegroundDuration   401 = GetRandomInteger    402 = GreaterOf     403 = LesserOf    404 = AddVariables   405 = SubtractVariables   406 = MultiplyVariables
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount <> 3 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameters are required for: {2}", iRow + 1, 3, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, cl.ParamVarCount - 1)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Exactly four parameters.
                        Case 102                                '102 = JumpCompareCompareCompareCompare       
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount <> 4 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameters are required for: {2}", iRow + 1, 4, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, cl.ParamVarCount - 1)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Exactly five parameters.
                        Case 271, 272                           '271 = InputBox     272 = InputBoxTitle
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount <> 5 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {1} parameters are required for: {2}", iRow + 1, 5, cl.OriginalCommand) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, cl.ParamVarCount - 1)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts two or three parameters. The format arguments put the minimum
                        ' into {3} and the maximum into {2}, so the message reads 2 to 3. If only
                        ' two are given, a third slot is added holding an empty string.
                        Case 142, 170, 171                      '142 = PangImage     170 = PlayAudio FileName RepeatCount  171 = PlayAudio FileName RepeatForever
                            Dim iParamMin As Integer = 2
                            Dim iParamMax As Integer = 3
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount < iParamMin Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {3} to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax, iParamMin) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts one to three parameters and always ends with three slots, so a
                        ' single file name gets two empty string constants appended.
                        Case 269, 270                           '269 = PreloadSceneFromFile  270 = LoadSceneFromFile filename
                            Dim iParamMax As Integer = 3
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount <= 0 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: 1 to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts one to four parameters, padded to four slots.
                        Case 264                                '264 = TintAddImage_FileName   
                            Dim iParamMax As Integer = 4
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount <= 0 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: 1 to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts one to six parameters, padded to six slots.
                        Case 267                                '267 = VideoStart_VideoFileName_VideoFileName 
                            Dim iParamMax As Integer = 6
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount <= 0 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: 1 to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts one to seven parameters, padded to seven slots.
                        Case 261                                '261 = VideoStart_VideoFileName_
                            Dim iParamMax As Integer = 7
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount <= 0 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: 1 to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts one to twelve parameters. With three given, slots 3 through 11
                        ' become empty string constants.
                        Case 265                                '265 = VideoStart_VideoFileName_VideoFileName_TypeVariable 
                            Dim iParamMax As Integer = 12
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount <= 0 Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: 1 to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If
                        ' Accepts five to eight parameters, padded to eight. Fewer than five is an
                        ' error, even though the padding could supply the rest.
                        Case 180                                '180 = OverlaySetTextBoxLineSingleStringWithArray0_Title_DescriptionArray0_Value
                            Dim iParamMax As Integer = 8
                            Dim iParamMin As Integer = 5
                            Dim iReturn1 As Integer = 0
                            If cl.ParamVarCount > iParamMax OrElse cl.ParamVarCount < iParamMin Then
                                iReturn1 = -2001
                                ErrorDescription = ErrorDescription & String.Format("Line {0}: {3} to {2} parameters are required for: {1}", iRow + 1, cl.OriginalCommand, iParamMax, iParamMin) & System.Environment.NewLine
                            Else
                                iReturn1 = myProcessParameters(cl, iRow, 0, iParamMax - 1, True)
                                If iReturn1 = 0 Then
                                    cl.CommandCompiled = True
                                Else
                                    If iReturn = 0 Then iReturn = iReturn1
                                End If
                            End If

                    End Select
                End If
            Next
        Catch ex As Exception
            ' sCurrentLine holds the most recent uncompiled line this pass reached, or is blank if
            ' none.
            If String.IsNullOrWhiteSpace(sCurrentLine) = True Then
                ErrorDescription = "Error in myCompileCode: " & Environment.NewLine & ex.ToString
            Else
                ErrorDescription = "Error in myCompileCode at line: " & Environment.NewLine & sCurrentLine & Environment.NewLine & ex.ToString
            End If
            iReturn = -101
        End Try
        Return iReturn
    End Function
End Class
