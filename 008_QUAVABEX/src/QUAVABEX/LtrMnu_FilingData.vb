' Keeps an in-memory list of document formats (envelope, form, label, report or letter templates)
' for one format type and one word processor, and syncs it with two tab-separated list files, a
' private one under the user's application-data folder and an optional public one under a shared
' folder read from the registry. The base class loads private entries first and public entries
' after them into parallel arrays, and only indices below Count are valid. New, edit and delete
' calls change the arrays and can rewrite the list file of the affected mode. New formats are made
' by copying an existing document file. DocFormatType and WordProcessor pick every folder and file
' name, so set them before loading or saving; the envelope subclass sets its type in its
' constructor.
Namespace QUAVABEX
Public Class AccMenuDocFormatsBase
    Private msErrorDescription As String = ""
    Private mlDocFormatType As AccMenuConstants.DocFormatType_Enum = AccMenuConstants.DocFormatType_Enum.Letter
    Private mlWordProcessor As AccMenuConstants.WordProcessor_Enum = AccMenuConstants.WordProcessor_Enum.MSWord

    ''' <summary>
    ''' Number of valid entries in the parallel arrays below. The arrays can hold more slots than
    ''' this, because parsing sizes them before invalid lines are dropped and deletion does not
    ''' shrink them, so every accessor checks the index against this count rather than against
    ''' UBound.
    ''' </summary>
    Private mlCount As Integer = 0
    ''' <summary>
    ''' Parallel arrays that share one index per entry: public flag, folder, file name, description,
    ''' extra tab-joined parameters and numeric document type. Every add, shift and truncate must
    ''' touch all six together, or the entries fall out of step.
    ''' </summary>
    Private mbDocIsPublic() As Boolean
    Private msDocPath() As String
    Private msDocFile() As String
    Private msDocDesc() As String
    Private msDocParams() As String
    Private mlDocType() As Integer

    ''' <summary>
    ''' Holds the text of the last failure. Failing methods set it and return a negative code, and
    ''' successful calls leave it as it was, so read it only after a nonzero return.
    ''' </summary>
    Public Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
        Set(ByVal Value As String)
            msErrorDescription = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter ignores any value outside -2..4 and keeps the previous type. All folder, header
    ''' and list file names are built from this value, and any value not matched by the Select Case
    ''' blocks maps to the LETTER or letter names.
    ''' </summary>
    Public Property DocFormatType() As AccMenuConstants.DocFormatType_Enum
        Get
            'DocFormatType = Letter or Report
            DocFormatType = mlDocFormatType
        End Get
        Set(ByVal Value As AccMenuConstants.DocFormatType_Enum)
            'Value = Letter or Report
            If Value >= -2 AndAlso Value <= 4 Then
                mlDocFormatType = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The setter accepts only 0 or 1 and ignores anything else. Path builders test only for
    ''' WordPerfect, so every other value uses the WORD6 folders and the .6WD list extension.
    ''' </summary>
    Public Property WordProcessor() As AccMenuConstants.WordProcessor_Enum
        Get
            WordProcessor = mlWordProcessor
        End Get
        Set(ByVal Value As AccMenuConstants.WordProcessor_Enum)
            'Value = WP or MSWord
            If Value >= 0 AndAlso Value <= 1 Then
                mlWordProcessor = Value
            End If
        End Set
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Count = mlCount
        End Get
    End Property
    ''' <summary>
    ''' This is the class's default indexed property, so list(i) returns whether entry i came from
    ''' the public list. An out-of-range index gives False instead of raising.
    ''' </summary>
    Default Public ReadOnly Property DocIsPublic(ByVal lIndex As Integer) As Boolean
        Get
            On Error Resume Next
            DocIsPublic = False
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocIsPublic = mbDocIsPublic(lIndex)
        End Get
    End Property
    ''' <summary>
    ''' Strips the last extension from the entry's file name and allows deletion only when the base
    ''' name is longer than four characters. For example, "INVC.doc" gives "INVC" and False, while
    ''' "INVC_yyMMdd_HHmmss.doc" gives True. A name with no dot, or an invalid index (which gives an
    ''' empty name), also gives False. NewFormat always builds names of this longer form, so the
    ''' copies it makes can be deleted.
    ''' </summary>
    Public ReadOnly Property DocCanDelete(ByVal lIndex As Integer) As Boolean
        Get
            On Error Resume Next
            Dim sFile As String
            Dim lPos As Integer

            DocCanDelete = False

            sFile = Me.DocFile(lIndex)
            lPos = sFile.LastIndexOf("."c)
            If lPos >= 0 Then
                sFile = sFile.Substring(0, lPos)

                'a document whose description is only four letters is partially maintained by the system and can't be deleted
                If sFile.Length > 4 Then DocCanDelete = True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Uses the same four-character base-name rule as DocCanDelete. Only descriptions change
    ''' through EditFormat, but this check decides whether callers should offer it.
    ''' </summary>
    Public ReadOnly Property DocCanEdit(ByVal lIndex As Integer) As Boolean
        Get
            On Error Resume Next
            Dim sFile As String
            Dim lPos As Integer

            DocCanEdit = False

            sFile = Me.DocFile(lIndex)
            lPos = sFile.LastIndexOf("."c)
            If lPos >= 0 Then
                sFile = sFile.Substring(0, lPos)

                'a document whose description is only four letters is partially maintained by the system and can't be edited
                If sFile.Length > 4 Then DocCanEdit = True
            End If
        End Get
    End Property
    Public ReadOnly Property DocPath(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            DocPath = ""
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocPath = msDocPath(lIndex)
        End Get
    End Property
    Public ReadOnly Property DocFile(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            DocFile = ""
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocFile = msDocFile(lIndex)
        End Get
    End Property
    Public ReadOnly Property DocPathAndFile(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            DocPathAndFile = ""
            ' Joins the stored folder and file with a backslash. IndexOfFile compares against this
            ' exact string.
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocPathAndFile = msDocPath(lIndex) & "\" & msDocFile(lIndex)
        End Get
    End Property

    ''' <summary>
    ''' Depends only on the format type, not on an entry, e.g. "Header_REPORT.txt" for reports and
    ''' "Header_LETTER.txt" for letters or any unmatched type.
    ''' </summary>
    Public ReadOnly Property DocHeaderFile() As String
        Get
            On Error Resume Next
            Dim sFileType As String
            Select Case mlDocFormatType
                Case AccMenuConstants.DocFormatType_Enum.Envelope
                    sFileType = "ENVELOPE"
                Case AccMenuConstants.DocFormatType_Enum.Form
                    sFileType = "FORM"
                Case AccMenuConstants.DocFormatType_Enum.Label
                    sFileType = "LABEL"
                Case AccMenuConstants.DocFormatType_Enum.Report
                    sFileType = "REPORT"
                Case Else
                    sFileType = "LETTER"
            End Select

            DocHeaderFile = "Header_" & sFileType & ".txt"
        End Get
    End Property
    Public ReadOnly Property DocHeaderPathAndFile(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            DocHeaderPathAndFile = ""
            ' Places the type-wide header file in the folder of the given entry, so public and
            ' private entries resolve to different header files.
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocHeaderPathAndFile = msDocPath(lIndex) & "\" & Me.DocHeaderFile
        End Get
    End Property
    Public ReadOnly Property DocDesc(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            DocDesc = ""
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocDesc = msDocDesc(lIndex)
        End Get
    End Property
    Public ReadOnly Property DocParams(ByVal lIndex As Integer) As String
        Get
            On Error Resume Next
            DocParams = ""
            If lIndex >= 0 AndAlso lIndex < mlCount Then DocParams = msDocParams(lIndex)
        End Get
    End Property
    ''' <summary>
    ''' Parameters are the tab-separated fields after the third column of the list file, indexed
    ''' from 0. For parameters "5[tab]1", index 0 gives "5", index 1 gives "1", and index 2 gives
    ''' "".
    ''' </summary>
    Public ReadOnly Property DocParamAsString(ByVal lIndex As Integer, ByVal lParamIndex As Integer) As String
        Get
            On Error Resume Next
            Dim vaParams() As String

            DocParamAsString = ""

            ' Split of an empty string yields a one-element array holding "", so index 0 is
            ' allowed but still returns an empty string.
            vaParams = Split(Me.DocParams(lIndex), vbTab)

            If lParamIndex >= 0 AndAlso lParamIndex <= UBound(vaParams) Then DocParamAsString = vaParams(lParamIndex)
        End Get
    End Property
    ''' <summary>
    ''' Returns -1 for a missing or empty parameter. Otherwise it converts the leading number with
    ''' Val and rounds with CInt, then raises any negative result to -1. For example, "12" gives 12,
    ''' "3.7" gives 4, "-5" gives -1, and "abc" gives 0 because Val reads no digits.
    ''' </summary>
    Public ReadOnly Property DocParamAsPositiveInt(ByVal lIndex As Integer, ByVal lParamIndex As Integer) As Integer
        Get
            On Error Resume Next
            Dim sData As String

            DocParamAsPositiveInt = -1

            sData = Me.DocParamAsString(lIndex, lParamIndex)
            If sData.Length > 0 Then
                DocParamAsPositiveInt = CInt(Val(sData))
                If DocParamAsPositiveInt < -1 Then DocParamAsPositiveInt = -1
            End If
        End Get
    End Property
    ''' <summary>
    ''' Any parameter whose leading number is nonzero counts as True, so "1" or "2" give True. "0",
    ''' "", "abc" or a missing index leave the default False.
    ''' </summary>
    Public ReadOnly Property DocParamAsBoolean(ByVal lIndex As Integer, ByVal lParamIndex As Integer) As Boolean
        Get
            On Error Resume Next
            Dim sData As String

            sData = Me.DocParamAsString(lIndex, lParamIndex)
            If sData.Length > 0 Then
                If Val(sData) <> 0 Then DocParamAsBoolean = True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Only the count is reset; the arrays keep their contents. Later adds and parses overwrite
    ''' slots from index 0 onward.
    ''' </summary>
    Public Sub Clear()
        On Error Resume Next

        'just clear the counter which prevents external client from using the array
        mlCount = 0
    End Sub
    ''' <summary>
    ''' Returns 0 on success, -932 for an index outside 0..Count-1, or the error code from a failing
    ''' save. With bSave False the change lives only in memory until SaveFormats or the matching
    ''' save is called.
    ''' </summary>
    Public Function DeleteFormat(ByVal lIndex As Integer, Optional ByVal bSave As Boolean = False) As Integer
        Dim lErr As Integer
        Dim bDocIsPublic As Boolean
        Dim I As Integer

        On Error GoTo LocalError

        If lIndex < 0 OrElse lIndex >= mlCount Then
            lErr = -932
            msErrorDescription = "The index for the document to delete is invalid: " & lIndex.ToString
        End If

        If lErr = 0 Then
            ' The public flag is read before the shift, because the shift overwrites this slot
            ' with the next entry and the flag decides which list file to rewrite.
            bDocIsPublic = mbDocIsPublic(lIndex)

            'move everything after the specified index up one slot removing the item
            For I = lIndex To mlCount - 2
                mbDocIsPublic(I) = mbDocIsPublic(I + 1)
                msDocPath(I) = msDocPath(I + 1)
                msDocFile(I) = msDocFile(I + 1)
                msDocDesc(I) = msDocDesc(I + 1)
                msDocParams(I) = msDocParams(I + 1)
                mlDocType(I) = mlDocType(I + 1)
            Next I
            ' Entries after the removed one move down by one, so every index the caller held above
            ' lIndex is now one lower. The old last slot keeps a stale copy, which the lower count
            ' hides.
            mlCount -= 1
        End If

        If lErr = 0 Then
            ' Only the list file of the deleted entry's mode is rewritten. The document file on
            ' disk is not deleted here.
            If bSave Then
                If bDocIsPublic Then
                    lErr = SavePublicFormats()
                Else
                    lErr = SavePrivateFormats()
                End If
            End If
        End If

ExitProc:
        On Error Resume Next
        DeleteFormat = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to delete the format: " & Err.Description
        lErr = -1381
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Same index check and save rules as DeleteFormat. The new description is trimmed, so "  Memo
    ''' " is stored as "Memo".
    ''' </summary>
    Public Function EditFormat(ByVal lIndex As Integer, ByVal sNewDocDesc As String, Optional ByVal bSave As Boolean = False) As Integer
        Dim lErr As Integer
        Dim bDocIsPublic As Boolean

        On Error GoTo LocalError

        If lIndex < 0 OrElse lIndex >= mlCount Then
            lErr = -932
            msErrorDescription = "The index for the document to edit is invalid: " & lIndex.ToString
        End If

        If lErr = 0 Then
            bDocIsPublic = mbDocIsPublic(lIndex)

            'We only let them change the description.
            'The description can be changed because it need not match anything else at any other level.
            msDocDesc(lIndex) = sNewDocDesc.Trim
        End If

        If lErr = 0 Then
            If bSave Then
                If bDocIsPublic Then
                    lErr = SavePublicFormats()
                Else
                    lErr = SavePrivateFormats()
                End If
            End If
        End If

ExitProc:
        On Error Resume Next
        EditFormat = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to edit the format: " & Err.Description
        lErr = -1382
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Copies the document of an existing entry under a new time-stamped name into the public or
    ''' private folder chosen by bNewIsPublic, appends an entry that inherits the source's type and
    ''' parameters, and saves that mode's list file. On success lNewIndex is the new entry's index
    ''' (always the old Count). On failure it is -1 and the copy and any added entry are undone.
    ''' </summary>
    Public Function NewFormat(ByVal lBasedOnIndex As Integer, ByVal sNewDocDesc As String, ByVal bNewIsPublic As Boolean, Optional ByRef lNewIndex As Integer = 0) As Integer
        Dim lErr As Integer
        Dim lDocType As Integer
        Dim sNewPath As String
        Dim sNewPath2 As String
        Dim sNewFile As String
        Dim sSrcFile As String
        Dim lPos As Integer
        Dim dNow As Date
        Dim bDocIsPublic As Boolean
        Dim bCleanupOnError As Boolean
        Dim sParams As String

        On Error GoTo LocalError

        sNewPath = ""
        sSrcFile = ""
        sNewFile = ""
        sNewPath2 = ""
        sParams = ""
        ' lNewIndex starts at -1 so the cleanup at ExitProc can tell whether an entry was appended
        ' before the failure.
        lNewIndex = -1
        bCleanupOnError = False
        bDocIsPublic = False
        dNow = Now

        If lBasedOnIndex < 0 OrElse lBasedOnIndex >= mlCount Then
            lErr = -932
            msErrorDescription = "The index for the new document is invalid: " & lBasedOnIndex.ToString
        End If

        If lErr = 0 Then
            ' The source's public flag only decides where to find the source file; the new entry's
            ' mode comes from bNewIsPublic. This lets a public format be copied into the private
            ' list, or the other way round.
            bDocIsPublic = mbDocIsPublic(lBasedOnIndex)
            lDocType = mlDocType(lBasedOnIndex)
            sParams = msDocParams(lBasedOnIndex)
            sSrcFile = msDocFile(lBasedOnIndex)

            ' If the stored file name carries a folder, that folder is used as the source path and
            ' the name is cut to its last segment.
            lPos = sSrcFile.LastIndexOf("\"c)
            If lPos >= 0 Then
                sNewPath2 = sSrcFile.Substring(0, lPos)
                sSrcFile = sSrcFile.Substring(lPos + 1)
            End If

            ' The new name starts with the first four characters of the full source name,
            ' extension included when the name is short. For example, "INVOICE.doc" gives "INVO"
            ' and then "INVO_yyMMdd_HHmmss.doc".
            If sSrcFile.Length > 4 Then
                sNewFile = sSrcFile.Substring(0, 4)
            Else
                sNewFile = sSrcFile
            End If

            'e.g. "INVC_011201_153000.doc"
            sNewFile = sNewFile & "_" & dNow.ToString("yyMMdd") & "_" & dNow.ToString("HHmmss")

            'tack on the extension
            lPos = sSrcFile.LastIndexOf("."c)
            ' The extension is taken from the whole source name, so a source with no dot produces
            ' a new name with no extension.
            If lPos >= 0 Then sNewFile = sNewFile & sSrcFile.Substring(lPos)

            If bNewIsPublic Then
                sNewPath = DocPathPublic()
            Else
                sNewPath = DocPathPrivate()
            End If

            'if no path was based, figure out the source path
            If sNewPath2.Length = 0 Then
                ' With no folder in the stored name, the source folder is the default folder of
                ' the source entry's own mode.
                If bDocIsPublic Then
                    sNewPath2 = DocPathPublic()
                Else
                    sNewPath2 = DocPathPrivate()
                End If
            End If

            ' These checks run in order and report only the first problem: -600 blank destination
            ' folder (DocPathPublic returns "" when the shared folder is unset or missing), -601
            ' blank new name, -602 blank source folder, -603 blank source name.
            If sNewPath.Length = 0 Then
                lErr = -600
                msErrorDescription = "Unable to create a unique file name for the new format." _
                    & " The destination path is blank, invalid or you don't have sufficient access rights."

                If bNewIsPublic Then msErrorDescription &= " Check the Public Path under the File|Options menu in the main Phone Book screen."

            ElseIf sNewFile.Length = 0 Then
                lErr = -601
                msErrorDescription = "Unable to create a unique file name for the new format." _
                    & " The destination file name is blank"

            ElseIf sNewPath2.Length = 0 Then
                lErr = -602
                msErrorDescription = "Unable to create a unique file name for the new format." _
                    & " The source path is blank, invalid or you don't have sufficient access rights."

                If bDocIsPublic Then msErrorDescription &= " Check the Public Path under the File|Options menu in the main Phone Book screen."

            ElseIf sSrcFile.Length = 0 Then
                lErr = -603
                msErrorDescription = "Unable to create a unique file name for the new format." _
                    & " The source file name is blank"

            ElseIf System.IO.File.Exists(sNewPath & "\" & sNewFile) Then
                ' The timestamp only resolves to the second, so two copies of the same source made
                ' within one second collide here and fail with -604 instead of overwriting.
                lErr = -604
                msErrorDescription = "Unable to create a unique file name for the new format. " _
                    & "The file already exists: " & sNewPath & "\" & sNewFile
            End If
        End If

        If lErr = 0 Then
            ' From here on the new file exists on disk, so the flag tells ExitProc to delete it if
            ' a later step fails.
            lErr = myCopyFile(sNewPath2 & "\" & sSrcFile, sNewPath & "\" & sNewFile)
            If lErr = 0 Then bCleanupOnError = True
        End If

        If lErr = 0 Then
            ' Each array grows by exactly one slot to upper bound Count. Any spare slots left from
            ' parsing or deletion are dropped or reused by this ReDim.
            ReDim Preserve mbDocIsPublic(mlCount)
            ReDim Preserve msDocPath(mlCount)
            ReDim Preserve msDocFile(mlCount)
            ReDim Preserve msDocDesc(mlCount)
            ReDim Preserve msDocParams(mlCount)
            ReDim Preserve mlDocType(mlCount)

            mbDocIsPublic(mlCount) = bNewIsPublic
            msDocPath(mlCount) = sNewPath
            msDocFile(mlCount) = sNewFile
            msDocDesc(mlCount) = sNewDocDesc
            msDocParams(mlCount) = sParams
            mlDocType(mlCount) = lDocType

            lNewIndex = mlCount

            mlCount += 1
        End If

        ' The list file of the new entry's mode is always saved, since the copied document is
        ' already on disk and the list must point to it.
        If lErr = 0 Then
            If bNewIsPublic Then
                lErr = SavePublicFormats()
            Else
                lErr = SavePrivateFormats()
            End If
        End If

ExitProc:
        On Error Resume Next
        ' Rollback runs only when the copy succeeded. It deletes the copied file and truncates the
        ' count back to the new index, which removes the appended entry but leaves its slot in the
        ' arrays.
        If lErr <> 0 Then
            If bCleanupOnError Then
                myKillFile(sNewPath & "\" & sNewFile)
                If lNewIndex >= 0 Then
                    mlCount = lNewIndex
                    lNewIndex = -1
                End If
            End If
        End If
        NewFormat = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to create the new format: " & Err.Description
        lErr = -1383
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Returns 0 when FileCopy succeeds, because the function result defaults to 0. Otherwise it
    ''' returns -2383 and records both paths in ErrorDescription.
    ''' </summary>
    Private Function myCopyFile(ByVal sSource As String, ByVal sDest As String) As Integer
        On Error GoTo LocalError

        FileCopy(sSource, sDest)

ExitProc:
        On Error Resume Next
        Exit Function

LocalError:
        msErrorDescription = "Unable to copy file: " & sSource & " to " & sDest
        myCopyFile = -2383
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Rebuilds the list from scratch: private entries first, then public entries appended after
    ''' them, so public indices follow all private ones. A missing or blank private list file is an
    ''' error (-101 or -102). A missing public file or unset public folder is silently skipped and
    ''' leaves only private entries.
    ''' </summary>
    Public Function LoadFormats() As Integer
        Dim lErr As Integer
        Dim lDataCount As Integer
        Dim sData() As String
        Dim sFile As String

        On Error GoTo LocalError

        sFile = ""
        sData = Nothing
        ' Count is reset before loading, so a failure part way through leaves only the entries
        ' parsed so far.
        mlCount = 0

        If lErr = 0 Then
            lDataCount = 0
            sFile = FormatTabFilePrivate()
            lErr = myLoadFile(sFile, lDataCount, sData)
        End If

        If lErr = 0 Then lErr = myParseDocs(lDataCount, sData, False)

        If lErr = 0 Then
            ' lDataCount is reset, but sData keeps the private lines. Parsing reads only the first
            ' lDataCount lines, so any leftover lines past that count are ignored. When the public
            ' file is skipped, the count stays 0 and the second parse adds nothing.
            lDataCount = 0
            sFile = FormatTabFilePublic()
            If sFile.Length > 0 Then
                If System.IO.File.Exists(sFile) Then
                    lErr = myLoadFile(sFile, lDataCount, sData)
                End If
            End If
        End If

        If lErr = 0 Then lErr = myParseDocs(lDataCount, sData, True)

ExitProc:
        On Error Resume Next
        LoadFormats = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to load the formats from file " & sFile & ": " & Err.Description
        lErr = -1481
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Same as LoadFormats without the public pass, so after this call the list holds only private
    ''' entries.
    ''' </summary>
    Public Function LoadPrivateFormats() As Integer
        Dim lErr As Integer
        Dim lDataCount As Integer
        Dim sData() As String
        Dim sFile As String

        On Error GoTo LocalError

        sFile = ""
        sData = Nothing
        mlCount = 0

        If lErr = 0 Then
            lDataCount = 0
            sFile = FormatTabFilePrivate()
            lErr = myLoadFile(sFile, lDataCount, sData)
        End If

        If lErr = 0 Then lErr = myParseDocs(lDataCount, sData, False)

ExitProc:
        On Error Resume Next
        LoadPrivateFormats = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to load the private formats from file " & sFile & ": " & Err.Description
        lErr = -1481
        Resume ExitProc
    End Function
    Public Function SaveFormats() As Integer
        Dim lErr As Integer

        On Error GoTo LocalError

        'save the private list first because the parsing will always assume these are listed first, separating the public from the private
        lErr = SavePrivateFormats()

        If lErr = 0 Then
            lErr = SavePublicFormats()
        End If

ExitProc:
        On Error Resume Next
        SaveFormats = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to save the formats: " & Err.Description
        lErr = -1488
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Overwrites the public list file with the entries flagged public. mySaveFile creates the file
    ''' if missing, unlike the private save. If the public folder is unset, the file name is blank
    ''' and the call fails with -101.
    ''' </summary>
    Public Function SavePublicFormats() As Integer
        Dim lErr As Integer
        Dim sFile As String

        On Error GoTo LocalError

        sFile = FormatTabFilePublic()
        lErr = mySaveFile(sFile, True)

ExitProc:
        On Error Resume Next
        SavePublicFormats = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to save the public formats: " & Err.Description
        lErr = -1788
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Overwrites the private list file with the entries not flagged public. It fails with -102 if
    ''' that file does not already exist.
    ''' </summary>
    Private Function SavePrivateFormats() As Integer
        Dim lErr As Integer
        Dim sFile As String

        On Error GoTo LocalError

        sFile = FormatTabFilePrivate()
        lErr = mySaveFile(sFile, False)

ExitProc:
        On Error Resume Next
        SavePrivateFormats = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to save the Private formats: " & Err.Description
        lErr = -1789
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Appends entries parsed from lDataCount raw lines to the arrays, starting at the current
    ''' Count. It assumes the lines already passed myLoadFile's filter. Lines that are kept are
    ''' marked with bIsPublic and, when they carry no folder, get the default folder of that mode.
    ''' </summary>
    Private Function myParseDocs(ByVal lDataCount As Integer, ByRef sData() As String, ByVal bIsPublic As Boolean) As Integer
        Dim lErr As Integer
        Dim sPath As String
        Dim lAllCount As Integer
        Dim I As Integer
        Dim sParts() As String
        Dim lPartCount As Integer
        Dim sFile As String

        On Error GoTo LocalError

        sPath = ""
        sParts = Nothing
        sFile = ""

        If lDataCount > 0 Then
            'process into the mbDocIsPublic(), msDocPath(), msDocFile(), msDocDesc() and msDocParams() arrays

            If bIsPublic Then
                sPath = DocPathPublic()
            Else
                sPath = DocPathPrivate()
            End If

            ' Capacity is reserved for every line up front. Lines rejected below leave their slot
            ' to be overwritten by the next line, so the upper bound can exceed Count - 1.
            lAllCount = mlCount + lDataCount - 1
            ReDim Preserve mbDocIsPublic(lAllCount)
            ReDim Preserve msDocPath(lAllCount)
            ReDim Preserve msDocFile(lAllCount)
            ReDim Preserve msDocDesc(lAllCount)
            ReDim Preserve msDocParams(lAllCount)
            ReDim Preserve mlDocType(lAllCount)

            '**** parse each entry into separate Phone Book format entries
            For I = 0 To lDataCount - 1
                ' Line layout: type, description, file, then any extra fields, all tab-separated.
                ' UBound must be at least 2, so lines with fewer than three fields are skipped.
                If sData(I).Length > 0 Then
                    'split by tabs
                    'doc type [tab] description [tab] documentFile [tab] extraneousParameters...
                    sParts = Split(sData(I), vbTab)
                    lPartCount = UBound(sParts)
                    If lPartCount >= 2 Then

                        'make sure a field was stuck in the Doc Type field specifically so Val will produce a result
                        mlDocType(mlCount) = CInt(Val(sParts(0)))
                        mbDocIsPublic(mlCount) = bIsPublic
                        msDocDesc(mlCount) = sParts(1)

                        sFile = sParts(2)
                        ' The variable is reused here as the position of the last backslash. A
                        ' file field with a folder, e.g. "X:\Docs\MEMO.doc", is split into
                        ' "X:\Docs" and "MEMO.doc"; a bare "MEMO.doc" gets the default folder.
                        lAllCount = sFile.LastIndexOf("\"c)
                        If lAllCount < 0 Then
                            'part 3 is appended to form default path public (by default expected to be a file name)
                            'if it's blank you prevent it from going into the array below
                            msDocPath(mlCount) = sPath
                            msDocFile(mlCount) = sFile
                        Else
                            msDocPath(mlCount) = sFile.Substring(0, lAllCount)
                            msDocFile(mlCount) = sFile.Substring(lAllCount + 1)
                        End If

                        'eventually add parsing for optional arguments to this section
                        sFile = ""
                        ' Fields from index 3 onward are joined again with tabs, so
                        ' "1[tab]Memo[tab]MEMO.doc[tab]5[tab]0" stores "5[tab]0" as parameters.
                        ' With only three fields the loop does not run and the parameters stay "".
                        For lAllCount = 3 To lPartCount
                            If lAllCount < lPartCount Then
                                sFile = sFile & sParts(lAllCount) & vbTab
                            Else
                                sFile = sFile & sParts(lAllCount)
                            End If
                        Next lAllCount
                        msDocParams(mlCount) = sFile

                        'make sure their in fact is a default path and file for this index before adding
                        'otherwise don't increas the count, this way any invalid/blank entries don't end up in the list
                        If msDocPath(mlCount).Length > 0 AndAlso msDocFile(mlCount).Length > 0 AndAlso msDocDesc(mlCount).Length > 0 Then
                            ' Count advances only when folder, file and description are all
                            ' nonblank. Otherwise the slot just filled is reused by the next line.
                            mlCount += 1
                        End If
                    End If
                End If
            Next I
        End If

ExitProc:
        On Error Resume Next
        myParseDocs = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to parse the formats: " & Err.Description
        lErr = -1482
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Appends qualifying lines to sData starting at lDataCount and returns the new count through
    ''' that argument. Blank or missing file names fail with -101 or -102 before any reading.
    ''' </summary>
    Private Function myLoadFile(ByVal sFile As String, ByRef lDataCount As Integer, ByRef sData() As String) As Integer
        Dim lErr As Integer
        Dim lFFile As Integer
        Dim sLine As String
        Dim lPos As Integer
        Dim lType As Integer
        Dim bFileOpen As Boolean

        On Error GoTo LocalError

        sLine = ""
        bFileOpen = False

        If sFile.Length = 0 Then
            msErrorDescription = "No format file has been specified. Suggestion: Re-Install Accelerator."
            lErr = -101
        ElseIf Not System.IO.File.Exists(sFile) Then
            msErrorDescription = "The format file does not exist (" & sFile & "). Suggestion: Re-Install Accelerator."
            lErr = -102
        Else
            'read all entries into sData() array
            lFFile = FreeFile()
            FileOpen(lFFile, sFile, OpenMode.Input, OpenAccess.Read)
            bFileOpen = True

            ' Lines are kept only if they contain a tab and the text before the first tab has a
            ' positive value under Val. For example, "3[tab]Memo[tab]MEMO.doc" is kept, while
            ' "0[tab]...", "x[tab]..." or a line with no tab are dropped.
            Do While Not EOF(lFFile)
                sLine = LineInput(lFFile)

                'to be valid the document type must be at the start followed by a tab
                lPos = sLine.IndexOf(vbTab)
                If lPos >= 0 Then
                    'if it's not a valid type, don't bother bringing it into the general array
                    lType = CInt(Val(sLine.Substring(0, lPos)))

                    If lType > 0 Then
                        ReDim Preserve sData(lDataCount)
                        sData(lDataCount) = sLine
                        lDataCount += 1
                    End If
                End If
            Loop

            ' The file is closed in line on the normal path and again in ExitProc after an error,
            ' with bFileOpen stopping a second close.
            FileClose(lFFile)
            bFileOpen = False
        End If

ExitProc:
        On Error Resume Next
        If bFileOpen Then
            FileClose(lFFile)
            bFileOpen = False
        End If
        myLoadFile = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to load the format file: " & sFile & ": " & Err.Description
        lErr = -100
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Opening in Output mode truncates or creates the file. Only the private file is required to
    ''' exist beforehand, while the public one can be created here.
    ''' </summary>
    Private Function mySaveFile(ByVal sFile As String, ByVal bSavePublic As Boolean) As Integer
        Dim lErr As Integer
        Dim lFFile As Integer
        Dim sData As String
        Dim I As Integer
        Dim bFileOpen As Boolean

        On Error GoTo LocalError

        sData = ""
        bFileOpen = False

        If sFile.Length = 0 Then
            msErrorDescription = "No format file has been specified. Suggestion: Re-Install Accelerator."
            lErr = -101
        ElseIf Not System.IO.File.Exists(sFile) AndAlso Not bSavePublic Then
            msErrorDescription = "The format file does not exist (" & sFile & "). Suggestion: Re-Install Accelerator."
            lErr = -102
        Else
            'write all entries from the arrays into the file
            lFFile = FreeFile()
            FileOpen(lFFile, sFile, OpenMode.Output)
            bFileOpen = True

            'in public mode, skip any docs which are not public level
            'in private mode, skip any docs which are for public level
            'skip creates the extra problem of an infinite loop where a public doc refers back to a private doc with the same name
            'therefore, you don't have to worry about identifying the public doc by name for private or vice versa
            'same reason also eliminates the problem where someone uses the same format in both modes without making a unique copy
            'of the form in each mode and then when you find that doc name, you update the wrong mode
            For I = 0 To mlCount - 1
                ' Each entry is written only to the list file of its own mode, so saving one mode
                ' never copies entries into the other file.
                If mbDocIsPublic(I) = bSavePublic Then
                    'split by tabs
                    'doc type [tab] description [tab] documentFile [tab] extraneousParameters...
                    sData = mlDocType(I).ToString & vbTab & msDocDesc(I) & vbTab & msDocFile(I)

                    'allow for extra fields in the saved file pass through as is
                    If msDocParams(I).Length > 0 Then
                        sData = sData & vbTab & msDocParams(I)
                    End If

                    ' Only the file name is written, not its folder, so after a reload the entry
                    ' resolves to the default folder of its mode. Parameters are written only when
                    ' nonblank, which keeps lines with three fields unchanged.
                    PrintLine(lFFile, sData)
                End If
            Next I

            FileClose(lFFile)
            bFileOpen = False
        End If

ExitProc:
        On Error Resume Next
        If bFileOpen Then
            FileClose(lFFile)
            bFileOpen = False
        End If
        mySaveFile = lErr
        Exit Function

LocalError:
        msErrorDescription = "Unable to save the format file: " & sFile & ": " & Err.Description
        lErr = -101
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Returns the per-user base folder under the roaming application-data folder, ending in WP60
    ''' or WORD6 with no trailing backslash. If the system folder cannot be read, it returns "", and
    ''' every private path below is then blank too.
    ''' </summary>
    Public Function PrivatePath() As String
        On Error Resume Next
        PrivatePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        If PrivatePath.Length > 0 Then
            If Not PrivatePath.EndsWith("\") Then PrivatePath &= "\"
            PrivatePath &= "Harbor Peak Software\Office Accelerator\"
            If mlWordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect Then
                PrivatePath &= "WP60"
            Else
                PrivatePath &= "WORD6"
            End If
        End If
    End Function
    ''' <summary>
    ''' Adds an upper-case type folder, e.g. ...\WORD6\ENVELOPE. Unlike the public version it does
    ''' not check or create the folder.
    ''' </summary>
    Public Function DocPathPrivate() As String
        On Error Resume Next
        DocPathPrivate = PrivatePath()
        If DocPathPrivate.Length > 0 Then
            DocPathPrivate &= "\"
            Select Case mlDocFormatType
                Case AccMenuConstants.DocFormatType_Enum.Envelope
                    DocPathPrivate &= "ENVELOPE"
                Case AccMenuConstants.DocFormatType_Enum.Form
                    DocPathPrivate &= "FORM"
                Case AccMenuConstants.DocFormatType_Enum.Label
                    DocPathPrivate &= "LABEL"
                Case AccMenuConstants.DocFormatType_Enum.Report
                    DocPathPrivate &= "REPORT"
                Case Else
                    DocPathPrivate &= "LETTER"
            End Select
        End If
    End Function
    ''' <summary>
    ''' Reads the shared folder from the per-user VB registry settings, default "". One trailing
    ''' backslash is removed so callers can append "\" safely.
    ''' </summary>
    Public Function PublicPath() As String
        On Error Resume Next
        PublicPath = GetSetting("AccWeb", "AccMenu", "PublicPath", "")
        If PublicPath.Length > 0 Then
            'get rid of an extra slash, if any
            If PublicPath.EndsWith("\") Then PublicPath = PublicPath.Substring(0, PublicPath.Length - 1)
        End If
    End Function
    ''' <summary>
    ''' Returns "" unless the shared folder is set and already exists. Below it, the word-processor
    ''' and lower-case type subfolders are created as needed. If creating either fails, the error
    ''' text is stored and "" is returned.
    ''' </summary>
    Public Function DocPathPublic() As String
        Dim sPath As String

        On Error GoTo LocalError

        'return zero length string on error
        DocPathPublic = ""
        sPath = PublicPath()
        If sPath.Length > 0 Then
            If System.IO.Directory.Exists(sPath) Then
                'create or confirm existence of subdirectory matching current word processor
                If mlWordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect Then
                    sPath &= "\WP60"
                Else
                    sPath &= "\WORD6"
                End If
                If Not System.IO.Directory.Exists(sPath) Then System.IO.Directory.CreateDirectory(sPath)

                'create or confirm existence of subdirectory matching current format type
                Select Case mlDocFormatType
                    Case AccMenuConstants.DocFormatType_Enum.Envelope
                        sPath &= "\envelope"
                    Case AccMenuConstants.DocFormatType_Enum.Form
                        sPath &= "\form"
                    Case AccMenuConstants.DocFormatType_Enum.Label
                        sPath &= "\label"
                    Case AccMenuConstants.DocFormatType_Enum.Report
                        sPath &= "\report"
                    Case Else
                        sPath &= "\letter"
                End Select
                If Not System.IO.Directory.Exists(sPath) Then System.IO.Directory.CreateDirectory(sPath)

                'return the sub directory path which matches the current word processor and format type
                DocPathPublic = sPath
            End If
        End If

ExitProc:
        On Error Resume Next
        Exit Function

LocalError:
        msErrorDescription = Err.Description
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Builds the private list file name from a type prefix and a word-processor extension, e.g.
    ''' ...\WORD6\LETFORM.6WD or ...\WP60\REPFORM.6PF.
    ''' </summary>
    Public Function FormatTabFilePrivate() As String
        On Error Resume Next
        FormatTabFilePrivate = PrivatePath()
        If FormatTabFilePrivate.Length > 0 Then
            FormatTabFilePrivate &= "\"
            Select Case mlDocFormatType
                Case AccMenuConstants.DocFormatType_Enum.Envelope
                    FormatTabFilePrivate &= "ENVFORM"
                Case AccMenuConstants.DocFormatType_Enum.Form
                    FormatTabFilePrivate &= "FORMFORM"
                Case AccMenuConstants.DocFormatType_Enum.Label
                    FormatTabFilePrivate &= "LABFORM"
                Case AccMenuConstants.DocFormatType_Enum.Report
                    FormatTabFilePrivate &= "REPFORM"
                Case Else
                    FormatTabFilePrivate &= "LETFORM"
            End Select
            If mlWordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect Then
                FormatTabFilePrivate &= ".6PF"
            Else
                FormatTabFilePrivate &= ".6WD"
            End If
        End If
    End Function
    ''' <summary>
    ''' Maps the private list file into the shared folder by keeping its last two path segments. For
    ''' example, "&lt;appdata&gt;\...\WORD6\LETFORM.6WD" with public folder "X:\Formats" gives
    ''' "X:\Formats\WORD6\LETFORM.6WD". It returns "" when the public folder is unset or the private
    ''' name is blank.
    ''' </summary>
    Public Function FormatTabFilePublic() As String
        On Error Resume Next
        Dim sPrivate As String
        Dim sPrivateDirs As String
        Dim lPos As Integer
        Dim sPublic As String

        FormatTabFilePublic = ""
        sPrivate = ""
        sPrivateDirs = ""
        sPublic = PublicPath()

        If sPublic.Length > 0 Then
            sPrivate = FormatTabFilePrivate()
            If sPrivate.Length > 0 Then
                sPrivateDirs = "\"
                'back up to the second last backslash in the file name which is just after the windows private path which is not replicated for the public path
                lPos = sPrivate.LastIndexOf(sPrivateDirs)
                ' The second search starts one character before the last backslash, which finds
                ' the backslash before the word-processor folder. The substring from there keeps
                ' its leading backslash.
                If lPos >= 0 Then
                    lPos = sPrivate.LastIndexOf(sPrivateDirs, lPos - 1)
                    If lPos >= 0 Then
                        'tack on the ammendment to the public path
                        FormatTabFilePublic = sPublic & sPrivate.Substring(lPos)
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Matches the full path ignoring case and returns the first matching index, or -1 when none
    ''' matches. The path must use the same folder form as the stored entry, with no trailing or
    ''' doubled backslashes.
    ''' </summary>
    Public Function IndexOfFile(ByVal sPathAndFile As String) As Integer
        Dim I As Integer

        On Error GoTo LocalError

        'return value of -1 means it's not found
        IndexOfFile = -1

        For I = 0 To mlCount - 1
            If sPathAndFile.Equals(Me.DocPathAndFile(I), StringComparison.OrdinalIgnoreCase) Then
                IndexOfFile = I
                Exit For
            End If
        Next I

ExitProc:
        On Error Resume Next
        Exit Function

LocalError:
        msErrorDescription = "Unable to get the file index: " & Err.Description
        IndexOfFile = -1481
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Deletes the file if present and swallows every exception, so NewFormat's rollback cannot
    ''' raise a second error.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)
        Try
            If Not String.IsNullOrEmpty(sFile) Then
                If System.IO.File.Exists(sFile) Then
                    System.IO.File.Delete(sFile)
                End If
            End If
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' Format list fixed to envelopes. All paths and list file names resolve to the envelope variants.
''' </summary>
Public Class AccMenuEnvelopeFormats
    Inherits AccMenuDocFormatsBase

    Public Sub New()
        MyBase.New()
        ' The type is set in the constructor so any load or path call made after construction
        ' already uses the envelope folders and the ENVFORM list file.
        Me.DocFormatType = AccMenuConstants.DocFormatType_Enum.Envelope
    End Sub
End Class
End Namespace
