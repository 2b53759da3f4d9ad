''' <summary>
''' Holds one typed script variable (integer, double or string) and parses a declaration line such
''' as "Integer count" into its type and name. ParseCommand reads OriginalCommand and, on success,
''' sets the type, the upper-cased name and CommandParsed; assigning OriginalCommand or calling
''' ClearData resets those. The value lives in one of three backing fields chosen by the current
''' type, so SetValue and the ValueAs properties convert between integer, double and string on the
''' way in and out. A variable whose type was never set ignores writes and throws on reads.
''' </summary>
Public Class IxreriaScriptVariable

    Public Property ErrorDescription As String = ""
    Public Property Key As String = ""
    ''' <summary>
    ''' True only after ParseCommand has accepted a declaration; ClearData sets it back to False.
    ''' </summary>
    Private mbCommandParsed As Boolean
    Private msOriginalCommand As String
    Private msCompilerError As String
    Private msName As String
    Private Enum VarType_Enum
        VarNotSet
        VarInteger
        VarDouble
        VarString
    End Enum
    ''' <summary>
    ''' Selects which of the three value fields below is live; the other two keep whatever they
    ''' held, since ClearData resets only the type and name.
    ''' </summary>
    Private mVarType As VarType_Enum
    Private miValue As Int32
    Private mdValue As Double
    Private msValue As String

    Public ReadOnly Property CommandParsed() As Boolean
        Get
            Return mbCommandParsed
        End Get
    End Property

    Public Property OriginalCommand() As String
        Get
            Return msOriginalCommand
        End Get
        Set(ByVal value As String)
            msOriginalCommand = value
            ' Changing the command text drops the earlier parse result, so CommandParsed and Name
            ' cannot describe old text.
            ClearData()

        End Set
    End Property

    Public ReadOnly Property CompilerError() As String
        Get
            Return msCompilerError
        End Get
    End Property

    Public Sub New()
        ClearData()
    End Sub


    Public Sub ClearData()

        mbCommandParsed = False
        msCompilerError = ""

        msName = ""
        ' Values are not cleared here; after a reset the type is VarNotSet, so reads throw and
        ' writes are ignored until a type is set again.
        mVarType = VarType_Enum.VarNotSet

    End Sub

    Public Property Name() As String
        Get
            Return msName
        End Get
        Set(ByVal value As String)
            msName = value
        End Set
    End Property

    Public ReadOnly Property IsInteger() As Boolean
        Get
            Return mVarType = VarType_Enum.VarInteger
        End Get
    End Property
    Public ReadOnly Property IsDouble() As Boolean
        Get
            Return mVarType = VarType_Enum.VarDouble
        End Get
    End Property
    Public ReadOnly Property IsString() As Boolean
        Get
            Return mVarType = VarType_Enum.VarString
        End Get
    End Property
    Public ReadOnly Property IsNotSet() As Boolean
        Get
            Return mVarType = VarType_Enum.VarNotSet
        End Get
    End Property

    Public Sub SetIsInteger()
        mVarType = VarType_Enum.VarInteger
    End Sub
    Public Sub SetIsDouble()
        mVarType = VarType_Enum.VarDouble
    End Sub
    Public Sub SetIsString()
        mVarType = VarType_Enum.VarString
    End Sub
    Public Sub SetIsNotSet()
        mVarType = VarType_Enum.VarNotSet
    End Sub

    ''' <summary>
    ''' Stores the integer in the field for the current type: as is for an integer, widened for a
    ''' double, formatted as text for a string; for an unset variable the value is discarded.
    ''' </summary>
    Public Sub SetValue(ByVal value As Int32)
        Try
            If IsInteger() Then
                miValue = value
            ElseIf IsDouble() Then
                mdValue = value
            ElseIf IsString() Then
                msValue = value.ToString()
            End If
        Catch
            Throw
        End Try
    End Sub

    Public Sub SetValue(ByVal value As Double)
        Try
            If IsDouble() Then
                mdValue = value
            ElseIf IsInteger() Then
                ' CInt rounds to the nearest integer, with halves going to the even neighbour, so
                ' 2.5 stores 2 and 3.5 stores 4; a value beyond the Int32 range raises an overflow
                ' that the Catch passes on unchanged.
                miValue = CInt(value)
            ElseIf IsString() Then
                msValue = value.ToString()
            End If
        Catch
            Throw
        End Try
    End Sub

    Public Sub SetValue(ByVal value As String)
        Try
            If IsString() Then
                msValue = value
            ElseIf IsInteger() Then
                ' Val reads the leading number and stops at the first character it can't use, so
                ' "12abc" gives 12 and "abc" or "" gives 0; "3.7" then rounds to 4.
                miValue = CInt(Val(value))
            ElseIf IsDouble() Then
                mdValue = Val(value)
            End If
        Catch
            Throw
        End Try
    End Sub

    Public ReadOnly Property ValueAsInteger() As Int32
        Get
            Try
                If IsInteger() Then
                    Return miValue
                ElseIf IsDouble() Then
                    ' Uses the same rounding as SetValue, so a stored 7.5 reads back as 8.
                    Return CInt(mdValue)
                ElseIf IsString() Then
                    Return CInt(Val(msValue))
                Else
                    Throw New Exception("The variable is not set.")
                End If
            Catch
                Throw
            End Try
        End Get
    End Property
    Public ReadOnly Property ValueAsDouble() As Double
        Get
            Try
                If IsDouble() Then
                    Return mdValue
                ElseIf IsInteger() Then
                    Return miValue
                ElseIf IsString() Then
                    Return Val(msValue)
                Else
                    Throw New Exception("The variable is not set.")
                End If
            Catch
                Throw
            End Try
        End Get
    End Property
    Public ReadOnly Property ValueAsString() As String
        Get
            Try
                If IsString() Then
                    Return msValue
                ElseIf IsInteger() Then
                    Return miValue.ToString()
                ElseIf IsDouble() Then
                    ' Double.ToString follows the current culture, so the decimal separator
                    ' depends on the machine's settings.
                    Return mdValue.ToString()
                Else
                    Throw New Exception("The variable is not set.")
                End If
            Catch
                Throw
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 both for a successful declaration and for input that declares nothing (empty text
    ''' or a comment starting with an apostrophe), so callers tell these apart with CommandParsed.
    ''' The negative codes are -102 for no space after the type, -103 for an unknown type, -104 for
    ''' a bad name and -101 for an unexpected exception, each with CompilerError set.
    ''' </summary>
    Public Function ParseCommand() As Int32

        Dim iReturn As Int32 = 0

        Try

            Me.ErrorDescription = ""

            ' Clearing before any checks means a failed parse leaves the type unset rather than
            ' keeping an earlier result.
            Me.ClearData()

            If String.IsNullOrEmpty(Me.OriginalCommand) = False Then

                Dim sCommand As String = Me.OriginalCommand.Trim

                If sCommand.StartsWith("'") = False Then

                    Dim iSpacePos As Int32 = sCommand.IndexOf(" ")

                    ' IndexOf gives -1 when there is no space, and after Trim a space cannot sit
                    ' at position 0, so a lone word like "Integer" fails here with -102.
                    If iSpacePos <= 0 Then

                        Me.msCompilerError = "Invalid variable declaration: " & sCommand
                        iReturn = -102

                    Else

                        ' The type keyword is matched without regard to case: "integer", "Integer"
                        ' and "INTEGER" all give VarInteger.
                        Dim sVarType As String = sCommand.Substring(0, iSpacePos).ToUpper()

                        Dim varNewType As VarType_Enum = VarType_Enum.VarNotSet

                        Select Case sVarType
                            Case "INTEGER"
                                varNewType = VarType_Enum.VarInteger
                            Case "STRING"
                                varNewType = VarType_Enum.VarString
                            Case "DOUBLE"
                                varNewType = VarType_Enum.VarDouble
                            Case Else
                                Me.msCompilerError = "Invalid variable declaration: " & sCommand
                                iReturn = -103
                        End Select

                        'Here is the return code error check
                        If iReturn = 0 Then

                            ' Everything after the first space becomes the name, so "Double
                            ' total_2" yields "TOTAL_2", while "Double my total" fails IsValidName
                            ' because of the inner space.
                            Dim sVarName As String = sCommand.Substring(iSpacePos).Trim.ToUpper

                            If IsValidName(sVarName) Then

                                ' State is committed only after both the type and the name pass,
                                ' so a rejected line never half-updates the variable.
                                Me.mVarType = varNewType
                                Me.msName = sVarName
                                Me.mbCommandParsed = True

                            Else
                                Me.msCompilerError = "Invalid variable name: " & sCommand
                                iReturn = -104
                            End If
                        End If

                    End If

                End If

            End If


        Catch ex As Exception
            iReturn = -101
            Me.ErrorDescription = "Error parsing variable: " & Me.OriginalCommand() & Environment.NewLine & ex.ToString()
            Me.msCompilerError = Me.ErrorDescription()
        End Try

        Return iReturn

    End Function


    ''' <summary>
    ''' Accepts a name whose first character is a letter and whose later characters are letters,
    ''' digits or underscores: "A_1" passes, "1A" and "A-B" fail, and an empty name returns False.
    ''' </summary>
    Public Function IsValidName(ByVal sName As String) As Boolean

        Try

            Dim bReturn As Boolean = False

            If sName.Length > 0 Then
                Dim sChar As String = sName.Substring(0, 1)
                If Char.IsLetter(sName(0)) Then
                    bReturn = True
                    For i As Int32 = 1 To sName.Length - 1
                        If Char.IsLetterOrDigit(sName(i)) = False AndAlso sName(i) <> "_"c Then
                            bReturn = False
                            Exit For
                        End If
                    Next
                End If
            End If

            Return bReturn

        Catch
            Throw
        End Try

    End Function

    Public Function ConvertStringConstantToValue(ByVal sIn As String) As String
        Try
            ' And does not short-circuit, so both tests always run; the empty constant "" passes
            ' them and, being no longer than two characters, returns an empty string.
            If sIn.StartsWith("""") And sIn.EndsWith("""") = True Then
                'Remove quotation marks from the string
                If sIn.Length > 2 Then
                    Dim sResult As String = sIn.Substring(1, sIn.Length - 2)
                    ' Doubled quotes collapse first, then the escapes \n, \t and \\ become a
                    ' newline, a tab and one backslash; for example the constant "say ""hi""\t"
                    ' becomes say "hi" followed by a tab.
                    sResult = sResult.Replace("""""", """")
                    sResult = sResult.Replace("\n", Environment.NewLine)    'code for pressing Return
                    sResult = sResult.Replace("\t", vbTab)                  'code for pressing tab
                    sResult = sResult.Replace("\\", "\")                    'code for pressing backslash
                    Return sResult
                Else
                    Return ""
                End If
            Else
                ' Input not wrapped in quotes is rejected with an exception rather than a return
                ' code.
                Throw New Exception(sIn & " is not a valid string constant")
            End If

        Catch
            Throw
        End Try
    End Function


End Class
