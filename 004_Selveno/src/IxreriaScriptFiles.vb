' Holds one script's header fields and its variable and code lines, and reads or writes them as a
' single file. SaveFile joins a fixed first item, the header fields as keyword-value items and the
' two line sections between START and FINISH markers into one Chr(0)-separated string. It passes
' that string to LanviZa.EncryptStringToBase64String with mCryptoKey and writes the result.
' OpenFile reverses these steps and parses the markers back into arrays and properties. Both need
' ScriptFileName set first, and both return 0 or a negative code with ErrorDescription filled.
' IxreriaScriptFiles keeps these objects in a list keyed by the upper-cased file name.
Imports System.IO

Public Class IxreriaScriptFile
    ''' <summary>
    ''' Set only by IxreriaScriptFiles.Add, as the upper-cased ScriptFileName, and used there as the
    ''' lookup key.
    ''' </summary>
    Public Property Key As String
    ''' <summary>
    ''' Empty after a successful OpenFile or SaveFile; on a nonzero result the Finally block
    ''' prefixes it with a line naming the action and ScriptFileName.
    ''' </summary>
    Public Property ErrorDescription As String

    ''' <summary>
    ''' Cleared by ClearAll but not by ClearData, so it survives the reset that OpenFile does before
    ''' loading.
    ''' </summary>
    Public Property ScriptFileName As String

    ''' <summary>
    ''' Each header field round-trips as one item, so a value containing Chr(0) would be split.
    ''' OpenFile trims values, so leading and trailing spaces are lost.
    ''' </summary>
    Public Property Title As String
    Public Property Description As String
    Public Property Author As String
    Public Property Copyright As String
    Public Property URL As String
    Public Property Email As String
    Public Property Version As String
    Public Property ReleaseDate As String
    Public Property Password As String

    ''' <summary>
    ''' Filled by OpenFile with the raw items between HEADER_START and HEADER_FINISH, then parsed
    ''' into the named properties; SaveFile rebuilds the header from those properties, not from this
    ''' array.
    ''' </summary>
    Private Property HeaderSection As String()

    ''' <summary>
    ''' After a successful OpenFile each section is a non-empty array: a section with no lines comes
    ''' back as one empty string, so a Nothing section that is saved and reopened is not Nothing.
    ''' </summary>
    Public Property VariableSection As String()
    Public Property CodeSection As String()

    ''' <summary>
    ''' The same constant is passed to the encrypt call in SaveFile and the decrypt call in
    ''' OpenFile.
    ''' </summary>
    Private Const mCryptoKey As String = "REPLACE_WITH_24CHAR_KEY!"

    Public Sub New()
        ClearAll()
    End Sub

    ''' <summary>
    ''' Full reset, including the file name and the last error; ClearData resets only the script
    ''' contents.
    ''' </summary>
    Public Sub ClearAll()
        ErrorDescription = ""
        ScriptFileName = ""

        ClearData()
    End Sub

    Public Sub ClearData()
        Title = ""
        Description = ""
        Author = ""
        Copyright = ""
        URL = ""
        Email = ""
        Version = ""
        ReleaseDate = ""
        Password = ""

        ' Nothing sections are skipped by SaveFile's loops, which then write adjacent START and
        ' FINISH markers.
        HeaderSection = Nothing
        VariableSection = Nothing
        CodeSection = Nothing
    End Sub

    ''' <summary>
    ''' Reads the file, decrypts it and splits it on Chr(0). Codes: -1001 no name, -1002 missing
    ''' file, -1003 not valid, empty or a bad marker, -1004 first item not "IXRERIA ", -1005 a section
    ''' finish missing or before its start, -101 exception. Each step runs only while the code is
    ''' still 0, so the first failure is the one reported.
    ''' </summary>
    Public Function OpenFile() As Integer
        OpenFile = 0
        Try
            ErrorDescription = ""

            ' Contents are cleared first, so a failed open leaves blank fields. Sections that were
            ' already filled before the failing step stay filled.
            ClearData()
            Dim fcontent As String = ""

            'Validations**********************************************
            If String.IsNullOrWhiteSpace(ScriptFileName) Then
                OpenFile = -1001
                ErrorDescription = "No file name given."
            ElseIf Not File.Exists(ScriptFileName) Then
                OpenFile = -1002
                ErrorDescription = "The file does not exist."
            Else
                fcontent = File.ReadAllText(ScriptFileName)
                ' Whitespace-only content is rejected here, so decryption is never tried on it; an
                ' exception from ReadAllText goes to the Catch as -101.
                If String.IsNullOrWhiteSpace(fcontent) OrElse Not LanviZa.IsBase64String(fcontent) Then
                    OpenFile = -1003
                    ErrorDescription = "The selected file is not a valid script."
                End If
            End If

            Dim fItems As String() = Nothing
            If OpenFile = 0 Then
                ' Chr(0) is the same character SaveFile writes as ChrW(0) between items.
                fItems = LanviZa.DecryptStringFromBase64String(fcontent, mCryptoKey).Split({Chr(0)})
            End If

            If OpenFile = 0 Then
                If fItems Is Nothing OrElse fItems.Count <= 0 Then
                    OpenFile = -1003
                    ErrorDescription = "The file is empty."
                ElseIf Not fItems(0).Trim.ToUpper.StartsWith("IXRERIA ") Then
                    OpenFile = -1004
                    ErrorDescription = "The file is not a script."
                End If
            End If

            'Load sections
            Dim hStart = -1
            Dim hEnd = -1
            If OpenFile = 0 Then
                ' Finds the first HEADER_START and stops at the first HEADER_FINISH after it. A
                ' second start before that finish is an error, but items after the finish are not
                ' examined. Markers must match exactly, with no trimming or case folding.
                For i As Integer = 0 To fItems.Count - 1
                    If fItems(i) = "HEADER_START" Then
                        If hStart >= 0 Then
                            OpenFile = -1003
                            ErrorDescription = "Invalid script file: Header Start found more than once."
                            Exit For
                        Else
                            hStart = i
                        End If
                    ElseIf fItems(i) = "HEADER_FINISH" Then
                        If hStart < 0 Then
                            OpenFile = -1003
                            ErrorDescription = "Invalid script file: Header Start not found."
                            Exit For
                        Else
                            hEnd = i
                            Exit For
                        End If
                    End If
                Next
            End If
            If OpenFile = 0 Then
                ' Counts the items between the markers. Example: HEADER_START at 1 and
                ' HEADER_FINISH at 4 give 2, reduced to upper bound 1, which copies items 2 and 3.
                ' Adjacent markers give 0 and one empty string. A missing finish leaves hEnd at
                ' -1, so the count is at most -2, giving -1005. With both markers missing the
                ' count is -1.
                Dim hLen As Integer = (hEnd - 1) - hStart
                If hLen < 0 Then
                    OpenFile = -1005
                    ErrorDescription = "Invalid script file: Header End is before Header Start"
                ElseIf hLen > 0 Then
                    hLen -= 1
                    ReDim HeaderSection(hLen)
                    For i As Integer = 0 To hLen
                        HeaderSection(i) = fItems(i + hStart + 1)
                    Next
                Else
                    ReDim HeaderSection(0)
                    HeaderSection(0) = ""
                End If
            End If

            ' Same scan and length rules as the header, for the VARIABLE markers. Each scan starts
            ' again at item 0, so any item anywhere that equals a marker text is taken as that
            ' marker.
            Dim vStart = -1
            Dim vEnd = -1
            If OpenFile = 0 Then
                For i As Integer = 0 To fItems.Count - 1
                    If fItems(i) = "VARIABLE_START" Then
                        If vStart >= 0 Then
                            OpenFile = -1003
                            ErrorDescription = "Invalid script file: Variable Start found more than once."
                            Exit For
                        Else
                            vStart = i
                        End If
                    ElseIf fItems(i) = "VARIABLE_FINISH" Then
                        If vStart < 0 Then
                            OpenFile = -1003
                            ErrorDescription = "Invalid script file: Variable Start not found."
                            Exit For
                        Else
                            vEnd = i
                            Exit For
                        End If
                    End If
                Next
            End If
            If OpenFile = 0 Then
                Dim vlen As Integer = (vEnd - 1) - vStart
                If vlen < 0 Then
                    OpenFile = -1005
                    ErrorDescription = "Invalid script file: Variable End is before Variable Start"
                ElseIf vlen > 0 Then
                    vlen -= 1
                    ReDim VariableSection(vlen)
                    For i As Integer = 0 To vlen
                        VariableSection(i) = fItems(i + vStart + 1)
                    Next
                Else
                    ReDim VariableSection(0)
                    VariableSection(0) = ""
                End If
            End If

            ' Same rules once more, for the CODE markers.
            Dim cStart = -1
            Dim cEnd = -1
            If OpenFile = 0 Then
                For i As Integer = 0 To fItems.Count - 1
                    If fItems(i) = "CODE_START" Then
                        If cStart >= 0 Then
                            OpenFile = -1003
                            ErrorDescription = "Invalid script file: Code Start found more than once."
                            Exit For
                        Else
                            cStart = i
                        End If
                    ElseIf fItems(i) = "CODE_FINISH" Then
                        If cStart < 0 Then
                            OpenFile = -1003
                            ErrorDescription = "Invalid script file: Code Start not found."
                            Exit For
                        Else
                            cEnd = i
                            Exit For
                        End If
                    End If
                Next
            End If
            If OpenFile = 0 Then
                Dim clen As Integer = (cEnd - 1) - cStart
                If clen < 0 Then
                    OpenFile = -1005
                    ErrorDescription = "Invalid script file: Code End is before Code Start"
                ElseIf clen > 0 Then
                    clen -= 1
                    ReDim CodeSection(clen)
                    For i As Integer = 0 To clen
                        CodeSection(i) = fItems(i + cStart + 1)
                    Next
                Else
                    ReDim CodeSection(0)
                    CodeSection(0) = ""
                End If
            End If

            If OpenFile = 0 Then
                'Assign values
                For i As Integer = 0 To HeaderSection.GetUpperBound(0)
                    Dim aValue As String = HeaderSection(i).Trim
                    Dim sKey As String
                    Dim idx As Integer = aValue.IndexOf(" "c)
                    ' Because aValue is trimmed, idx is never 0. An item with no space, such as
                    ' "TITLE", sets Title to an empty string.
                    If idx > 0 Then
                        sKey = aValue.Substring(idx).Trim
                        aValue = aValue.Substring(0, idx).Trim
                    Else
                        sKey = ""
                    End If
                    ' Matching is exact and case-sensitive. Unknown keywords and the single empty
                    ' item of an empty header match nothing, and a repeated keyword keeps its last
                    ' value.
                    Select Case aValue
                        Case "TITLE" : Title = sKey
                        Case "DESCRIPTION" : Description = sKey
                        Case "AUTHOR" : Author = sKey
                        Case "COPYRIGHT" : Copyright = sKey
                        Case "URL" : URL = sKey
                        Case "EMAIL" : Email = sKey
                        Case "VERSION" : Version = sKey
                        Case "RELEASEDATE" : ReleaseDate = sKey
                        Case "PASSWORD" : Password = sKey
                    End Select
                Next

            End If

        Catch ex As Exception
            ' Replaces any earlier message with the full exception text. Failures inside the
            ' LanviZa calls also end up here as -101.
            ErrorDescription = "Error in OpenFile: " & Environment.NewLine & ex.ToString
            OpenFile = -101
        Finally
            ' Runs on every exit, so a failure always yields the prefixed text and a success
            ' leaves ErrorDescription empty.
            If OpenFile <> 0 Then
                ErrorDescription = "Unable to load the file: " & Environment.NewLine & ScriptFileName & _
                                    Environment.NewLine & Environment.NewLine & ErrorDescription
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds the item list in the layout OpenFile parses and writes it only when both name checks
    ''' pass. It returns 0, -1001 for no name, -1002 for a missing folder, or -101 for an exception.
    ''' </summary>
    Public Function SaveFile() As Integer
        SaveFile = 0
        Try
            ErrorDescription = ""
            'File name
            If String.IsNullOrWhiteSpace(ScriptFileName) Then
                SaveFile = -1001
                ErrorDescription = "No file name given."
            ElseIf Not Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(ScriptFileName))) Then
                SaveFile = -1002
                ErrorDescription = "The path to the file does not exist."
            End If
            Dim C As Char = ChrW(0)
            ' A single space is what OpenFile's IndexOf splits keyword from value on.
            Dim Separator As String = " "
            Dim strb As System.Text.StringBuilder = Nothing
            If SaveFile = 0 Then
                strb = New System.Text.StringBuilder
                ' Must match the "IXRERIA " check in OpenFile. Blank or whitespace properties are left
                ' out and read back as empty strings.
                strb.Append("IXRERIA 10001").Append(C).Append("HEADER_START").Append(C)
                'Ixreria header info
                If Not String.IsNullOrWhiteSpace(Title) Then : strb.Append("TITLE").Append(Separator).Append(Title).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(Description) Then : strb.Append("DESCRIPTION").Append(Separator).Append(Description).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(Author) Then : strb.Append("AUTHOR").Append(Separator).Append(Author).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(Copyright) Then : strb.Append("COPYRIGHT").Append(Separator).Append(Copyright).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(URL) Then : strb.Append("URL").Append(Separator).Append(URL).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(Email) Then : strb.Append("EMAIL").Append(Separator).Append(Email).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(Version) Then : strb.Append("VERSION").Append(Separator).Append(Version).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(ReleaseDate) Then : strb.Append("RELEASEDATE").Append(Separator).Append(ReleaseDate).Append(C) : End If
                If Not String.IsNullOrWhiteSpace(Password) Then : strb.Append("PASSWORD").Append(Separator).Append(Password).Append(C) : End If
                strb.Append("HEADER_FINISH").Append(C)

                'Variable section
                strb.Append("VARIABLE_START").Append(C)
                ' Lines are written unchanged. A line equal to a marker text would be read back as
                ' that marker.
                If VariableSection IsNot Nothing Then
                    For i As Integer = 0 To VariableSection.GetUpperBound(0)
                        strb.Append(VariableSection(i)).Append(C)
                    Next
                End If
                strb.Append("VARIABLE_FINISH").Append(C)

                'Code section
                strb.Append("CODE_START").Append(C)
                If CodeSection IsNot Nothing Then
                    For i As Integer = 0 To CodeSection.GetUpperBound(0)
                        strb.Append(CodeSection(i)).Append(C)
                    Next
                End If
                ' No separator follows the last marker, so OpenFile's split ends with CODE_FINISH
                ' rather than an empty item.
                strb.Append("CODE_FINISH")

            End If
            If SaveFile = 0 Then
                Dim bytes = LanviZa.EncryptStringToBase64String(strb.ToString, mCryptoKey)
                ' The file is touched only after the whole text has been built and encoded, so an
                ' earlier failure leaves any existing file as it was.
                File.WriteAllText(ScriptFileName, bytes)
            End If
        Catch ex As Exception
            ErrorDescription = "Error in SaveFile: " & Environment.NewLine & ex.ToString
            SaveFile = -101
        Finally
            If SaveFile <> 0 Then
                ErrorDescription = "Unable to save the file: " & Environment.NewLine & ScriptFileName & _
                                    Environment.NewLine & Environment.NewLine & ErrorDescription

            End If
        End Try
    End Function

End Class

''' <summary>
''' A list of IxreriaScriptFile objects that can be looked up by position or by file name, ignoring
''' case. The inner collection is created on first Add or enumeration and dropped by ClearData.
''' </summary>
Public Class IxreriaScriptFiles
    Implements IEnumerable

    Public Class MyCollection
        Inherits ObjectModel.KeyedCollection(Of String, IxreriaScriptFile)
        ''' <summary>
        ''' Returns the key Add stored; it is not recomputed from ScriptFileName.
        ''' </summary>
        Protected Overrides Function GetKeyForItem(ByVal item As IxreriaScriptFile) As String
            Return item.Key
        End Function
    End Class

    Protected myCol As MyCollection

    ''' <summary>
    ''' Creates an empty collection when none exists, so For Each on a new or cleared list runs zero
    ''' times.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

        If myCol Is Nothing Then
            myCol = New IxreriaScriptFiles.MyCollection
        End If

        Return myCol.GetEnumerator
    End Function

    Public Sub ClearData()
        myCol = Nothing
    End Sub

    ReadOnly Property Count() As Integer
        Get
            If myCol IsNot Nothing Then
                Return myCol.Count
            Else
                Return 0
            End If
        End Get
    End Property

    Public Function IsIndexValid(ByVal index As Integer) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Keys are stored upper-cased, so upper-casing the argument makes lookups ignore case:
    ''' "c:\a.ixr" and "C:\A.IXR" find the same item.
    ''' </summary>
    Public Function IsKeyValid(ByVal key As String) As Boolean
        If myCol IsNot Nothing AndAlso myCol.Count > 0 Then
            Return myCol.Contains(key.ToUpper)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' An out-of-range index or unknown key is ignored rather than raising.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        If IsIndexValid(index) Then
            myCol.RemoveAt(index)
        End If
    End Sub

    Public Sub Remove(ByVal key As String)
        If IsKeyValid(key) Then
            myCol.Remove(key.ToUpper)
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing for a bad index instead of throwing.
    ''' </summary>
    Public Function ItemByIndex(ByVal index As Integer) As IxreriaScriptFile
        If myCol IsNot Nothing AndAlso myCol.Count > index AndAlso index >= 0 Then
            Return myCol.Item(index)
        Else
            Return Nothing
        End If
    End Function

    Public Function ItemByKey(ByVal key As String) As IxreriaScriptFile
        If IsKeyValid(key) Then
            Return myCol.Item(key.ToUpper)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Objects that are not IxreriaScriptFile are ignored. The key is fixed here, so changing
    ''' ScriptFileName later does not re-key the item. A second file with the same name in any case
    ''' makes KeyedCollection throw ArgumentException.
    ''' </summary>
    Public Sub Add(ByVal obj As Object)

        If TypeOf obj Is IxreriaScriptFile Then
            If myCol Is Nothing Then
                myCol = New IxreriaScriptFiles.MyCollection
            End If
            Dim temp As IxreriaScriptFile = obj
            temp.Key = temp.ScriptFileName.ToUpper
            myCol.Add(temp)
        End If

    End Sub


End Class
