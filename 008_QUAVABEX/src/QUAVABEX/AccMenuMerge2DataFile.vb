' Builds the mail-merge data file that a merge document reads. It loads the custom merge field
' list from the API, writes a format-specific header and optional blank records, then writes one
' record per contact, or a single blank record when no contact list is given. CreateForNoContact,
' CreateForContact and CreateForList all call myMergeDataFile. That method prepares the custom
' field arrays and contact selection that myMergeContacts uses for each contact. WordPerfect
' output goes to a BinaryWriter as code page 1252 bytes, other formats to a StreamWriter, and RTF
' also gets a footer. Contacts that cannot be merged are collected and turned into an error code
' or a warning list.
Imports DorvaZa
Imports OaApiClient
Imports System.IO

Namespace QUAVABEX
Public Class AccMenuMerge2DataFile

#Region "Properties"
    Public Property ErrorDescription As String = ""
    ''' <summary>
    ''' Raised after each contact record is written, with the running record count and the size of
    ''' the ID list.
    ''' </summary>
    Public Event ContactCreated(Count As Integer, Total As Integer)
    Public Property MergeSettings As AccMenuMergeDataSettings
    Public Property FailedContacts As String
    ''' <summary>
    ''' Only ever set to True here, once at least one contact record has been written.
    ''' </summary>
    Public Property MergedOneOrMore As Boolean
    ''' <summary>
    ''' Checked before each contact in myMergeContacts, so setting it stops the merge between
    ''' records.
    ''' </summary>
    Public Property CancelMerge As Boolean
#End Region

    ''' <summary>
    ''' Passing Nothing makes myMergeDataFile write a single blank record instead of contact
    ''' records.
    ''' </summary>
    Public Function CreateForNoContact() As Integer
        Try
            CreateForNoContact = myMergeDataFile(Nothing)
        Catch ex As Exception
            CreateForNoContact = -1001
            ErrorDescription = ex.ToString
        End Try
    End Function
    Public Function CreateForContact(ByVal sEntryID As String) As Integer
        Try
            Dim aEntryID As New List(Of String)
            aEntryID.Add(sEntryID)
            CreateForContact = myMergeDataFile(aEntryID)
        Catch ex As Exception
            CreateForContact = -1001
            ErrorDescription = ex.ToString
        End Try
    End Function
    ''' <summary>
    ''' A Nothing list behaves like CreateForNoContact, because myMergeDataFile treats a missing
    ''' list as the no-contact case.
    ''' </summary>
    Public Function CreateForList(ByVal sEntryIDs As List(Of String)) As Integer
        Try
            CreateForList = myMergeDataFile(sEntryIDs)
        Catch ex As Exception
            CreateForList = -1001
            ErrorDescription = ex.ToString
        End Try
    End Function

    Private Function myMergeDataFile(ByVal sEntryIDList As List(Of String)) As Integer

        Dim iReturnValue As Integer
        ' Any runtime error below jumps to L1 and returns -9521 with the error text.
        On Error GoTo L1
        FailedContacts = ""

        ' Table Title = Name, First, Email
        Dim iclsListItemsEx As New DorvaZa.ListItems.ListItemsEx
        Dim request As New DorvaZa.ListItems.GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New DorvaZa.ListItems.ListKey With {
                .UserID = "{00000000-0000-0000-0000-000000000000}",
                .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.CustomMergeFields
                }
            }
        Dim iclsClient As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        Dim iApiReturnValue = iclsClient.DoAction(request)
        ' If the API call fails, the selection stays empty and the padding loop fills it with
        ' blank entries.
        If (iApiReturnValue = 0) Then
            iclsListItemsEx.Selection = iclsClient.ResultObject.Selection
        End If
        ' Pads the field list up to CustomFieldsMin with empty entries. For example, if the API
        ' returns 3 fields, CustomFieldsMin - 3 blanks are added. If the list is already that
        ' long, no blanks are added.
        For iPad As Integer = iclsListItemsEx.Count To AccMenuConstants.CustomFieldsMin - 1
            iclsListItemsEx.SelectionAdd("", -1)
        Next

        ' For example, 10 custom fields give 30 here, and blank records are created with 31.
        Dim iTotalCount As Integer = 20 + iclsListItemsEx.Count
        miCustomFieldIDsCount = iclsListItemsEx.Count
        If (miCustomFieldIDsCount > 0) Then
            ReDim msCustomFieldIDs(miCustomFieldIDsCount - 1)
            ReDim msCustomFieldIDOrder(miCustomFieldIDsCount - 1)
            For i As Integer = 0 To (miCustomFieldIDsCount - 1)
                Dim sUserField As String = iclsListItemsEx.Selection(i)
                ' Blank entries get "" so the Length checks below never meet Nothing. Their order
                ' value keeps its default of 0.
                If (Not String.IsNullOrWhiteSpace(sUserField)) Then
                    AccPBFieldID.ParseDataID(sUserField, msCustomFieldIDs(i), msCustomFieldIDOrder(i))
                Else
                    msCustomFieldIDs(i) = ""
                End If
            Next
        End If

        mContactSelect = New AccContactSelect()
        ' Email is selected whenever output goes to email, and each non-blank custom field ID is
        ' registered so its data is fetched for every contact.
        mContactSelect.SelectEmail = MergeSettings.IsSendOutputToEmail()

        For i As Integer = 0 To (miCustomFieldIDsCount - 1)
            If (msCustomFieldIDs(i).Length > 0) Then
                mContactSelect.SetSelect(msCustomFieldIDs(i))
            End If
        Next

        ' A copy count of zero or less is raised to 1.
        If (MergeSettings.CopyContactCount <= 0) Then
            MergeSettings.CopyContactCount = 1
        End If

        Dim iCreateBlank As AccMenuMerge2ContactApi = Nothing
        ' Blank records are built before any file is opened. An error here skips the zero-contact
        ' record and all writing below.
        If (MergeSettings.DocInsertBlankCount > 0) Then
            iCreateBlank = New AccMenuMerge2ContactApi
            With iCreateBlank
                .MergeSettings = MergeSettings
                iReturnValue = .CreateBlankRecords(MergeSettings.DocInsertBlankCount, iTotalCount + 1)
                If (iReturnValue <> 0) Then
                    ErrorDescription = .ErrorDescription
                End If
            End With
        End If

        Dim iZeroContact As AccMenuMerge2ContactApi = Nothing
        ' The single blank record is made only when there is no ID list and no earlier error.
        If (sEntryIDList Is Nothing AndAlso iReturnValue = 0) Then
            iZeroContact = New AccMenuMerge2ContactApi
            With iZeroContact
                .MergeSettings = MergeSettings
                iReturnValue = .CreateBlankRecords(1, iTotalCount + 1)
                If (iReturnValue <> 0) Then
                    ErrorDescription = .ErrorDescription
                End If
            End With
        End If

        ' Nothing is written when an earlier step failed, so no data file is created then.
        If (iReturnValue = 0) Then
            ' WordPerfect data is written as bytes in code page 1252, one byte per character.
            ' FileMode.Create truncates any existing file.
            If (MergeSettings.IsDataFileFormatWP60) Then

                'Write Word Perfect Zero
                Dim iWPZero As New AccMenuMergeHeaderWP
                iWPZero.SetValues(miCustomFieldIDsCount, MergeSettings.IsDocFormatTypeReport)
                Using f As BinaryWriter = New BinaryWriter(File.Open(MergeSettings.DataFile, FileMode.Create))
                    f.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(iWPZero.Header))
                    f.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(iWPZero.HeaderRecord))
                    If (iCreateBlank IsNot Nothing) Then
                        f.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(iCreateBlank.OutputRecords))
                    End If
                    If (iZeroContact Is Nothing) Then
                        ' myMergeContacts writes through whichever writer is not Nothing, here the
                        ' binary one.
                        iReturnValue = myMergeContacts(Nothing, f, sEntryIDList)
                    Else
                        f.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(iZeroContact.OutputRecords))
                    End If

                End Using
            Else
                ' The StreamWriter overwrites any existing file at this path.
                Using f As StreamWriter = New StreamWriter(MergeSettings.DataFile)
                    Dim sHeadFoot As String = ""
                    If (MergeSettings.IsDataFileFormatRTF) Then
                        Dim iWordHeader As New AccMenuMergeHeaderWord()
                        iWordHeader.SetValues(miCustomFieldIDsCount, MergeSettings.IsDocFormatTypeReport)
                        f.Write(iWordHeader.Header)
                        f.Write(iWordHeader.HeaderRecord)
                        sHeadFoot = iWordHeader.Footer
                    End If
                    If (iCreateBlank IsNot Nothing) Then
                        f.Write(iCreateBlank.OutputRecords)
                    End If
                    If (iZeroContact Is Nothing) Then
                        iReturnValue = myMergeContacts(f, Nothing, sEntryIDList)
                    Else
                        f.Write(iZeroContact.OutputRecords)
                    End If
                    ' The RTF footer is written only when the contact merge returned 0.
                    If (iReturnValue = 0 AndAlso Not String.IsNullOrEmpty(sHeadFoot)) Then
                        f.Write(sHeadFoot)
                    End If
                End Using
            End If
        End If

        ' Quick runs turn any failure into an error: -844 for email output and -845 otherwise.
        ' List runs with at least one merged contact keep the return code and only prefix
        ' FailedContacts with a heading. For example, 5 contacts with 2 failures still return 0
        ' with a list of 2 names, while 0 of 5 merged returns -846 or -847.
        If (FailedContacts.Length > 0) Then
            If (MergeSettings.IsQuick) Then
                If (MergeSettings.IsSendOutputToEmail()) Then
                    ErrorDescription = "The selected contact does not have a valid email address. The document is being canceled."
                    iReturnValue = -844
                Else
                    ErrorDescription = "Unable to create the document for the selected contact."
                    iReturnValue = -845
                End If
            ElseIf (MergedOneOrMore) Then
                If (MergeSettings.IsSendOutputToEmail()) Then
                    FailedContacts = "The following contacts do not have a valid email address:" & Environment.NewLine & FailedContacts
                Else
                    FailedContacts = "Unable to create the document for the following contacts:" & Environment.NewLine & FailedContacts
                End If
            Else
                If (MergeSettings.IsSendOutputToEmail()) Then
                    ErrorDescription = "None of the contacts have a valid email address. The documents are being canceled."
                    iReturnValue = -846
                Else
                    ErrorDescription = "Unable to create the document for any of the contacts. The documents are being canceled."
                    iReturnValue = -847
                End If
            End If
        End If

L0:     On Error Resume Next
        myMergeDataFile = iReturnValue
        Exit Function
' The file is left as far as it was written, and Resume L0 returns the error code.
L1:     ErrorDescription = "Unable to create the data file. The document is being canceled." &
            Environment.NewLine & Environment.NewLine & Err.Description
        iReturnValue = -9521
        Resume L0

    End Function
    ''' <summary>
    ''' Filled by myMergeDataFile and handed to every AccMenuMerge2ContactApi created in
    ''' myMergeContacts.
    ''' </summary>
    Private miCustomFieldIDsCount As Integer
    Private msCustomFieldIDs() As String
    Private msCustomFieldIDOrder() As Integer
    Private mContactSelect As AccContactSelect

    ''' <summary>
    ''' Called only with a non-null list. The log type names are padded to 8 characters, so log
    ''' entries line up. An empty list or a loop stopped by CancelMerge returns 0, and any records
    ''' already written are kept.
    ''' </summary>
    Private Function myMergeContacts(ByVal sw As StreamWriter, bw As BinaryWriter, ByVal sEntryIDs As List(Of String)) As Integer
        Dim sTrackLogType As String = ""
        If (MergeSettings.IsTrackLog) Then
            Select Case MergeSettings.DocFormatType
                Case Is = AccMenuConstants.DocFormatType_Enum.Letter
                    sTrackLogType = "Letter  "
                Case Is = AccMenuConstants.DocFormatType_Enum.Label
                    sTrackLogType = "Label   "
                Case Is = AccMenuConstants.DocFormatType_Enum.Envelope
                    sTrackLogType = "Envelope"
                Case Is = AccMenuConstants.DocFormatType_Enum.Form
                    sTrackLogType = "Form    "
                Case Is = AccMenuConstants.DocFormatType_Enum.Report
                    sTrackLogType = "Report  "
            End Select
        End If
        Dim iRecordCount As Integer
        For Each sEntryID As String In sEntryIDs
            ' One malformed or null GUID stops the whole merge with -101. Records written before
            ' it stay in the file.
            If (Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B")) Then
                myMergeContacts = -101
                ErrorDescription = "Invalid EntryID: " & sEntryID
                Exit For
            End If
            If (CancelMerge) Then Exit For
            Dim iMergeCont As New AccMenuMerge2ContactApi()
            iMergeCont.EntryID = sEntryID
            iMergeCont.CustomFieldIDsCount = miCustomFieldIDsCount
            iMergeCont.CustomFieldIDOrder = msCustomFieldIDOrder
            iMergeCont.CustomFieldIDs = msCustomFieldIDs
            iMergeCont.MergeSettings = MergeSettings
            iMergeCont.SelectEmail = mContactSelect.SelectEmail
            iMergeCont.SelectWeb = mContactSelect.SelectWeb
            iMergeCont.SelectCats = mContactSelect.SelectCats
            iMergeCont.SelectCustom = mContactSelect.SelectCustom
            iMergeCont.SelectPublicNotes = mContactSelect.SelectPublicNotes
            iMergeCont.SelectPrivateNotes = mContactSelect.SelectPrivateNotes

            myMergeContacts = iMergeCont.CreateForContact()

            ' A failure without a contact name aborts with that code. A named failure is reset to
            ' 0, added to FailedContacts, and the loop moves on to the next contact.
            If (myMergeContacts <> 0) Then
                If (String.IsNullOrEmpty(iMergeCont.FailedContactName)) Then
                    ErrorDescription = iMergeCont.ErrorDescription
                    Exit For
                Else
                    myMergeContacts = 0
                    FailedContacts = FailedContacts & iMergeCont.FailedContactName & Environment.NewLine
                End If
            Else

                'Write the contact to the data file
                If (Not sw Is Nothing) Then
                    sw.Write(iMergeCont.OutputRecords)
                Else
                    bw.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(iMergeCont.OutputRecords))
                End If

                MergedOneOrMore = True
                iRecordCount += 1
                RaiseEvent ContactCreated(iRecordCount, sEntryIDs.Count)

                If (MergeSettings.IsTrackLog) Then
                    ' For example, a letter with TrackText "Sent" logs "Letter   Sent". When there
                    ' is no matching type and the text is empty, the trimmed result is empty and
                    ' "Merged" is logged.
                    Dim sTrackLog As String = (sTrackLogType & " " & MergeSettings.TrackText).Trim()
                    If (sTrackLog.Length = 0) Then sTrackLog = "Merged"
                    'TRACK LOG
                    Dim request As New DorvaZa.ContactLog.AddRequest With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id,
                        .EntryID = sEntryID,
                        .LogType = LogTypeStandard,
                        .Description = sTrackLog
                    }
                    Dim iApiClient As New OaApiClient.ContactLog.Add(ApiHttpClient.gApiHttpClient)
                    ' The result of the log call is not checked, so a failed log entry does not
                    ' affect the merge.
                    iApiClient.DoAction(request)
                End If
            End If
            iMergeCont = Nothing
        Next

    End Function
End Class
End Namespace
