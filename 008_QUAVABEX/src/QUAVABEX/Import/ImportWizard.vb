' Runs a step-by-step contact import. The user picks a file, maps its columns to contact fields,
' previews the parsed contacts, chooses duplicate-check options and confirms, and then each
' contact is sent to a web API inside a newly created import folder. cDoImport drives a state loop
' over ImportState and calls one private step method per pass. Each step shows a modal form,
' returns zero on success, and sets the shared mbBack and mbCanceled flags that pick the next
' state. Data moves through shared fields: _FileName and msImportFieldIDs feed ParseRecords, which
' fills mContacts, and Options fills mImportOptions, which the save and log code read. Counters
' filled while saving become a summary log, which is saved through the API and shown to the user.
Namespace QUAVABEX.Import
Public Class ImportWizard

#Region "Private Enum Steps"
    ''' <summary>
    ''' Wizard steps in forward order. cDoImport moves forward one step on success and moves to the
    ''' previous step when a form reports Back, so reordering members does not change the flow, but
    ''' every member needs a matching Case.
    ''' </summary>
    Private Enum ImportState As Integer
        GetFileName
        GetMappihgs
        ParseRecords
        Preview
        Options
        StartImport
        DoImport
    End Enum
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Text of the last failure. Each step writes it before returning a nonzero code, and cDoImport
    ''' puts it in the message shown to the user.
    ''' </summary>
    Private _ErrorDescription As String
    ''' <summary>
    ''' Set when a step's form is cancelled. It ends the cDoImport loop, and its finally block then
    ''' skips all logging and messages.
    ''' </summary>
    Private mbCanceled As Boolean
    ''' <summary>
    ''' Set by the mappings, preview, options and start forms when Back is pressed. cDoImport clears
    ''' it before every step, so a stale value never sends the wizard backwards.
    ''' </summary>
    Private mbBack As Boolean
    Private mParentForm As Form
    Private _FileName As String
    ''' <summary>
    ''' Built once by CreateImportFieldList from the built-in list plus the account's custom fields,
    ''' then reused when the user returns to the mappings step.
    ''' </summary>
    Private mImportFieldList As List(Of ImportFieldListItem)
    Private miFileType As FileParser.FileTypeEnum
    ''' <summary>
    ''' One field ID per file column, chosen on the mappings form. ParseRecords uses it to interpret
    ''' each record, and the Has* checks scan it by name prefix.
    ''' </summary>
    Private msImportFieldIDs() As String
    Private mbSkipHeader As Boolean
    ''' <summary>
    ''' Set by ParseRecords when the progress form's stop button is used. cDoImport then returns to
    ''' the mappings step instead of previewing.
    ''' </summary>
    Private mbParseStopped As Boolean
    ''' <summary>
    ''' Contacts parsed from the file. ParseRecords replaces the list on every run, so going back
    ''' and parsing again does not duplicate entries.
    ''' </summary>
    Private mContacts As List(Of DorvaZa.ContactImport.ImportContact)
    ''' <summary>
    ''' The five mbHasMapped* flags are refreshed by Options from msImportFieldIDs. Options uses
    ''' four of them to set up its form, and the log reads the category flag.
    ''' </summary>
    Private mbHasMappedCategoriesToImport As Boolean
    Private mbHasMappedCustomFieldsToImport As Boolean
    Private mbHasMappedEmailAddressToImport As Boolean
    Private mbHasMappedStreetAddressToImport As Boolean
    Private mbHasMappedPhoneToImport As Boolean
    ''' <summary>
    ''' Filled by Options. The state order makes sure it is set before StartImport,
    ''' SaveImportContactApi and the log builders read it.
    ''' </summary>
    Private mImportOptions As ImportWizardOptions
#End Region

#Region "Preview Import - Do the Import - API Only"
    ''' <summary>
    ''' Folder ID and name returned by CreateImportFolderApi. Every saved contact is tagged with
    ''' this ID, and the name is quoted in the final log.
    ''' </summary>
    Private msImportFolderID As String
    Private msImportFolderName As String
    ''' <summary>
    ''' Counts contacts whose save request returned zero. If the import is stopped early it holds
    ''' only the contacts sent so far.
    ''' </summary>
    Private miImported As Integer
    Private miNewContactCount As Integer
    '
    Private miDupContactCheckCount As Integer
    Private miDupContactFoundCount As Integer
    Private miDupContactInImportFolderCount As Integer
    Private miDupContactCatsMergedCount As Integer
    Private miDupContactEditedCount As Integer
    '
    Private miDupPreImportContactCatsMergedCount As Integer
    Private miDupPreImportContactEditedCount As Integer
    '
    Private mbImportStopped As Boolean
    '
    Public Property CreatedCategories As Boolean

    ''' <summary>
    ''' Sends every parsed contact to the API while a modal-style progress form is shown, and
    ''' returns zero on success or a negative code. All counters are reset first, so a repeated run
    ''' reports only its own totals. The import folder is created before any contact is saved
    ''' because each save request carries its ID. Saving stops at the first nonzero reply or when
    ''' the stop button is pressed. A user stop still returns zero, and cDoImport then treats the
    ''' import as saved.
    ''' </summary>
    Private Function DoImportApi() As Int32
        '
        Dim iReply As Integer
        '
        Dim fProgress As frmStopPercent = Nothing
        ' Tracks whether StartModalSim ran, so the finally block closes the form only if it was
        ' actually opened.
        Dim bFormCreated As Boolean = False
        '
        Try
            '
            msImportFolderID = ""
            msImportFolderName = ""
            miImported = 0
            miNewContactCount = 0
            miDupContactCheckCount = 0
            miDupContactFoundCount = 0
            miDupContactInImportFolderCount = 0
            miDupContactCatsMergedCount = 0
            miDupContactEditedCount = 0
            miDupPreImportContactCatsMergedCount = 0
            miDupPreImportContactEditedCount = 0
            mbImportStopped = False
            CreatedCategories = False
            '
            Dim iContactsToImportCount As Integer = mContacts.Count
            '
            fProgress = New frmStopPercent
            fProgress.Text = "Importing Contacts"
            fProgress.SetMessage("Preparing to Import")
            With fProgress
                .PercentOn()
                .StartModalSim(mParentForm)
            End With
            bFormCreated = True
            '
            'Okay, we have a form open. Wait for everything to load.
            '
            Dim dtImportWaitTime As DateTime = Now.AddSeconds(3.0)
            If (iReply = 0) AndAlso (Not mbImportStopped) Then
                mbImportStopped = fProgress.Stopped
                Do While (Not mbImportStopped) AndAlso (dtImportWaitTime > Now())
                    Application.DoEvents()
                    mbImportStopped = fProgress.Stopped
                Loop
            End If
            '
            If (iReply = 0) AndAlso (Not mbImportStopped) Then
                fProgress.SetMessage("Importing Contacts")
                ' A failure here skips the contact loop entirely, and its error code becomes the
                ' return value.
                iReply = CreateImportFolderApi()
                If (iReply = 0) Then
                    Application.DoEvents()
                End If
            End If
            '
            If (iReply = 0) AndAlso (Not mbImportStopped) Then
                '
                For Each uContact As DorvaZa.ContactImport.ImportContact In mContacts

                    ' Exceptions from this call are not caught inside it. They land in the Catch
                    ' below as -247.
                    iReply = SaveImportContactApi(uContact)
                    If iReply <> 0 Then
                        Exit For
                    End If
                    '
                    Application.DoEvents()
                    ' Counted only after a zero reply, so the percentage and the log reflect
                    ' contacts the API accepted. For example, 25 of 100 gives 25 percent.
                    miImported += 1
                    fProgress.SetPercent(miImported, iContactsToImportCount, True)
                    '
                    mbImportStopped = fProgress.Stopped
                    If mbImportStopped Then
                        Exit For
                    End If
                    '
                Next
                '
            End If
            '
            If iReply = 0 Then
                ' Only the status text and percent display change here. The form itself is closed
                ' in the finally block.
                If mbImportStopped Then
                    fProgress.SetMessage("Stopping...")
                    fProgress.PercentOff()
                Else
                    fProgress.SetMessage("Finishing...")
                    fProgress.PercentOff()
                    fProgress.SetStopButton(True, False)
                End If
            End If
            '
        Catch ex As Exception
            ' Any unexpected exception ends the import with -247 and the full exception text.
            ' Counters keep whatever they had reached.
            iReply = -247
            ErrorDescription = ex.ToString
        Finally
            ' Runs on success, error and stop alike, so the progress form never stays open after
            ' this method returns.
            If fProgress IsNot Nothing Then
                If bFormCreated Then
                    fProgress.StopModalSim()
                End If
                fProgress = Nothing
            End If
        End Try
        '
        Return iReply
        '
    End Function

    ''' <summary>
    ''' Asks the API for a new import folder and stores its ID and name. It returns -101 on a
    ''' transport failure, -102 when permission is denied, and -248 on an exception.
    ''' </summary>
    Private Function CreateImportFolderApi() As Int32
        '
        Dim iReply As Int32
        '
        Try
            '
            Dim oSend As New DorvaZa.ContactImport.CreateImportFolderRequest
            oSend.aid = ApiCredentials.gApiAid
            oSend.sid = ApiCredentials.gApiSid
            oSend.tzid = TimeZoneInfo.Local.Id
            ' The folder name is "Import " followed by the local time as day, short month,
            ' four-digit year, and hour:minute with AM/PM.
            oSend.FolderName = "Import " & Date.Now.ToString("d-MMM-yyyy h:mm tt")
            '
            '=============================
            Dim oClient As New OaApiClient.ContactImport.CreateImportFolder(ApiHttpClient.gApiHttpClient)
            iReply = oClient.DoAction(oSend)
            ' A nonzero DoAction result means no usable reply came back, so the HTTP error message
            ' is reported instead of a result object.
            If (iReply <> 0) Then
                '
                'Really bad error Probably network down
                iReply = -101
                ErrorDescription = oClient.HttpError.Message
                '
            Else
                '
                'We go an answer, but maybe permission denied
                Dim oReply As DorvaZa.ContactImport.CreateImportFolderResult = oClient.ResultObject
                If oReply.PermissionDenied Then
                    iReply = -102
                    ErrorDescription = "Permission denied"
                Else
                    ' Stored only on success. On failure the fields keep the empty values set by
                    ' DoImportApi.
                    msImportFolderID = oReply.FolderID
                    msImportFolderName = oReply.FolderName
                End If
                '
            End If
            '
        Catch ex As Exception
            iReply = -248
            ErrorDescription = ex.ToString
        End Try
        '
        Return iReply
        '
    End Function

    ''' <summary>
    ''' Saves one contact into the current import folder and tallies the duplicate outcome from the
    ''' reply. It returns 0, -101 on a transport failure, or -102 when permission is denied.
    ''' </summary>
    Private Function SaveImportContactApi(ByVal uContact As DorvaZa.ContactImport.ImportContact) As Int32
        '
        Dim oSend As New DorvaZa.ContactImport.DoImportRequest
        oSend.aid = ApiCredentials.gApiAid
        oSend.sid = ApiCredentials.gApiSid
        oSend.tzid = TimeZoneInfo.Local.Id
        oSend.Contact = uContact
        ' The email duplicate check is on for either check mode, and name matching is added only
        ' in the email plus first/last mode.
        oSend.IsDupCheckEmailEnabled = (mImportOptions.IsDupCheck_EmailOnly Or mImportOptions.IsDupCheck_EmailFirstLast)
        oSend.DupCheckFirstLast = mImportOptions.IsDupCheck_EmailFirstLast
        oSend.DupMergeAddress = mImportOptions.DupMergeAddress
        oSend.DupMergePhone = mImportOptions.DupMergePhone
        oSend.DupMergeCategory = mImportOptions.DupMergeCategory
        oSend.ImportFolderID = msImportFolderID
        '
        Dim iReply As Int32
        Dim oClient As New OaApiClient.ContactImport.DoImport(ApiHttpClient.gApiHttpClient)
        iReply = oClient.DoAction(oSend)
        If iReply <> 0 Then
            '
            'Really bad error Probably network down
            iReply = -101
            ErrorDescription = oClient.HttpError.Message
            '
        Else
            '
            'We got an answer, but maybe permission denied
            '
            Dim oReply As DorvaZa.ContactImport.DoImportResult = oClient.ResultObject
            If oReply.PermissionDenied Then
                iReply = -102
                ErrorDescription = "Permission denied"
            Else
                '
                If oReply.DupContactCheckDone Then
                    '
                    'We only count done, not succuessful save
                    miDupContactCheckCount += 1
                    '
                    If oReply.DupContactFound Then
                        ' The in-folder, edited and categories-merged counters are only ever
                        ' raised for contacts that were found to be duplicates.
                        miDupContactFoundCount += 1
                        If oReply.DupContactInImportFolder Then
                            miDupContactInImportFolderCount += 1
                        End If
                        If oReply.DupContactEdited Then
                            miDupContactEditedCount += 1
                        End If
                        If oReply.DupContactCatsMerged Then
                            miDupContactCatsMergedCount += 1
                        End If
                    End If
                End If
                ' Counted separately from the duplicate checks, so a contact can raise both the
                ' check count and the new-contact count.
                If oReply.NewContactSaved Then
                    miNewContactCount += 1
                End If
                If oReply.CreatedCategoryCount > 0 Then
                    CreatedCategories = True
                End If
            End If
        End If
        '
        SaveImportContactApi = iReply
        '
    End Function
#End Region

#Region "Import Options"
    ''' <summary>
    ''' Shows the final confirmation form with the file name, contact count and duplicate-check
    ''' summary, and records Back or Cancel. It relies on mImportOptions already being set by
    ''' Options, because DupContactCheckDesc reads it.
    ''' </summary>
    Private Function StartImport() As Int32
        '
        Dim iReply As Integer
        '
        Try
            '
            Using ff As New ImportStartForm
                '
                With ff
                    ' If setup fails, the nonzero code is returned as is and ends the wizard with
                    ' the setup error text.
                    iReply = .SetupForm(_FileName, mContacts.Count, DupContactCheckDesc)
                    If iReply = 0 Then
                        .ShowDialog(mParentForm)
                        mbBack = .BackPressed
                        mbCanceled = .Canceled
                    Else
                        ErrorDescription = "Unable to setup the options form: " & .ErrorDescription
                    End If
                End With
                '
            End Using
            '
        Catch ex As Exception
            iReply = -245
            ErrorDescription = ex.ToString
        End Try
        '
        StartImport = iReply
        '
    End Function

    ''' <summary>
    ''' Works out which kinds of data the current mappings import, shows the options form with those
    ''' flags, and stores the chosen options. The flags are refreshed on every visit, so changing
    ''' the mappings and coming back forward updates them.
    ''' </summary>
    Private Function Options() As Int32
        '
        Dim iReply As Integer
        '
        Try
            '
            mbHasMappedCategoriesToImport = HasCategories()
            mbHasMappedEmailAddressToImport = HasEmailAddress()
            mbHasMappedCustomFieldsToImport = HasCustomFields()
            mbHasMappedStreetAddressToImport = HasStreetAddress()
            mbHasMappedPhoneToImport = HasPhone()
            '
            Using ff As New ImportOptionsForm
                '
                With ff
                    iReply = .SetupForm(mbHasMappedEmailAddressToImport, mbHasMappedStreetAddressToImport, mbHasMappedPhoneToImport, mbHasMappedCategoriesToImport)
                    If iReply = 0 Then
                        .ShowDialog(mParentForm)
                        mbBack = .BackPressed
                        mbCanceled = .Canceled
                        ' Options are read even when Back or Cancel was pressed. Back then leads
                        ' to Preview, and a later forward pass calls this method again.
                        mImportOptions = .GetOptions()
                    Else
                        ErrorDescription = "Unable to setup the options form: " & .ErrorDescription
                    End If
                End With
                '
            End Using
            '
        Catch ex As Exception
            iReply = -245
            ErrorDescription = ex.ToString
        End Try
        '
        Options = iReply
        '
    End Function

    ''' <summary>
    ''' True when any mapped field ID equals Cat_Name, ignoring case. With no match the function
    ''' ends without a Return and gives False, the Boolean default. msImportFieldIDs must not be
    ''' Nothing, which the mappings step ensures.
    ''' </summary>
    Private Function HasCategories() As Boolean
        For i As Integer = 0 To msImportFieldIDs.GetUpperBound(0)
            If msImportFieldIDs(i).Equals("Cat_Name", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' True when any field ID starts with Custom_, ignoring case. Otherwise it gives False.
    ''' </summary>
    Private Function HasCustomFields() As Boolean
        For i As Integer = 0 To msImportFieldIDs.GetUpperBound(0)
            If msImportFieldIDs(i).StartsWith("Custom_", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Prefix match, so any field ID starting with Email_Address counts, with or without a suffix.
    ''' </summary>
    Private Function HasEmailAddress() As Boolean
        For i As Integer = 0 To msImportFieldIDs.GetUpperBound(0)
            If msImportFieldIDs(i).StartsWith("Email_Address", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Only the Address_StreetA prefix is checked, so other address parts alone do not make this
    ''' True.
    ''' </summary>
    Private Function HasStreetAddress() As Boolean
        For i As Integer = 0 To msImportFieldIDs.GetUpperBound(0)
            If msImportFieldIDs(i).StartsWith("Address_StreetA", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' True when any field ID starts with one of five phone prefixes, ignoring case. For example,
    ''' Phone_PhoneFull_Mobile matches on the fourth test. With no match it gives False.
    ''' </summary>
    Private Function HasPhone() As Boolean
        For i As Integer = 0 To msImportFieldIDs.GetUpperBound(0)
            If msImportFieldIDs(i).StartsWith("Phone_Number", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
            If msImportFieldIDs(i).StartsWith("Phone_PhoneAreaNumber", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
            If msImportFieldIDs(i).StartsWith("Phone_PhoneAreaParenNumber", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
            If msImportFieldIDs(i).StartsWith("Phone_PhoneFull", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
            If msImportFieldIDs(i).StartsWith("Phone_Phone10Digits", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
    End Function
#End Region

#Region "Preview Import"
    ''' <summary>
    ''' Shows the parsed contacts next to the field list for review and records Back or Cancel. A
    ''' setup failure ends the wizard with -145.
    ''' </summary>
    Private Function Preview() As Int32
        '
        Dim iReply As Integer
        '
        Try
            '
            Using ff As New ImportPreviewForm
                '
                With ff
                    iReply = .SetupForm(mParentForm, mContacts, mImportFieldList)
                    If iReply = 0 Then
                        .ShowDialog(mParentForm)
                        mbBack = .BackPressed
                        mbCanceled = .Canceled
                    Else
                        ErrorDescription = "Unable to setup the import preview form: " & .ErrorDescription
                    End If
                End With
                '
            End Using
            '
        Catch ex As Exception
            iReply = -145
            ErrorDescription = ex.ToString
        End Try
        '
        Return iReply
        '
    End Function
#End Region

#Region "Read Text File into Database"
    ''' <summary>
    ''' Loads the chosen file and turns each record into a contact in mContacts while a progress
    ''' form is shown. It returns zero on success, the loader's code if loading fails, and the
    ''' parser's code on the first bad record. A user stop returns zero and sets mbParseStopped,
    ''' which cDoImport uses to go back to the mappings step.
    ''' </summary>
    Private Function ParseRecords() As Int32
        '
        Dim iReply As Integer
        '
        Dim fProgress As frmStopPercent = Nothing
        Dim bFormCreated As Boolean = False
        '
        Try
            '
            mContacts = New List(Of DorvaZa.ContactImport.ImportContact)
            '
            fProgress = New frmStopPercent
            fProgress.Text = "Preparing Import Preview"
            fProgress.SetMessage("Preparing Import Preview")
            With fProgress
                .PercentOn()
                .StartModalSim(mParentForm)
            End With
            bFormCreated = True
            '
            'Okay, we have a form open. Wait for everything to load.
            '
            Dim dtParseWaitTime As DateTime = Now.AddSeconds(1.0)
            Dim fpParser As FileParser = Nothing
            '
            If iReply = 0 Then
                fpParser = New FileParser
                With fpParser
                    .FileName = _FileName
                    .FileType = miFileType
                    iReply = .LoadFile()
                    If iReply <> 0 Then
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End If
            '
            If iReply = 0 Then
                '
                mbParseStopped = fProgress.Stopped
                Do While (Not mbParseStopped) AndAlso (dtParseWaitTime > Now())
                    Application.DoEvents()
                    mbParseStopped = fProgress.Stopped
                Loop
                '
            End If
            '
            If iReply = 0 Then
                '
                Dim oParser As New ContactParser()
                Dim FieldValues() As String = fpParser.GetFirstRecord()
                If FieldValues IsNot Nothing Then
                    Dim HeaderValues() As String = Nothing
                    ' With a header row, the first record becomes HeaderValues and parsing starts
                    ' from the record after it.
                    If mbSkipHeader Then
                        HeaderValues = fpParser.GetFirstRecord()
                        FieldValues = fpParser.GetNextRecord()
                    Else
                        'We need to know what you want for HeaderValue() even if
                        'there is no header record. Normally it will be Field_1,
                        'field_2 but it is up to the App to decide. Blank will 
                        'work fine also
                        ReDim HeaderValues(FieldValues.Length)
                        For z As Integer = 0 To HeaderValues.Length - 1
                            HeaderValues(z) = ""
                        Next
                    End If
                    Dim iRow As Integer = 0
                    Do While (FieldValues IsNot Nothing)
                        '
                        iRow += 1
                        '
                        If (FieldValues.Length > 1) OrElse (Not String.IsNullOrWhiteSpace(FieldValues(0))) Then
                            iReply = oParser.ParseContact(msImportFieldIDs, FieldValues, HeaderValues)
                            If iReply = 0 Then
                                mContacts.Add(oParser.Contact)
                            Else
                                ' One bad record aborts the whole parse with its row number. The
                                ' contacts parsed so far stay in mContacts, but the nonzero code
                                ' ends the wizard.
                                ErrorDescription = "Error Parsing Record " & iRow.ToString & ": " & oParser.ErrorDescription
                                Exit Do
                            End If
                        End If
                        FieldValues = fpParser.GetNextRecord()
                        ' Progress is row count over the parser's line count. For example, row 50
                        ' of 200 shows 25 percent.
                        fProgress.SetPercent(iRow, fpParser.LineCount, True)
                        Application.DoEvents()
                        mbParseStopped = fProgress.Stopped()
                        If mbParseStopped Then
                            Exit Do
                        End If
                        '
                    Loop
                End If
                '
            End If

        Catch ex As Exception
            ' Exceptions give -45 with the full text. The finally block still closes the progress
            ' form.
            iReply = -45
            ErrorDescription = ex.ToString
        Finally
            If fProgress IsNot Nothing Then
                If bFormCreated Then
                    fProgress.StopModalSim()
                End If
                fProgress = Nothing
            End If
        End Try
        '
        Return iReply
        '
    End Function
#End Region

#Region "Get Mappings between ImportFile Fields and Oa Fields"
    ''' <summary>
    ''' Builds the field list if needed, shows the mappings form with the current file type, header
    ''' flag and field IDs, and copies the user's choices back only when they move forward. Back or
    ''' Cancel leaves the previous mappings untouched.
    ''' </summary>
    Private Function GetMappings() As Int32
        '
        Dim iReply As Integer
        '
        Try
            '
            CreateImportFieldList()
            '
            Using ff As New ImportMappingsFormApi
                '
                With ff
                    iReply = .SetupForm(mParentForm, _FileName, mImportFieldList, miFileType, mbSkipHeader, msImportFieldIDs)
                    If iReply = 0 Then
                        .ShowDialog(mParentForm)
                        mbCanceled = .Canceled
                        mbBack = .BackPressed
                        If (Not mbCanceled) AndAlso (Not mbBack) Then
                            miFileType = .FileType
                            mbSkipHeader = .SkipHeader
                            ' A failure to read the field IDs gives a nonzero code, which ends the
                            ' wizard even though the form closed normally.
                            iReply = .GetFieldIDsFromForm(msImportFieldIDs)
                            If iReply <> 0 Then
                                ErrorDescription = "Unable to get the selected Field IDs: " + .ErrorDescription
                            End If
                        End If
                    Else
                        ' Falls back to a generic message when the form supplies no error text.
                        If String.IsNullOrWhiteSpace(.ErrorDescription) Then
                            ErrorDescription = "Unable to setup import field mappings form"
                        Else
                            ErrorDescription = .ErrorDescription
                        End If
                    End If
                End With
                '
            End Using
            '
        Catch ex As Exception
            iReply = -145
            ErrorDescription = ex.ToString
        End Try
        '
        Return iReply
        '
    End Function

    ''' <summary>
    ''' Builds mImportFieldList once per wizard instance: the standard fields plus one Custom entry
    ''' for each custom field the API returns. A transport failure throws, and GetMappings turns
    ''' that into -145.
    ''' </summary>
    Private Sub CreateImportFieldList()
        '
        If mImportFieldList Is Nothing Then
            mImportFieldList = ImportFieldListCreator.CreateList()
            '
            Dim oSend As DorvaZa.FieldList.CustomEditListRequest = New DorvaZa.FieldList.CustomEditListRequest
            oSend.aid = ApiCredentials.gApiAid
            oSend.sid = ApiCredentials.gApiSid
            oSend.tzid = TimeZoneInfo.Local.Id
            '
            Dim oClient As New OaApiClient.FieldList.CustomEditList(ApiHttpClient.gApiHttpClient)
            Dim iReply = oClient.DoAction(oSend)
            If (iReply <> 0) Then
                Throw New Exception(oClient.HttpError.Message)
            Else
                Dim oResults = oClient.ResultObject
                ' The null-conditional gives Nothing when Fields is Nothing, and an If treats
                ' Nothing as False, so the loop is skipped.
                If oResults.Fields?.Count > 0 Then
                    For Each uField In oResults.Fields
                        ' The display text is "Custom: " plus the field's name, and the item
                        ' carries an ID built from the custom field's ID.
                        mImportFieldList.Add(New ImportFieldListItem(ImportFieldCreator.CreateCustomField(uField.FieldID), "Custom: " & uField.FieldName))
                    Next
                End If
            End If
            '
        End If
        '
    End Sub
#End Region

#Region "Get File Name - Optional"
    ''' <summary>
    ''' Asks for the import file, starting from the current FileName. Both flags are reset first
    ''' because this is the first step and can be reached from Back.
    ''' </summary>
    Private Function GetFileName() As Int32
        '
        Dim iReply As Int32
        '
        Try
            '
            mbBack = False
            mbCanceled = False
            '
            Using ff As New ImportFileFormApi
                '
                With ff
                    iReply = .SetupForm(FileName)
                    If iReply = 0 Then
                        .ShowDialog(mParentForm)
                        mbCanceled = .Canceled
                        ' On Cancel the previous file name is kept. mbCanceled then ends the loop
                        ' in cDoImport.
                        If Not mbCanceled Then
                            _FileName = .FileName
                        End If
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
                '
            End Using
            '
        Catch ex As Exception
            iReply = -145
            ErrorDescription = ex.ToString
        End Try
        '
        Return iReply
        '
    End Function
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Last error text. It is set to empty in New and overwritten by each failing step.
    ''' </summary>
    Public Property ErrorDescription() As String
        Get
            Return _ErrorDescription
        End Get
        Set(ByVal Value As String)
            _ErrorDescription = Value
        End Set
    End Property
    ''' <summary>
    ''' The file to import. It can be set before cDoImport to prefill the file step, which reads it
    ''' in SetupForm.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal Value As String)
            _FileName = Value
        End Set
    End Property
#End Region

#Region "New"
    ''' <summary>
    ''' Starts with an empty file name, an unknown file type and no import folder, so the first pass
    ''' shows blank choices.
    ''' </summary>
    Public Sub New()
        ErrorDescription = ""
        _FileName = ""
        miFileType = FileParser.FileTypeEnum.Unknown
        msImportFolderID = ""
        msImportFolderName = ""
    End Sub
#End Region

#Region "cDoImport"
    ''' <summary>
    ''' Runs the wizard and returns zero on success or cancel, or the failing step's negative code.
    ''' Each pass runs one step and picks the next state from its code and the Back flag. The loop
    ''' ends on a saved import, any nonzero code, or Cancel. Unless the wizard was cancelled, the
    ''' finally block reports the outcome: a plain message for an empty stopped import, a saved API
    ''' log plus message for a saved import, or the error text.
    ''' </summary>
    Public Function cDoImport(Optional ByVal uParentForm As Form = Nothing) As Int32
        '
        Dim iReply As Integer
        '
        Dim bImportSaved As Boolean = False
        '
        Try
            '
            mbCanceled = False
            mParentForm = uParentForm
            '
            Dim lState As ImportState = ImportState.GetFileName
            ' Checked before every step, so a nonzero code from any step exits at once without
            ' reaching later states.
            Do Until bImportSaved OrElse (iReply <> 0) OrElse mbCanceled
                mbBack = False
                '
                Select Case lState
                    Case ImportState.GetFileName
                        ' GetFileName does not read Back. Cancel alone ends the loop, even though
                        ' the state has already moved forward.
                        iReply = GetFileName()
                        If iReply = 0 Then
                            lState = ImportState.GetMappihgs
                        End If
                        Continue Do
                    Case ImportState.GetMappihgs
                        iReply = GetMappings()
                        If iReply = 0 Then
                            If mbBack Then
                                lState = ImportState.GetFileName
                            Else
                                lState = ImportState.ParseRecords
                            End If
                        End If
                        Continue Do
                    Case ImportState.ParseRecords
                        ' Cleared here because only ParseRecords sets it, and a stale True from an
                        ' earlier stopped parse would wrongly send the user back.
                        mbParseStopped = False
                        iReply = ParseRecords()
                        If iReply = 0 Then
                            ' A stopped parse returns to the mappings step, and the partly filled
                            ' mContacts is rebuilt on the next parse.
                            If mbParseStopped Then
                                lState = ImportState.GetMappihgs
                            Else
                                lState = ImportState.Preview
                            End If
                        End If
                        Continue Do
                    Case ImportState.Preview
                        iReply = Preview()
                        If iReply = 0 Then
                            If mbBack Then
                                lState = ImportState.GetMappihgs
                            Else
                                lState = ImportState.Options
                            End If
                        End If
                        Continue Do
                    Case ImportState.Options
                        iReply = Options()
                        If iReply = 0 Then
                            If mbBack Then
                                lState = ImportState.Preview
                            Else
                                lState = ImportState.StartImport
                            End If
                        End If
                        Continue Do
                    Case ImportState.StartImport
                        iReply = StartImport()
                        If iReply = 0 Then
                            If mbBack Then
                                lState = ImportState.Options
                            Else
                                lState = ImportState.DoImport
                            End If
                        End If
                        Continue Do
                    Case ImportState.DoImport
                        iReply = DoImportApi()
                        If iReply = 0 Then
                            ' Also True when the user stopped the import part-way, because
                            ' DoImportApi still returns zero.
                            bImportSaved = True
                        End If
                        Continue Do
                End Select
                '
            Loop
            '
        Catch ex As Exception
            ' The finally block below still runs and reports this error, because mbCanceled is not
            ' set by the exception.
            iReply = -144
            ErrorDescription = "Error in Import Wizard: " & ex.ToString
        Finally
            If Not mbCanceled Then

                ' Two texts are built: one shown to the user, and one sent to the API log. Only
                ' the API text gets the folder data block.
                Dim sLogDetailsFor_AccLogin4 As String = ""
                Dim sLogDetailsFor_ApiSaveLog As String = ""
                '
                If iReply = 0 Then
                    ' A stop before any contact was saved shows only a short message and saves no
                    ' API log.
                    If (mbImportStopped) AndAlso (miImported = 0) Then
                        sLogDetailsFor_AccLogin4 = "Import stopped"
                    ElseIf bImportSaved Then
                        sLogDetailsFor_ApiSaveLog = CreateLogApi()
                        '
                        Dim sFolder As String =
     Environment.NewLine &
     "<data>" & Environment.NewLine &
     "<id>" & msImportFolderID & "</id>" & Environment.NewLine &
     "</data>" & Environment.NewLine
                        '
                        sLogDetailsFor_AccLogin4 = ""
                        If AccLogin4.gCurrentUser.IsUserType_QUAVABEX Then
                            Dim sAccountName = AccLogin4.gCurrentUser.AccountName
                            ' A leading "quavabex:" prefix is removed, ignoring case, so an
                            ' account named "quavabex:Sales" is shown as "Sales".
                            If sAccountName.StartsWith("quavabex:", StringComparison.OrdinalIgnoreCase) Then
                                sAccountName = sAccountName.Substring("quavabex:".Length)
                            End If
                            sLogDetailsFor_AccLogin4 = "Account: " & sAccountName & Environment.NewLine & Environment.NewLine
                        End If
                        ' The user sees the account line followed by the same summary that is
                        ' saved through the API.
                        sLogDetailsFor_AccLogin4 = sLogDetailsFor_AccLogin4 & sLogDetailsFor_ApiSaveLog
                        '
                        sLogDetailsFor_ApiSaveLog = sLogDetailsFor_ApiSaveLog & sFolder
                        '
                    End If
                Else
                    ' Any nonzero code, including a setup or parse failure, is shown with the
                    ' stored error text, and no API log is saved.
                    sLogDetailsFor_AccLogin4 = "Error in ImportWizard: " & ErrorDescription
                End If
                '
                'Duplicate logs when we get a permission denied
                '
                If Not String.IsNullOrWhiteSpace(sLogDetailsFor_ApiSaveLog) Then
                    ' Saved only when there is API log text, so only after a saved import. A
                    ' permission denial replaces the summary message with that error.
                    Dim ff As DorvaZa.BigHeader.SaveImportLogResult = ApiBigHeader.SaveImportLog(sLogDetailsFor_ApiSaveLog, sLogDetailsFor_AccLogin4)
                    If ff IsNot Nothing Then
                        If ff.PermissionDenied Then
                            sLogDetailsFor_AccLogin4 = "Error saving log: Permission denied"
                        End If
                    End If
                End If
                '
                'AccLogin4
                If Not String.IsNullOrWhiteSpace(sLogDetailsFor_AccLogin4) Then
                    ' Shown only when there is text, so a cancelled wizard shows nothing.
                    ShowMsgBox(mParentForm, sLogDetailsFor_AccLogin4, Nothing, False, False)
                End If
                '
            End If
        End Try
        '
        cDoImport = iReply
        '
    End Function

    ''' <summary>
    ''' Builds the import summary that is saved through the API and shown to the user. It uses the
    ''' time now with the current daylight or standard zone name, the options description, the
    ''' counters, the folder name and whether categories were mapped. Must run after DoImportApi,
    ''' whose counters it reads.
    ''' </summary>
    Private Function CreateLogApi() As String
        '
        Dim dtNow As DateTime = DateTime.Now
        Dim sTimeZoneString As String
        If TimeZoneInfo.Local.IsDaylightSavingTime(dtNow) Then
            sTimeZoneString = TimeZoneInfo.Local.DaylightName
        Else
            sTimeZoneString = TimeZoneInfo.Local.StandardName
        End If
        '
        Dim sDupContactCheckDesc As String = DupContactCheckDesc() & Environment.NewLine & Environment.NewLine
        '
        Dim sDupCheck As String = ""
        ' The numbered duplicate breakdown appears only when a duplicate check was enabled.
        If mImportOptions.IsDupCheck_EmailOnly() OrElse mImportOptions.IsDupCheck_EmailFirstLast() Then
            sDupCheck = "1. New Contacts Created: " & miNewContactCount.ToString & Environment.NewLine
            sDupCheck = sDupCheck & "2. Contacts checked for duplicates "
            If mImportOptions.IsDupCheck_EmailOnly() Then
                sDupCheck = sDupCheck & "(has non-blank email): "
            Else
                sDupCheck = sDupCheck & "(has non-blank email, first name and last name): "
            End If
            sDupCheck = sDupCheck & miDupContactCheckCount.ToString & Environment.NewLine
            sDupCheck = sDupCheck & "3. Contacts not checked for duplicates "
            If mImportOptions.IsDupCheck_EmailOnly() Then
                sDupCheck = sDupCheck & "(has blank email): "
            Else
                sDupCheck = sDupCheck & "(has blank email, first name or last name): "
            End If
            ' Unchecked contacts are derived as imported minus checked. For example, 10 imported
            ' and 7 checked gives 3.
            sDupCheck = sDupCheck & (miImported - miDupContactCheckCount).ToString & Environment.NewLine
            sDupCheck = sDupCheck & "4. Duplicate Contacts found: " & miDupContactFoundCount.ToString & Environment.NewLine
            sDupCheck = sDupCheck & "5. Duplicate Contacts in the Import File: " & miDupContactInImportFolderCount.ToString & Environment.NewLine
            sDupCheck = sDupCheck & "6. Duplicate Contacts edited "
            '
            If mImportOptions.DupMergeAddress OrElse mImportOptions.DupMergePhone Then
                Dim sText As String
                If mImportOptions.DupMergeAddress AndAlso mImportOptions.DupMergePhone Then
                    sText = "(address/phones appended): "
                ElseIf mImportOptions.DupMergeAddress Then
                    sText = "(address appended): "
                Else
                    sText = "(phones appended): "
                End If
                sDupCheck = sDupCheck & sText & miDupContactEditedCount.ToString & Environment.NewLine
            Else
                Dim sText As String = "(address/phones appended): not enabled"
                sDupCheck = sDupCheck & sText & Environment.NewLine
            End If
            '
            sDupCheck = sDupCheck & "7. Duplicate Contacts merged categories: "
            If mImportOptions.DupMergeCategory Then
                sDupCheck = sDupCheck & miDupContactCatsMergedCount.ToString & Environment.NewLine
            Else
                sDupCheck = sDupCheck & "not enabled" & Environment.NewLine
            End If
            '
            sDupCheck = sDupCheck & Environment.NewLine
            '
        End If
        '
        Dim sLog As String
        ' A stopped import that saved at least one contact still gets a full log, headed as
        ' stopped.
        If mbImportStopped Then
            sLog = "*** Import stopped before completion ***"
        Else
            sLog = "*** Import completed successfully ***"
        End If
        sLog = sLog & Environment.NewLine & Environment.NewLine &
     dtNow.ToString & " " & sTimeZoneString & Environment.NewLine & Environment.NewLine &
     "Import File: " & _FileName & Environment.NewLine & Environment.NewLine &
         sDupContactCheckDesc &
     "Contacts in the Import File: " & miImported.ToString & Environment.NewLine & Environment.NewLine &
         sDupCheck &
         Environment.NewLine &
     "*** Import Folder ***" & Environment.NewLine &
     "Import folders appear under the 'Import' tab on the main phone book screen." & Environment.NewLine & Environment.NewLine &
     "All imported contacts were added to the folder " & Environment.NewLine & Environment.NewLine &
     "    " & msImportFolderName & Environment.NewLine & Environment.NewLine &
     Environment.NewLine
        sLog = sLog & "*** Categories ***" & Environment.NewLine
        '
        'changed text if no mapped categories
        If mbHasMappedCategoriesToImport Then
            sLog = sLog & "Imported Categories: Yes" & Environment.NewLine & Environment.NewLine &
     "The contacts were added to the categories mapped in the import file." & Environment.NewLine
        Else
            sLog = sLog & "Imported Categories: No" & Environment.NewLine & Environment.NewLine &
     "The contacts were not added to any categories." & Environment.NewLine
        End If
        '
        'logs the finish of the import process
        sLog = sLog & Environment.NewLine & Environment.NewLine &
     "*** END ***" & Environment.NewLine
        '
        CreateLogApi = sLog
        '
    End Function

    ''' <summary>
    ''' Describes the chosen duplicate check and merge settings. Email-only is tested first, so it
    ''' wins if both modes report True. Used in the start form and the log.
    ''' </summary>
    Private Function DupContactCheckDesc() As String
        '
        If mImportOptions.IsDupCheck_EmailOnly() Then
            DupContactCheckDesc = "Duplicate Contact Check: Enabled" & Environment.NewLine &
         "    Check for exact non-blank: primary email address" & Environment.NewLine & Environment.NewLine &
         DupMergeDesc()
        ElseIf mImportOptions.IsDupCheck_EmailFirstLast() Then
            DupContactCheckDesc = "Duplicate Contact Check: Enabled" & Environment.NewLine &
         "    Check for exact non-blank: primary email address, first name, last name" & Environment.NewLine & Environment.NewLine &
         DupMergeDesc()
        Else
            DupContactCheckDesc = "Duplicate Contact Check: Disabled"
        End If
        '
    End Function

    ''' <summary>
    ''' Lists the enabled merges only when a duplicate check is on. Each word is followed by a
    ''' space, and after Trim the spaces become commas. For example, address and category give
    ''' "Addresses Categories ", which becomes "Addresses, Categories".
    ''' </summary>
    Private Function DupMergeDesc() As String
        '
        Dim sMergeString As String = ""
        If mImportOptions.IsDupCheck_EmailOnly() OrElse mImportOptions.IsDupCheck_EmailFirstLast() Then
            If mImportOptions.DupMergeAddress Then
                sMergeString = sMergeString & "Addresses "
            End If
            If mImportOptions.DupMergePhone Then
                sMergeString = sMergeString & "Phones "
            End If
            If mImportOptions.DupMergeCategory Then
                sMergeString = sMergeString & "Categories "
            End If
        End If
        '
        If sMergeString.Length > 0 Then
            DupMergeDesc = "Duplicate Contact Merging: " & sMergeString.Trim.Replace(" ", ", ")
        Else
            DupMergeDesc = "Duplicate Contact Merging: None"
        End If
        '
    End Function
#End Region
End Class
End Namespace
