''' <summary>
''' Holds one line of script source and turns it into a numeric command code plus a list of raw
''' parameter texts. Assigning OriginalCommand resets all derived state through ClearData.
''' ParseCommand then trims the line and matches its first space-delimited word, ignoring case,
''' against a keyword table. It splits the rest on commas, keeping double-quoted literals whole.
''' Results are read back through CodeVal, ParamVarCount and the default ParamVars indexer, and
''' ParamResize can later grow or shrink that list. Failures return a negative code, put a message
''' in CompilerError and leave CodeVal at zero.
''' </summary>
Public Class IxreriaScriptCodeLine
    ''' <summary>
    ''' Emptied at the start of each ParseCommand but not by ClearData; only the exception path of
    ''' ParseCommand fills it, with the full exception text.
    ''' </summary>
    Public Property ErrorDescription As String = ""
    ''' <summary>
    ''' Key and LineNumber are never touched by ClearData or ParseCommand, so they survive text
    ''' changes and re-parsing.
    ''' </summary>
    Public Property Key As String = ""
    ''' <summary>
    ''' ClearData resets this to False whenever the text changes or the line is re-parsed.
    ''' </summary>
    Public Property CommandCompiled As Boolean
    Public Property LineNumber As Integer
    Private msOriginalCommand As String

    Public Property OriginalCommand() As String
        Get
            Return msOriginalCommand
        End Get
        Set(value As String)
            msOriginalCommand = value
            ' Clears the code, parameters, error text and label pointer from any earlier parse, so
            ' nothing derived from the old text survives until ParseCommand runs again.
            Me.ClearData()
        End Set
    End Property
    Private msCompilerError As String
    ''' <summary>
    ''' Set only inside ParseCommand and emptied by ClearData, so an empty value means no parse
    ''' failure has been recorded since the last reset.
    ''' </summary>
    Public ReadOnly Property CompilerError() As String
        Get
            Return msCompilerError
        End Get
    End Property
    Public Sub New()
        ' Runs ClearData so the parameter array exists before the indexer, ParamResize or
        ' ParseCommand first use it.
        Me.ClearData()
    End Sub
    Public Sub ClearData()
        Me.CommandCompiled = False
        Me.msCompilerError = ""
        Me.miCodeVal = 0
        Me.miParamVarCount = 0
        ' Upper bound mcParamVarMax - 1 gives exactly 20 slots, and a new array each time keeps
        ' variable objects from an earlier parse out of the new one.
        Me.mParamVars = New IxreriaScriptVariable(mcParamVarMax - 1) {}
        Me.ParamLabelPointer = Nothing
    End Sub
    Private miCodeVal As Integer
    ''' <summary>
    ''' Zero means not parsed yet or the last parse failed; 1 marks a blank or remark line; other
    ''' values come from the keyword table in ParseCommand.
    ''' </summary>
    Public ReadOnly Property CodeVal As Integer
        Get
            Return Me.miCodeVal
        End Get
    End Property
    ''' <summary>
    ''' Reset to Nothing by ClearData; nothing in this class assigns it.
    ''' </summary>
    Public Property ParamLabelPointer() As IxreriaScriptLabel
    ''' <summary>
    ''' ParseCommand enforces this limit with return code -1008; ParamResize does not check it.
    ''' </summary>
    Private Const mcParamVarMax As Integer = 20
    Private miParamVarCount As Integer
    Private mParamVars() As IxreriaScriptVariable
    Public ReadOnly Property ParamVarCount() As Integer
        Get
            Return Me.miParamVarCount
        End Get
    End Property
    ''' <summary>
    ''' Default property, so a line can be indexed directly. Valid indices run from 0 to
    ''' ParamVarCount - 1, not to the array length, so spare slots past the count are rejected and
    ''' the message quotes the source line.
    ''' </summary>
    Default Public Property ParamVars(ByVal index As Integer) As IxreriaScriptVariable
        Set(value As IxreriaScriptVariable)
            If index < Me.miParamVarCount AndAlso index >= 0 Then
                Me.mParamVars(index) = value
            Else
                Throw New System.Exception(String.Format("Invalid parameter index {0} for setting: {1}", index, Me.OriginalCommand))
            End If
        End Set
        Get
            If index < Me.miParamVarCount AndAlso index >= 0 Then
                Return Me.mParamVars(index)
            Else
                Throw New System.Exception(String.Format("Invalid parameter index {0} for: {1}", index, Me.OriginalCommand))
            End If
        End Get
    End Property
    ''' <summary>
    ''' A positive count resizes the array keeping the first entries, and new slots stay Nothing
    ''' until set through the indexer: after three parsed parameters, ParamResize(5) makes indices 3
    ''' and 4 readable but Nothing. Zero or a negative count only sets the count to 0 and leaves the
    ''' array as it is.
    ''' </summary>
    Public Sub ParamResize(ByVal iCount As Integer)
        Try
            If iCount > 0 Then
                ReDim Preserve Me.mParamVars(iCount - 1)
                Me.miParamVarCount = iCount
            Else
                Me.miParamVarCount = 0
            End If
        Catch
            ' Rethrows unchanged, so any resize failure reaches the caller with the count still at
            ' its old value.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 on success, -1004 for an unknown keyword, -1006 for a quoted parameter with no
    ''' closing quote, -1008 for more than 20 parameters and -101 for any unexpected exception.
    ''' </summary>
    Public Function ParseCommand() As Integer
        Dim iReturnValue As Integer = 0
        Try
            Me.ErrorDescription = ""
            ' ClearData runs first, so a failed parse leaves CodeVal at 0, but parameters stored
            ' before the failure stay readable.
            Me.ClearData()
            Dim iCodeVal As Integer = 0
            ' A Nothing, empty or whitespace-only line succeeds with code 1 and no parameters.
            If String.IsNullOrWhiteSpace(Me.OriginalCommand) Then
                iCodeVal = 1 ' Only whitespace
            Else
                Dim sCommand As String = Me.OriginalCommand.Trim()
                ' A line counts as a remark only when the apostrophe is its first non-blank
                ' character.
                If sCommand.StartsWith("'") Then
                    iCodeVal = 1 ' Remark line
                Else
                    Dim sParams As String = ""
                    ' Only a space character separates keyword from parameters; after Trim the
                    ' index can never be 0, so any positive value splits the line.
                    Dim iTest As Integer = sCommand.IndexOf(" ")
                    If iTest > 0 Then
                        sParams = sCommand.Substring(iTest).Trim()
                        ' Only the keyword is upper-cased, so parameter text keeps its original
                        ' case.
                        sCommand = sCommand.Substring(0, iTest).ToUpper()
                    Else
                        sCommand = sCommand.ToUpper()
                    End If
                    ' Matching is case-insensitive because the keyword was upper-cased above, and
                    ' related keywords share a numeric range, for example ASSIGN through CONCAT
                    ' map to 400 to 406.
                    Select Case sCommand
                        Case "API_GOTO_ON_CANCEL"
                            iCodeVal = 333
                        Case "API_GOTO_ON_CLEAR"
                            iCodeVal = 330
                        Case "API_GOTO_ON_ERROR"
                            iCodeVal = 332
                        Case "API_GOTO_ON_OK"
                            iCodeVal = 331
                        Case "API_PB_COMMAND"
                            iCodeVal = 320
                        Case "APP_ACTIVATE"
                            iCodeVal = 141
                        Case "APP_IS_RUNNING"
                            iCodeVal = 140
                        Case "APP_LASTACTIVATE"
                            iCodeVal = 143
                        Case "APP_LAUNCH"
                            iCodeVal = 142
                        Case "CALL"
                            iCodeVal = 12
                        Case "RETURN"
                            iCodeVal = 13
                        Case "CLIPBOARD_GET"
                            iCodeVal = 130
                        Case "CLIPBOARD_SET"
                            iCodeVal = 131
                        Case "DELAY"
                            iCodeVal = 152
                        Case "END"
                            iCodeVal = 2
                        Case "ERRGO"
                            iCodeVal = 3
                        Case "ERRSTOP"
                            iCodeVal = 4
                        Case "ADD"
                            iCodeVal = 401
                        Case "ASSIGN"
                            iCodeVal = 400
                        Case "CONCAT"
                            iCodeVal = 406
                        Case "DIVIDE"
                            iCodeVal = 404
                        Case "INTDIVIDE"
                            iCodeVal = 405
                        Case "MULTIPLY"
                            iCodeVal = 403
                        Case "SUBTRACT"
                            iCodeVal = 402
                        Case "FILEEXISTS"
                            iCodeVal = 150
                        Case "FINDLIST"
                            iCodeVal = 180
                        Case "GOTO"
                            iCodeVal = 11
                        Case "GOTO_ON_CANCEL"
                            iCodeVal = 64
                        Case "GOTO_ON_CLEAR"
                            iCodeVal = 60
                        Case "GOTO_ON_NO"
                            iCodeVal = 63
                        Case "GOTO_ON_OK"
                            iCodeVal = 61
                        Case "GOTO_ON_YES"
                            iCodeVal = 62
                        Case "GOTO_IF_EQUAL"
                            iCodeVal = 30
                        Case "GOTO_IF_GT"
                            iCodeVal = 32
                        Case "GOTO_IF_GTE"
                            iCodeVal = 33
                        Case "GOTO_IF_LT"
                            iCodeVal = 34
                        Case "GOTO_IF_LTE"
                            iCodeVal = 35
                        Case "GOTO_IF_NOT_EQUAL"
                            iCodeVal = 31
                        Case "INPUT_ACTIVATELASTAPP"
                            iCodeVal = 51
                        Case "INPUT_MULTI_OKCANCEL"
                            iCodeVal = 53
                        Case "INPUT_OKCANCEL"
                            iCodeVal = 52
                        Case "INPUT_TITLE"
                            iCodeVal = 50
                        Case "LABEL"
                            iCodeVal = 10
                        Case "MESSAGE_ACTIVATELASTAPP"
                            iCodeVal = 41
                        Case "MESSAGE_OK"
                            iCodeVal = 42
                        Case "MESSAGE_OKCANCEL"
                            iCodeVal = 45
                        Case "MESSAGE_TITLE"
                            iCodeVal = 40
                        Case "MESSAGE_YESNO"
                            iCodeVal = 43
                        Case "MESSAGE_YESNOCANCEL"
                            iCodeVal = 44
                        Case "PATHEXISTS"
                            iCodeVal = 151
                        Case "PB_ACTIVATE"
                            iCodeVal = 202
                        Case "PB_BUTTONPAD_CANCEL"
                            iCodeVal = 303
                        Case "PB_BUTTONPAD_DEFAULT"
                            iCodeVal = 304
                        Case "PB_BUTTONPAD_RESET"
                            iCodeVal = 300
                        Case "PB_BUTTONPAD_START"
                            iCodeVal = 306
                        Case "PB_BUTTONPAD_TEXT"
                            iCodeVal = 302
                        Case "PB_BUTTONPAD_TIMEOUT"
                            iCodeVal = 305
                        Case "PB_BUTTONPAD_TITLE"
                            iCodeVal = 301
                        Case "PB_CONTACT_GETADDRESS_BYPART"
                            iCodeVal = 265
                        Case "PB_CONTACT_GETADDRESS_FORMAT"
                            iCodeVal = 266
                        Case "PB_CONTACT_GETADDRESSINDEX_BYTYPE"
                            iCodeVal = 271
                        Case "PB_CONTACT_GETCOUNTS"
                            iCodeVal = 264
                        Case "PB_CONTACT_GETEID"
                            iCodeVal = 260
                        Case "PB_CONTACT_GETEMAIL_BYPART"
                            iCodeVal = 269
                        Case "PB_CONTACT_GETMAILING"
                            iCodeVal = 263
                        Case "PB_CONTACT_GETNAME_BYPART"
                            iCodeVal = 261
                        Case "PB_CONTACT_GETNAME_FORMAT"
                            iCodeVal = 262
                        Case "PB_CONTACT_GETPHONE_BYPART"
                            iCodeVal = 267
                        Case "PB_CONTACT_GETPHONE_FORMAT"
                            iCodeVal = 268
                        Case "PB_CONTACT_GETPHONEINDEX_BYTYPE"
                            iCodeVal = 272
                        Case "PB_CONTACT_GETWEB_BYPART"
                            iCodeVal = 270
                        Case "PB_CONTACT_LOADACTIVE"
                            iCodeVal = 250
                        Case "PB_ISNORMAL"
                            iCodeVal = 201
                        Case "PB_ISRUNNING"
                            iCodeVal = 200
                        Case "PB_LAUNCH"
                            iCodeVal = 203
                        Case "PB_SCREEN_MINIMIZE"
                            iCodeVal = 204
                        Case "PB_SCREEN_MAXIMIZE"
                            iCodeVal = 205
                        Case "PB_SCREEN_REGULAR"
                            iCodeVal = 206
                        Case "PB_VERSION"
                            iCodeVal = 207
                        Case "PB_REVISION"
                            iCodeVal = 208
                        Case "PB_SR_COUNT"
                            iCodeVal = 220
                        Case "PB_SR_INDEX"
                            iCodeVal = 221
                        Case "PB_SR_MOVENEXT"
                            iCodeVal = 223
                        Case "PB_SR_MOVEPREV"
                            iCodeVal = 224
                        Case "PB_SR_MOVETOP"
                            iCodeVal = 222
                        Case "SENDKEYS"
                            iCodeVal = 20
                        Case "SENDKEYS_LITERAL"
                            iCodeVal = 21
                        Case "SENDKEYS_REPEAT"
                            iCodeVal = 22
                        Case "SETTING_GET"
                            iCodeVal = 170
                        Case "SETTING_SET"
                            iCodeVal = 171
                        Case "SOUND_ASTERISK"
                            iCodeVal = 160
                        Case "SOUND_BEEP"
                            iCodeVal = 161
                        Case "SOUND_EXCLAMATION"
                            iCodeVal = 162
                        Case "SOUND_HAND"
                            iCodeVal = 163
                        Case "SOUND_QUESTION"
                            iCodeVal = 164

                        Case "ANSI"
                            iCodeVal = 114
                        Case "CHR"
                            iCodeVal = 113
                        Case "CONTAINS"
                            iCodeVal = 104
                        Case "CONTAINSI"
                            iCodeVal = 105
                        Case "ENDSWITH"
                            iCodeVal = 108
                        Case "ENDSWITHI"
                            iCodeVal = 109
                        Case "LEFT"
                            iCodeVal = 100
                        Case "LENGTH"
                            iCodeVal = 103
                        Case "LTRIM"
                            iCodeVal = 116
                        Case "RIGHT"
                            iCodeVal = 101
                        Case "RTRIM"
                            iCodeVal = 117
                        Case "STARTSWITH"
                            iCodeVal = 106
                        Case "STARTSWITHI"
                            iCodeVal = 107
                        Case "SUBSTRING"
                            iCodeVal = 102
                        Case "TOLOWER"
                            iCodeVal = 111
                        Case "TOPROPER"
                            iCodeVal = 112
                        Case "TOUPPER"
                            iCodeVal = 110
                        Case "TRIM"
                            iCodeVal = 115
                    End Select
                    ' An unknown keyword fails before any parameter is parsed.
                    If iCodeVal = 0 Then
                        iReturnValue = -1004
                        Me.msCompilerError = "Invalid command: " & Me.OriginalCommand
                    End If
                    If iReturnValue = 0 Then
                        sParams = sParams.Trim()
                        ' Each pass consumes one parameter and the comma after it; a trailing
                        ' comma adds no empty parameter, so "A,B," yields two.
                        While sParams.Length > 0
                            ' Checked before storing, so a 21st parameter never indexes past the
                            ' 20-slot array; the first 20 stay stored while CodeVal remains 0.
                            If Me.miParamVarCount >= mcParamVarMax Then
                                iReturnValue = -1008 'Too many parameters
                                Me.msCompilerError = "Too many parameters: " & Me.OriginalCommand
                                Exit While
                            Else
                                If sParams.StartsWith("""") Then
                                    ''Retrieve quoted literal string parameter
                                    Dim iEndPos As Integer = sParams.IndexOf("""", 1)
                                    ' Worked example for "a""b",x: the first quote after the
                                    ' opener is at 2 and starts a doubled pair, so the search
                                    ' jumps to the quote at 5, which is not doubled and closes the
                                    ' literal.
                                    Do 'Skip over to quotes if doubled
                                        ' No closing quote found; Exit While leaves both this Do
                                        ' loop and the parameter loop.
                                        If iEndPos < 0 Then
                                            iReturnValue = -1006
                                            Me.msCompilerError = "Invalid string parameter: " & Me.OriginalCommand
                                            Exit While
                                        ElseIf iEndPos <> sParams.IndexOf("""""", iEndPos) Then
                                            Exit Do
                                        Else
                                            ' Skips both characters of the doubled pair and looks
                                            ' for the next quote.
                                            iEndPos = sParams.IndexOf("""", iEndPos + 2)
                                        End If
                                    Loop
                                    ' The stored text keeps the outer quotes and any doubled
                                    ' quotes exactly as written.
                                    Dim sParam As String = sParams.Substring(0, iEndPos + 1)
                                    ' The comma search starts at the closing quote, so text
                                    ' between that quote and the next comma is dropped: "ab"xy,1
                                    ' yields "ab" and 1.
                                    Dim iCommaPos As Integer = sParams.IndexOf(",", iEndPos)
                                    If iCommaPos > 0 Then
                                        sParams = sParams.Substring(iCommaPos + 1)
                                    Else
                                        sParams = ""
                                    End If
                                    ' The parameter's raw source text is stored in Name.
                                    Me.mParamVars(Me.miParamVarCount) = New IxreriaScriptVariable
                                    Me.mParamVars(Me.miParamVarCount).Name = sParam
                                    Me.miParamVarCount += 1
                                Else
                                    Dim iCommaPos As Integer = sParams.IndexOf(",")
                                    Dim sParam As String
                                    ' A comma at the front gives an empty parameter, so "A,,B"
                                    ' yields A, an empty string and B.
                                    If iCommaPos = 0 Then
                                        sParam = ""
                                        sParams = sParams.Substring(1)
                                    ElseIf iCommaPos > 0 Then
                                        ' The parameter is not trimmed on the right, so "A ,B"
                                        ' stores "A " with its space.
                                        sParam = sParams.Substring(0, iCommaPos)
                                        sParams = sParams.Substring(iCommaPos + 1)
                                    Else
                                        ' No comma left, so the remainder is the last parameter.
                                        sParam = sParams
                                        sParams = ""
                                    End If
                                    Me.mParamVars(Me.miParamVarCount) = New IxreriaScriptVariable
                                    Me.mParamVars(Me.miParamVarCount).Name = sParam
                                    Me.miParamVarCount += 1
                                End If
                            End If
                            ' Drops the spaces after a comma so the next pass sees a quote or
                            ' value at index 0.
                            sParams = sParams.Trim()
                        End While
                    End If
                End If
            End If
            ' CodeVal is published only when every step succeeded.
            If iReturnValue = 0 Then
                Me.miCodeVal = iCodeVal
            End If
        Catch ex As Exception
            ' Any unexpected exception becomes code -101, with the source line and exception text
            ' copied into both ErrorDescription and CompilerError.
            iReturnValue = -101
            Me.ErrorDescription = "Error parsing variable: " & Me.OriginalCommand & System.Environment.NewLine & ex.ToString()
            Me.msCompilerError = Me.ErrorDescription
        End Try
        Return iReturnValue
    End Function
End Class
