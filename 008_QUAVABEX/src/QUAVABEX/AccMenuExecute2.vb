' Runs one contact merge (letter, envelope, label, form or report) or creates a new document
' format for a command, returning 0 or a negative result code and keeping the text of any failure
' in ErrorDescription. DoDocument checks the command, the UserID property and the contact input,
' then dispatches by menu and by Quick or Multiple type to one private pipeline. Each pipeline
' loads stored settings, shows or skips a settings dialog, copies the merge document to a temp
' folder, saves the settings, builds the merge data file in the background, and packs macro
' parameters into SavedParams. The steps share class fields: mbCanceled can be set by any dialog
' or by the background merge and stops every later step, while mbIsNoContact and mbIsFastContinue
' are set only by DoDocument and read by the helpers. DoCreateDocFormat takes a shorter path that
' writes a merge header file, and LogAccMenuActivity records a run through ApiLog.
Namespace QUAVABEX
''' <summary>
''' Callers construct it with the owning form, set UserID, call DoDocument or DoCreateDocFormat, and
''' then read Canceled, SavedParams and ErrorDescription; a run that was canceled still returns 0,
''' so Canceled must be checked before SavedParams is used.
''' </summary>
Public Class AccMenuExecute2

    ''' <summary>
    ''' Written by whichever step fails, and also handed to the API calls, the dialogs and the
    ''' background merge. It is not cleared at the start of a run, so its text only belongs to the
    ''' current call when that call returned a nonzero code.
    ''' </summary>
    Private msErrorDescription As String = ""
    ''' <summary>
    ''' Owner window for every dialog shown here, and also handed to the background merge-data
    ''' builder.
    ''' </summary>
    Private mParentForm As Form

    ''' <summary>
    ''' Cleared at the start of DoDocument and DoCreateDocFormat and set only when the final
    ''' macro-parameter step succeeds, so it stays empty after any failure or cancel.
    ''' </summary>
    Private msSavedParams As String
    ''' <summary>
    ''' Must be set before DoDocument, which rejects the run with -733 unless
    ''' AccGuidHelper.IsValidGuid accepts it with format "B".
    ''' </summary>
    Private msUserID As String = ""
    ''' <summary>
    ''' Reset at the start of each run and set by the settings dialog, the address picker, the
    ''' background merge or the failures dialog. Every pipeline step after that checks it and is
    ''' skipped.
    ''' </summary>
    Private mbCanceled As Boolean = False

    ''' <summary>
    ''' Text returned by the background merge for contacts it could not merge; a non-blank value
    ''' makes myDisplayFailedContacts show a dialog before the macro parameters are built.
    ''' </summary>
    Private msFailedContacts As String
    ''' <summary>
    ''' Copied from the DoDocument arguments so the private pipelines and mySelectAddressApi can
    ''' read them without extra parameters; the helpers depend on DoDocument having set them first.
    ''' </summary>
    Private mbIsNoContact As Boolean = False
    ''' <summary>
    ''' When True, the settings dialog is never shown (its defaults are copied straight into the
    ''' settings) and the address picker is skipped, so the first address is used.
    ''' </summary>
    Private mbIsFastContinue As Boolean = False

    ''' <summary>
    ''' AccMenuExecute Constructor
    ''' </summary>
    ''' <param name="uParentForm">The main form for parenting the dialog.</param>
    Public Sub New(ByVal uParentForm As Form)

        MyBase.New()

        mParentForm = uParentForm

    End Sub

    ''' <summary>
    ''' Also assigned inside myCreateMergeData through this property, so the getter always reflects
    ''' the same field the private methods write.
    ''' </summary>
    Public Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
        Set(ByVal value As String)
            msErrorDescription = value
        End Set
    End Property

    Public Property SavedParams() As String
        Get
            SavedParams = msSavedParams
        End Get
        Set(ByVal value As String)
            msSavedParams = value
        End Set
    End Property

    Public Property UserID() As String
        Get
            UserID = msUserID
        End Get
        Set(ByVal value As String)
            msUserID = value
        End Set
    End Property

    ''' <summary>
    ''' True when the user closed a settings, address or failures dialog without confirming, or when
    ''' the background merge reported a cancel; the result code is still 0 in that case.
    ''' </summary>
    Public ReadOnly Property Canceled() As Boolean
        Get
            Canceled = mbCanceled
        End Get
    End Property

    ''' <summary>
    ''' Holds the failure text from the most recent merge-data run; it is reset each time
    ''' myCreateMergeData starts.
    ''' </summary>
    Public ReadOnly Property FailedContacts() As String
        Get
            FailedContacts = msFailedContacts
        End Get
    End Property

    ''' <summary>
    ''' Executes the selected document format.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <param name="bIsNoContact">If true, a new document with no contact name.</param>
    ''' <param name="bIsFastContinue">If true, no dialog form was displayed.</param>
    ''' <param name="sEntryID">The contact EntryID to merge to the document.</param>
    ''' <param name="uSearchResult">If multiple, then an array of contact EntryIDs.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Public Function DoDocument(ByVal uCommand As AccMenuCommandInput,
                               ByVal bIsNoContact As Boolean,
                               ByVal bIsFastContinue As Boolean,
                               ByVal sEntryID As String,
                               Optional ByVal uSearchResult As List(Of String) = Nothing) As Integer

        ' An Integer starts at 0, so when no validation branch assigns a code the dispatch below
        ' runs.
        Dim lRC As Integer

        ' Any runtime error below jumps to ProcError, which turns it into code -452 with the error
        ' number in hex.
        On Error GoTo ProcError

        ' Reset first so a failed or canceled run never leaves the SavedParams of an earlier run
        ' for the caller to use.
        msSavedParams = ""
        mbCanceled = False

        ' Stored in fields because the pipeline methods and mySelectAddressApi read these flags
        ' rather than taking them as arguments.
        mbIsNoContact = bIsNoContact
        mbIsFastContinue = bIsFastContinue

        ' The checks form one ElseIf chain, so only the first failing one is reported: no command
        ' gives -731, a bad UserID -733, a Quick command needing a contact with a bad EntryID
        ' -732, and a Multiple command with a null or empty list -734. A Quick command with
        ' bIsNoContact True skips the EntryID check entirely.
        If (uCommand Is Nothing) Then
            msErrorDescription = "AccMenu Command is not given"
            lRC = -731
        ElseIf (Not AccGuidHelper.IsValidGuid(msUserID, "B")) Then
            msErrorDescription = "Invalid UserID: " & msUserID
            lRC = -733
        ElseIf (uCommand.IsTypeQuick AndAlso Not mbIsNoContact) Then
            If (Not AccGuidHelper.IsValidGuid(sEntryID, "B")) Then
                msErrorDescription = "Invalid EntryID: " & sEntryID
                lRC = -732
            End If
        ElseIf (uCommand.IsTypeMultiple) Then
            If ((uSearchResult Is Nothing) OrElse (uSearchResult.Count <= 0)) Then
                msErrorDescription = "No contacts are in the search result."
                lRC = -734
            End If
        End If

        ' Reports exist only as Multiple, so a Quick report, like any menu and type pair not
        ' listed, falls through to -855 with the command text in the description.
        If (lRC = 0) Then
            If (uCommand.IsMenuLetter AndAlso uCommand.IsTypeQuick) Then
                ' Quick variants pass the single EntryID; Multiple variants pass an empty EntryID
                ' and the search-result list instead.
                lRC = myDoLetter(uCommand, sEntryID)

            ElseIf (uCommand.IsMenuLetter AndAlso uCommand.IsTypeMultiple) Then
                lRC = myDoLetter(uCommand, "", uSearchResult)

            ElseIf (uCommand.IsMenuEnvelope AndAlso uCommand.IsTypeQuick) Then
                lRC = myDoEnvelope(uCommand, sEntryID)

            ElseIf (uCommand.IsMenuEnvelope AndAlso uCommand.IsTypeMultiple) Then
                lRC = myDoEnvelope(uCommand, "", uSearchResult)

            ElseIf (uCommand.IsMenuLabel AndAlso uCommand.IsTypeQuick) Then
                lRC = myDoLabel(uCommand, sEntryID)

            ElseIf (uCommand.IsMenuLabel AndAlso uCommand.IsTypeMultiple) Then
                lRC = myDoLabel(uCommand, "", uSearchResult)

            ElseIf (uCommand.IsMenuForm AndAlso uCommand.IsTypeQuick) Then
                lRC = myDoForm(uCommand, sEntryID)

            ElseIf (uCommand.IsMenuForm AndAlso uCommand.IsTypeMultiple) Then
                lRC = myDoForm(uCommand, "", uSearchResult)

            ElseIf (uCommand.IsMenuReport AndAlso uCommand.IsTypeMultiple) Then
                lRC = myDoReport(uCommand, uSearchResult)

            Else
                msErrorDescription = "Invalid AccMenu Command: " & uCommand.MenuCommand
                lRC = -855
            End If
        End If

ExitProc:
        ' Errors are ignored from here on so that returning the code cannot jump back into
        ' ProcError.
        On Error Resume Next
        DoDocument = lRC
        Exit Function

ProcError:
        ' Err is read into locals before anything else runs, since later calls could reset it.
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        ' myFormatHex pads the error number to eight hex digits, so error 5 appears as
        ' "(00000005h)".
        msErrorDescription = "Unable to process the Accelerator Menu Document: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -452
        ' Resume clears the error state and carries on at ExitProc, which returns lRC.
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Executes the selected Letter document.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <param name="sEntryID">The contact EntryID to merge to the document.</param>
    ''' <param name="uSearchResult">If multiple, then an array of contact EntryIDs.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Private Function myDoLetter(ByVal uCommand As AccMenuCommandInput, ByVal sEntryID As String, Optional uSearchResult As List(Of String) = Nothing) As Integer

        ' Stays 0 while every stage succeeds; each stage below is guarded by lRC = 0 AndAlso Not
        ' mbCanceled, so the first failure or cancel skips the rest and lRC is returned unchanged.
        Dim lRC As Integer

        ' Zero-based address index for the merge; stays 0 unless the address picker returns a
        ' different choice.
        Dim iSelectedAddress As Integer

        On Error GoTo ProcError

        Dim uContact As DorvaZa.Contact.EditGetResult = Nothing
        Dim uNameFormat As AccContactNameFormat = Nothing

        ' Cleared again here so a cancel from an earlier run cannot stop this pipeline.
        mbCanceled = False

        ' A contact is fetched only for a single-contact run that has a contact; for Multiple or
        ' no-contact runs uContact and uNameFormat stay Nothing and are passed on that way.
        If (Not mbIsNoContact AndAlso Not uCommand.IsTypeMultiple) Then
            uContact = ApiContactItem.GetContactAddresses(sEntryID, msErrorDescription, False)
            If (uContact Is Nothing) Then
                ' -101 means the lookup returned nothing; the lookup was given msErrorDescription
                ' for its own message. A contact the user may not read gets -102 instead.
                lRC = -101
            ElseIf (uContact.PermissionDenied) Then
                lRC = -102
                msErrorDescription = "Permission denied"
            Else
                ' The contact's name parts are copied into an AccContactNameFormat because that is
                ' the type the letter dialog's SetupForm takes.
                uNameFormat = New AccContactNameFormat
                With uContact.Name
                    uNameFormat.Title = .Title
                    uNameFormat.First = .First
                    uNameFormat.Middle = .Middle
                    uNameFormat.Last = .Last
                    uNameFormat.Post = .Post
                    uNameFormat.Nickname = .Nickname
                    uNameFormat.Company = .Company
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' May set mbCanceled if the user closes the address picker, which skips every later
            ' step.
            lRC = mySelectAddressApi(iSelectedAddress, uCommand.IsTypeQuick, uContact)
        End If

        Dim uSettings As DorvaZa.AccMenu.LetterSettingsEx = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uSettings = ApiAccMenu.GetLetterSettings(uCommand.IsTypeQuick, msErrorDescription)
            If (uSettings Is Nothing) Then
                lRC = -101
            Else
                With uSettings
                    ' The count drives both the empty check and the default merge range: Quick is
                    ' always 1, Multiple is the list size, so a list of 40 gives 40 and a range of
                    ' 1 to 40.
                    If (.IsQuick) Then
                        .TotalContactCount = 1
                    Else
                        .TotalContactCount = uSearchResult.Count
                    End If
                    .WordProcessor = uCommand.WordProcessor
                    .UseNameTitle = uCommand.UseNameTitle
                    ' NoPrinterAny turns both printer options off; otherwise each flag acts alone,
                    ' so only NoPrinterDefault set gives NoPrinterDefault True and NoPrinterOther
                    ' False.
                    .NoPrinterDefault = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterDefault
                    .NoPrinterOther = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterOther
                    .CanEmailMerge = uCommand.IsPropertyCanEmailMerge
                    .CanEmailSubject = uCommand.IsPropertyCanEmailSubject
                    .CanEmailAsAttachment = uCommand.IsPropertyCanEmailAttachment

                    ' Guards the merge against a count of zero, giving -898.
                    If (.TotalContactCount <= 0) Then
                        lRC = -898
                        msErrorDescription = "No contacts are selected to merge."
                    End If
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' The dialog is disposed by Using whichever branch runs. A SetupForm failure only
            ' copies its message; in the normal path the cursor is the arrow while the dialog is
            ' open and the wait cursor afterwards, and leaving without saving counts as a cancel.
            Using oForm As frmAccLetter = New frmAccLetter
                lRC = oForm.SetupForm(uSettings, uNameFormat)
                If (lRC <> 0) Then
                    msErrorDescription = oForm.ErrorDescription
                ElseIf (Not mbIsFastContinue) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    oForm.ShowDialog(mParentForm)
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    mbCanceled = Not oForm.IsSave
                Else
                    ' Fast continue applies the form's settings without showing it and clears
                    ' RangeIsSelect, so a Multiple run always merges the whole list, 1 to
                    ' TotalContactCount.
                    lRC = oForm.CopySettingsFromForm
                    If (lRC <> 0) Then
                        msErrorDescription = oForm.ErrorDescription
                    End If
                    uSettings.RangeIsSelect = False
                End If
            End Using
        End If

        Dim sTempMergeDocPathAndFile As String = ""

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' The merge document is copied before the settings are saved, so a failed copy (-8825)
            ' also leaves the stored settings unchanged.
            lRC = myCopyToTempFolder(uSettings.DocPathAndFile, sTempMergeDocPathAndFile)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Saving runs only after the dialog has confirmed the settings and the copy succeeded.
            lRC = ApiAccMenu.SaveLetterSettings(uSettings, msErrorDescription)
        End If

        Dim uMergeSettings As AccMenuMergeDataSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uMergeSettings = New AccMenuMergeDataSettings
            With uMergeSettings
                .DocFormatType = AccMenuConstants.DocFormatType_Enum.Letter
                .DataFileFormat = uCommand.DataFileFormat
                .IsQuick = uSettings.IsQuick
                .IsNoContact = mbIsNoContact

                ' The prefix tells Quick and Multiple letter data files apart: LETQ or LETM.
                If (.IsQuick) Then
                    .DataFilePrefix = "LETQ"
                Else
                    .DataFilePrefix = "LETM"
                End If

                .SendOutputTo = CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum)
                ' Quick always merges record 1 only. For Multiple, a range chosen in the dialog is
                ' used as given, for example 5 to 10 of 25; otherwise it is 1 to the total, 1 to
                ' 25.
                If (.IsQuick) Then
                    .RangeStart = 1
                    .RangeEnd = 1
                ElseIf (uSettings.RangeIsSelect) Then
                    .RangeStart = uSettings.RangeStart
                    .RangeEnd = uSettings.RangeEnd
                Else
                    .RangeStart = 1
                    .RangeEnd = uSettings.TotalContactCount
                End If

                .DocContactName = uSettings.ContactNameValue
                .DocSalutation = uSettings.SalutationValue
                .DocInsertBlankCount = 0
                .UsePostalReg = uSettings.UsePostalReg
                .UseBarCode = uSettings.UseBarcode
                ' Letters always include name, position, company and department, unlike envelopes
                ' and labels, which take these switches from their settings.
                .DocUseContactName = True
                .DocUseContactPosition = True
                .DocUseContactCompany = True
                .DocUseContactDept = True
                .DocUseUpperName = False
                .DocPhoneStyleIsRange = False
                ' The address index chosen by mySelectAddressApi, and only one address is merged
                ' per contact.
                .DocAddressIndex = iSelectedAddress
                .DocAddressCountMax = 1
                .CopyContactCount = 1

                .IsTrackLog = uSettings.IsTrackLog
                .TrackText = uSettings.TrackText

                .CSZFormat = uCommand.CSZFormat
                .DefaultCountry = uCommand.DefaultCountry

                .UseNameTitle = uCommand.UseNameTitle

            End With

            ' The Quick call passes the EntryID; the Multiple call leaves the EntryID argument out
            ' and passes the list, matching the optional parameters of myCreateMergeData.
            If (uMergeSettings.IsQuick) Then
                lRC = myCreateMergeData(uMergeSettings, sEntryID)
            Else
                lRC = myCreateMergeData(uMergeSettings, , uSearchResult)
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Shows merge failures, if any; closing that dialog without OK sets mbCanceled and
            ' skips the macro parameters.
            myDisplayFailedContacts()
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' The output target, the temp document copy and the data file are packed by
            ' SetSavedParams into one string; only a 0 result copies it to msSavedParams.
            Dim uParams As AccMenuLetterMacroParams = New AccMenuLetterMacroParams
            With uParams
                .IsQuick = uCommand.IsTypeQuick
                .ReturnCommand = mySendOutputToCommand(CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum))
                .MergeDocPathAndFile = sTempMergeDocPathAndFile
                .MergeDataPathAndFile = uMergeSettings.DataFile
                .SetPrinter(uSettings.IsSendOutputToOtherPrinter, uSettings.PrinterDeviceName)
                .SetEmail(uSettings.IsSendOutputToEmail, uSettings.EmailSubject, uSettings.EmailAsAttachment)
                .DateFormatValue = uSettings.DateFormatValue
                .SetClosing(uSettings.ClosingValue, uSettings.ClosingName, uSettings.ClosingPosition)
                .SetEncString(uSettings.EncValue, uSettings.EncSeparator, uSettings.EncPrefix)
                ' Attachment and CC text use the same separator as enclosures, EncSeparator,
                ' because the settings carry only that one.
                .SetAttString(uSettings.AttValue, uSettings.EncSeparator, uSettings.AttPrefix)
                .SetCCString(uSettings.CCValue, uSettings.EncSeparator, uSettings.CCPrefix)
                .SetInitials(uSettings.Initials, uSettings.UseInitials)
                .SetReturnAddress(uSettings.ReturnAddressValue, uSettings.UseReturnAddress)
                .SetSkipLineCount(uSettings.SkipLineCount, uSettings.UseLetterHead)
                lRC = .SetSavedParams
                If (lRC = 0) Then
                    msSavedParams = .SavedParams
                Else
                    msErrorDescription = .ErrorDescription
                End If
            End With
        End If

ExitProc:
        On Error Resume Next
        myDoLetter = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to perform the Letter merge: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -452
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Executes the selected Envelope document.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <param name="sEntryID">The contact EntryID to merge to the document.</param>
    ''' <param name="uSearchResult">If multiple, then an array of contact EntryIDs.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Private Function myDoEnvelope(ByVal uCommand As AccMenuCommandInput, ByVal sEntryID As String, Optional uSearchResult As List(Of String) = Nothing) As Integer

        ' Same staged pattern as the letter pipeline; each stage runs only while lRC is 0 and
        ' nothing was canceled.
        Dim lRC As Integer

        ' Zero-based address index, 0 unless the picker returns another choice.
        Dim iSelectedAddress As Integer

        On Error GoTo ProcError

        Dim uContact As DorvaZa.Contact.EditGetResult = Nothing
        Dim uNameFormat As AccContactNameFormat = Nothing

        mbCanceled = False

        ' Only a single-contact run with a contact looks up the contact; Multiple and no-contact
        ' runs leave uContact and uNameFormat as Nothing.
        If (Not mbIsNoContact AndAlso Not uCommand.IsTypeMultiple) Then
            uContact = ApiContactItem.GetContactAddresses(sEntryID, msErrorDescription, False)
            If (uContact Is Nothing) Then
                lRC = -101
            ElseIf (uContact.PermissionDenied) Then
                lRC = -102
                msErrorDescription = "Permission denied"
            Else
                ' The name parts are copied into the AccContactNameFormat that the envelope
                ' dialog's SetupForm takes.
                uNameFormat = New AccContactNameFormat
                With uContact.Name
                    uNameFormat.Title = .Title
                    uNameFormat.First = .First
                    uNameFormat.Middle = .Middle
                    uNameFormat.Last = .Last
                    uNameFormat.Post = .Post
                    uNameFormat.Nickname = .Nickname
                    uNameFormat.Company = .Company
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = mySelectAddressApi(iSelectedAddress, uCommand.IsTypeQuick, uContact)
        End If

        Dim uSettings As DorvaZa.AccMenu.EnvelopeSettingsEx = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uSettings = ApiAccMenu.GetEnvelopeSettings(uCommand.IsTypeQuick, msErrorDescription)
            If (uSettings Is Nothing) Then
                lRC = -101
            Else
                With uSettings
                    ' Quick counts one contact, Multiple counts the list; zero gives -898 below.
                    If (.IsQuick) Then
                        .TotalContactCount = 1
                    Else
                        .TotalContactCount = uSearchResult.Count
                    End If
                    .WordProcessor = uCommand.WordProcessor
                    .UseNameTitle = uCommand.UseNameTitle
                    .NoPrinterDefault = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterDefault
                    .NoPrinterOther = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterOther
                    ' Email merge is always off for envelopes, whatever the command says; subject
                    ' and attachment still come from the command.
                    .CanEmailMerge = False
                    .CanEmailSubject = uCommand.IsPropertyCanEmailSubject
                    .CanEmailAsAttachment = uCommand.IsPropertyCanEmailAttachment

                    If (.TotalContactCount <= 0) Then
                        lRC = -898
                        msErrorDescription = "No contacts are selected to merge."
                    End If
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' A SetupForm failure only records its message. The dialog path treats closing without
            ' saving as a cancel; fast continue copies the form's defaults and forces the
            ' whole-list range.
            Using oForm As frmAccEnvelope = New frmAccEnvelope
                lRC = oForm.SetupForm(uSettings, uNameFormat)
                If (lRC <> 0) Then
                    msErrorDescription = oForm.ErrorDescription
                ElseIf (Not mbIsFastContinue) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    oForm.ShowDialog(mParentForm)
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    mbCanceled = Not oForm.IsSave
                Else
                    lRC = oForm.CopySettingsFromForm
                    If (lRC <> 0) Then
                        msErrorDescription = oForm.ErrorDescription
                    End If
                    uSettings.RangeIsSelect = False
                End If
            End Using
        End If

        Dim sTempMergeDocPathAndFile As String = ""

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Copy first, then save settings, so a failed copy leaves the stored envelope settings
            ' unchanged.
            lRC = myCopyToTempFolder(uSettings.DocPathAndFile, sTempMergeDocPathAndFile)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = ApiAccMenu.SaveEnvelopeSettings(uSettings, msErrorDescription)
        End If

        Dim uMergeSettings As AccMenuMergeDataSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uMergeSettings = New AccMenuMergeDataSettings
            With uMergeSettings
                .DocFormatType = AccMenuConstants.DocFormatType_Enum.Envelope
                .DataFileFormat = uCommand.DataFileFormat
                .IsQuick = uSettings.IsQuick
                .IsNoContact = mbIsNoContact

                ' Data file prefix ENVQ for Quick runs, ENVM for Multiple runs.
                If (.IsQuick) Then
                    .DataFilePrefix = "ENVQ"
                Else
                    .DataFilePrefix = "ENVM"
                End If

                .SendOutputTo = CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum)
                ' Quick merges record 1 only; Multiple uses a range chosen in the dialog or else 1
                ' to the total.
                If (.IsQuick) Then
                    .RangeStart = 1
                    .RangeEnd = 1
                ElseIf (uSettings.RangeIsSelect) Then
                    .RangeStart = uSettings.RangeStart
                    .RangeEnd = uSettings.RangeEnd
                Else
                    .RangeStart = 1
                    .RangeEnd = uSettings.TotalContactCount
                End If

                .DocContactName = uSettings.ContactNameValue
                ' Envelopes carry no salutation; which contact fields appear comes from the
                ' envelope settings, not fixed values as for letters.
                .DocSalutation = ""
                .DocInsertBlankCount = 0
                .UsePostalReg = uSettings.UsePostalReg
                .UseBarCode = uSettings.UseBarcode
                .DocUseContactName = uSettings.UseContactName
                .DocUseContactPosition = uSettings.UseContactPosition
                .DocUseContactCompany = uSettings.UseContactCompany
                .DocUseContactDept = uSettings.UseContactDept
                .DocUseUpperName = False
                .DocPhoneStyleIsRange = False
                .DocAddressIndex = iSelectedAddress
                .DocAddressCountMax = 1
                .CopyContactCount = 1

                .IsTrackLog = uSettings.IsTrackLog
                .TrackText = uSettings.TrackText

                .CSZFormat = uCommand.CSZFormat
                .DefaultCountry = uCommand.DefaultCountry

                .UseNameTitle = uCommand.UseNameTitle

            End With

            ' Quick passes the EntryID, Multiple passes the list.
            If (uMergeSettings.IsQuick) Then
                lRC = myCreateMergeData(uMergeSettings, sEntryID)
            Else
                lRC = myCreateMergeData(uMergeSettings, , uSearchResult)
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            myDisplayFailedContacts()
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            Dim uParams As AccMenuEnvelopeMacroParams = New AccMenuEnvelopeMacroParams
            With uParams
                .IsQuick = uCommand.IsTypeQuick
                .ReturnCommand = mySendOutputToCommand(CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum))
                .MergeDocPathAndFile = sTempMergeDocPathAndFile
                .MergeDataPathAndFile = uMergeSettings.DataFile
                .SetPrinter(uSettings.IsSendOutputToOtherPrinter, uSettings.PrinterDeviceName)
                .SetEmail(uSettings.IsSendOutputToEmail, uSettings.EmailSubject, uSettings.EmailAsAttachment)
                ' For envelopes the skip-line count travels with the return address, not with a
                ' letterhead setting as for letters.
                .SetReturnAddress(uSettings.ReturnAddressValue, uSettings.UseReturnAddress, uSettings.SkipLineCount)
                .Endorsement = uSettings.Endorsement
                .Notation = uSettings.Notation
                lRC = .SetSavedParams
                If (lRC = 0) Then
                    msSavedParams = .SavedParams
                Else
                    msErrorDescription = .ErrorDescription
                End If
            End With
        End If

ExitProc:
        On Error Resume Next
        myDoEnvelope = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to perform the Envelope merge: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -452
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Executes the selected Form document.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <param name="sEntryID">The contact EntryID to merge to the document.</param>
    ''' <param name="uSearchResult">If multiple, then an array of contact EntryIDs.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Private Function myDoForm(ByVal uCommand As AccMenuCommandInput, ByVal sEntryID As String, Optional uSearchResult As List(Of String) = Nothing) As Integer

        ' Same staged pattern as the other pipelines, but no name format is built because the form
        ' dialog's SetupForm takes only the settings.
        Dim lRC As Integer

        Dim iSelectedAddress As Integer

        On Error GoTo ProcError

        Dim uContact As DorvaZa.Contact.EditGetResult = Nothing

        mbCanceled = False

        ' The contact is fetched only to check access and supply addresses to the picker; its name
        ' is not used by this pipeline.
        If (Not mbIsNoContact AndAlso Not uCommand.IsTypeMultiple) Then
            uContact = ApiContactItem.GetContactAddresses(sEntryID, msErrorDescription, False)
            If (uContact Is Nothing) Then
                lRC = -101
            ElseIf (uContact.PermissionDenied) Then
                lRC = -102
                msErrorDescription = "Permission denied"
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = mySelectAddressApi(iSelectedAddress, uCommand.IsTypeQuick, uContact)
        End If

        Dim uSettings As DorvaZa.AccMenu.FormSettingsEx = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uSettings = ApiAccMenu.GetFormSettings(uCommand.IsTypeQuick, msErrorDescription)
            If (uSettings Is Nothing) Then
                lRC = -101
            Else
                With uSettings
                    ' Quick counts one contact, Multiple counts the list; zero gives -898 below.
                    If (.IsQuick) Then
                        .TotalContactCount = 1
                    Else
                        .TotalContactCount = uSearchResult.Count
                    End If
                    .WordProcessor = uCommand.WordProcessor
                    .UseNameTitle = uCommand.UseNameTitle
                    .NoPrinterDefault = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterDefault
                    .NoPrinterOther = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterOther
                    .CanEmailMerge = uCommand.IsPropertyCanEmailMerge
                    .CanEmailSubject = uCommand.IsPropertyCanEmailSubject
                    .CanEmailAsAttachment = uCommand.IsPropertyCanEmailAttachment

                    If (.TotalContactCount <= 0) Then
                        lRC = -898
                        msErrorDescription = "No contacts are selected to merge."
                    End If
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' A SetupForm failure only records its message; otherwise the dialog is shown, or
            ' under fast continue its defaults are copied and the whole-list range is forced.
            Using oForm As frmAccForm = New frmAccForm
                lRC = oForm.SetupForm(uSettings)
                If (lRC <> 0) Then
                    msErrorDescription = oForm.ErrorDescription
                ElseIf (Not mbIsFastContinue) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    oForm.ShowDialog(mParentForm)
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    mbCanceled = Not oForm.IsSave
                Else
                    lRC = oForm.CopySettingsFromForm
                    If (lRC <> 0) Then
                        msErrorDescription = oForm.ErrorDescription
                    End If
                    uSettings.RangeIsSelect = False
                End If
            End Using
        End If

        Dim sTempMergeDocPathAndFile As String = ""

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Copy first, then save settings, so a failed copy leaves the stored form settings
            ' unchanged.
            lRC = myCopyToTempFolder(uSettings.DocPathAndFile, sTempMergeDocPathAndFile)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = ApiAccMenu.SaveFormSettings(uSettings, msErrorDescription)
        End If

        Dim uMergeSettings As AccMenuMergeDataSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uMergeSettings = New AccMenuMergeDataSettings
            With uMergeSettings
                .DocFormatType = AccMenuConstants.DocFormatType_Enum.Form
                .DataFileFormat = uCommand.DataFileFormat
                .IsQuick = uSettings.IsQuick
                .IsNoContact = mbIsNoContact

                ' Data file prefix FRMQ for Quick runs, FRMM for Multiple runs.
                If (.IsQuick) Then
                    .DataFilePrefix = "FRMQ"
                Else
                    .DataFilePrefix = "FRMM"
                End If

                .SendOutputTo = CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum)
                ' Quick merges record 1 only; Multiple uses the chosen range or else 1 to the
                ' total.
                If (.IsQuick) Then
                    .RangeStart = 1
                    .RangeEnd = 1
                ElseIf (uSettings.RangeIsSelect) Then
                    .RangeStart = uSettings.RangeStart
                    .RangeEnd = uSettings.RangeEnd
                Else
                    .RangeStart = 1
                    .RangeEnd = uSettings.TotalContactCount
                End If

                ' Forms take neither a contact-name style nor a salutation, and always include
                ' name, position, company and department.
                .DocContactName = ""
                .DocSalutation = ""
                .DocInsertBlankCount = 0
                .UsePostalReg = uSettings.UsePostalReg
                .UseBarCode = uSettings.UseBarcode
                .DocUseContactName = True
                .DocUseContactPosition = True
                .DocUseContactCompany = True
                .DocUseContactDept = True
                .DocUseUpperName = False
                .DocPhoneStyleIsRange = False
                .DocAddressIndex = iSelectedAddress
                .DocAddressCountMax = 1
                .CopyContactCount = 1

                .IsTrackLog = uSettings.IsTrackLog
                .TrackText = uSettings.TrackText

                .CSZFormat = uCommand.CSZFormat
                .DefaultCountry = uCommand.DefaultCountry

                .UseNameTitle = uCommand.UseNameTitle

            End With

            ' Quick passes the EntryID, Multiple passes the list.
            If (uMergeSettings.IsQuick) Then
                lRC = myCreateMergeData(uMergeSettings, sEntryID)
            Else
                lRC = myCreateMergeData(uMergeSettings, , uSearchResult)
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            myDisplayFailedContacts()
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            Dim uParams As AccMenuFormMacroParams = New AccMenuFormMacroParams
            With uParams
                .IsQuick = uCommand.IsTypeQuick
                .ReturnCommand = mySendOutputToCommand(CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum))
                .MergeDocPathAndFile = sTempMergeDocPathAndFile
                .MergeDataPathAndFile = uMergeSettings.DataFile
                .SetPrinter(uSettings.IsSendOutputToOtherPrinter, uSettings.PrinterDeviceName)
                .SetEmail(uSettings.IsSendOutputToEmail, uSettings.EmailSubject, uSettings.EmailAsAttachment)
                .SetReturnAddress(uSettings.ReturnAddressValue, uSettings.UseReturnAddress)
                ' Forms add a salesman name and a date format; the return address has no skip-line
                ' count here.
                .SalesmanName = uSettings.SalesmanName
                .DateFormatValue = uSettings.DateFormatValue

                lRC = .SetSavedParams
                If (lRC = 0) Then
                    msSavedParams = .SavedParams
                Else
                    msErrorDescription = .ErrorDescription
                End If
            End With
        End If

ExitProc:
        On Error Resume Next
        myDoForm = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to perform the Form merge: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -452
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Executes the selected Label document.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <param name="sEntryID">The contact EntryID to merge to the document.</param>
    ''' <param name="uSearchResult">If multiple, then an array of contact EntryIDs.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Private Function myDoLabel(ByVal uCommand As AccMenuCommandInput, ByVal sEntryID As String, Optional uSearchResult As List(Of String) = Nothing) As Integer

        ' Same staged pattern as the letter pipeline, with an extra economize step after the
        ' dialog.
        Dim lRC As Integer

        ' Zero-based address index, 0 unless the picker returns another choice.
        Dim iSelectedAddress As Integer

        On Error GoTo ProcError

        Dim uContact As DorvaZa.Contact.EditGetResult = Nothing
        Dim uNameFormat As AccContactNameFormat = Nothing

        mbCanceled = False

        ' Only a single-contact run with a contact is looked up; Multiple and no-contact runs pass
        ' Nothing on.
        If (Not mbIsNoContact AndAlso Not uCommand.IsTypeMultiple) Then
            uContact = ApiContactItem.GetContactAddresses(sEntryID, msErrorDescription, False)
            If (uContact Is Nothing) Then
                lRC = -101
            ElseIf (uContact.PermissionDenied) Then
                lRC = -102
                msErrorDescription = "Permission denied"
            Else
                ' The name parts are copied into the AccContactNameFormat that the label dialog's
                ' SetupForm takes.
                uNameFormat = New AccContactNameFormat
                With uContact.Name
                    uNameFormat.Title = .Title
                    uNameFormat.First = .First
                    uNameFormat.Middle = .Middle
                    uNameFormat.Last = .Last
                    uNameFormat.Post = .Post
                    uNameFormat.Nickname = .Nickname
                    uNameFormat.Company = .Company
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = mySelectAddressApi(iSelectedAddress, uCommand.IsTypeQuick, uContact)
        End If

        Dim uSettings As DorvaZa.AccMenu.LabelSettingsEx = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uSettings = ApiAccMenu.GetLabelSettings(uCommand.IsTypeQuick, msErrorDescription)
            If (uSettings Is Nothing) Then
                lRC = -101
            Else
                With uSettings
                    If (.IsQuick) Then
                        .TotalContactCount = 1
                    Else
                        .TotalContactCount = uSearchResult.Count
                    End If
                    .WordProcessor = uCommand.WordProcessor
                    .UseNameTitle = uCommand.UseNameTitle
                    .NoPrinterDefault = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterDefault
                    .NoPrinterOther = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterOther
                    .CanEmailMerge = False
                    .CanEmailSubject = uCommand.IsPropertyCanEmailSubject
                    .CanEmailAsAttachment = uCommand.IsPropertyCanEmailAttachment
                    ' The after option is only offered when economize labels are offered at all:
                    ' NoEconLabels set turns both off, and NoEconLabelsAfter alone turns off only
                    ' the after option.
                    .CanEconLabels = Not uCommand.IsPropertyNoEconLabels
                    .CanEconLabelsAfter = .CanEconLabels And Not uCommand.IsPropertyNoEconLabelsAfter

                    ' Zero contacts gives -898 and stops the run before the dialog.
                    If (.TotalContactCount <= 0) Then
                        lRC = -898
                        msErrorDescription = "No contacts are selected to merge."
                    End If
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' A SetupForm failure only records its message; otherwise the dialog is shown, or
            ' under fast continue its defaults are copied and the whole-list range is forced.
            Using oForm As frmAccLabel = New frmAccLabel
                lRC = oForm.SetupForm(uSettings, uNameFormat)
                If (lRC <> 0) Then
                    msErrorDescription = oForm.ErrorDescription
                ElseIf (Not mbIsFastContinue) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    oForm.ShowDialog(mParentForm)
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    mbCanceled = Not oForm.IsSave
                Else
                    lRC = oForm.CopySettingsFromForm
                    If (lRC <> 0) Then
                        msErrorDescription = oForm.ErrorDescription
                    End If
                    uSettings.RangeIsSelect = False
                End If
            End Using
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Runs after the dialog so it works from the economize choices the user confirmed,
            ' before the settings are saved and before EconInsertBlanks and the Econ flags are
            ' read below.
            lRC = uSettings.SetEconomizeValues(msErrorDescription)
        End If

        Dim sTempMergeDocPathAndFile As String = ""

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Copy first, then save settings, so a failed copy leaves the stored label settings
            ' unchanged.
            lRC = myCopyToTempFolder(uSettings.DocPathAndFile, sTempMergeDocPathAndFile)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = ApiAccMenu.SaveLabelSettings(uSettings, msErrorDescription)
        End If

        Dim uMergeSettings As AccMenuMergeDataSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uMergeSettings = New AccMenuMergeDataSettings
            With uMergeSettings
                .DocFormatType = AccMenuConstants.DocFormatType_Enum.Label
                .DataFileFormat = uCommand.DataFileFormat
                .IsQuick = uSettings.IsQuick
                .IsNoContact = mbIsNoContact

                ' Data file prefix LABQ for Quick runs, LABM for Multiple runs.
                If (.IsQuick) Then
                    .DataFilePrefix = "LABQ"
                Else
                    .DataFilePrefix = "LABM"
                End If

                .SendOutputTo = CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum)
                ' Quick merges record 1 only; Multiple uses the chosen range or else 1 to the
                ' total.
                If (.IsQuick) Then
                    .RangeStart = 1
                    .RangeEnd = 1
                ElseIf (uSettings.RangeIsSelect) Then
                    .RangeStart = uSettings.RangeStart
                    .RangeEnd = uSettings.RangeEnd
                Else
                    .RangeStart = 1
                    .RangeEnd = uSettings.TotalContactCount
                End If

                .DocContactName = uSettings.ContactNameValue
                .DocSalutation = ""
                ' Blank records to insert and copies per contact come from the label settings;
                ' every other pipeline uses 0 blanks and 1 copy.
                .DocInsertBlankCount = uSettings.EconInsertBlanks
                .UsePostalReg = uSettings.UsePostalReg
                .UseBarCode = uSettings.UseBarcode
                .DocUseContactName = uSettings.UseContactName
                .DocUseContactPosition = uSettings.UseContactPosition
                .DocUseContactCompany = uSettings.UseContactCompany
                .DocUseContactDept = uSettings.UseContactDept
                .DocUseUpperName = False
                .DocPhoneStyleIsRange = False
                .DocAddressIndex = iSelectedAddress
                .DocAddressCountMax = 1
                .CopyContactCount = uSettings.CopyCount

                .IsTrackLog = uSettings.IsTrackLog
                .TrackText = uSettings.TrackText

                .CSZFormat = uCommand.CSZFormat
                .DefaultCountry = uCommand.DefaultCountry

                .UseNameTitle = uCommand.UseNameTitle

            End With

            ' Quick passes the EntryID, Multiple passes the list.
            If (uMergeSettings.IsQuick) Then
                lRC = myCreateMergeData(uMergeSettings, sEntryID)
            Else
                lRC = myCreateMergeData(uMergeSettings, , uSearchResult)
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            myDisplayFailedContacts()
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            Dim uParams As AccMenuLabelMacroParams = New AccMenuLabelMacroParams
            With uParams
                .IsQuick = uCommand.IsTypeQuick
                .ReturnCommand = mySendOutputToCommand(CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum))
                ' Economize flags are appended to the output command in a fixed order, so output
                ' to a document with before and last set gives "pMERGEDOCpECONBEFOREpECONLAST".
                If (uSettings.IsEconBefore) Then
                    .ReturnCommand &= "pECONBEFORE"
                End If
                If (uSettings.IsEconAfter) Then
                    .ReturnCommand &= "pECONAFTER"
                End If
                If (uSettings.IsEconFirst) Then
                    .ReturnCommand &= "pECONFIRST"
                End If
                If (uSettings.IsEconLast) Then
                    .ReturnCommand &= "pECONLAST"
                End If

                .MergeDocPathAndFile = sTempMergeDocPathAndFile
                .MergeDataPathAndFile = uMergeSettings.DataFile
                .SetPrinter(uSettings.IsSendOutputToOtherPrinter, uSettings.PrinterDeviceName)
                .SetEmail(uSettings.IsSendOutputToEmail, uSettings.EmailSubject, uSettings.EmailAsAttachment)
                .SetReturnAddress(uSettings.ReturnAddressValue, uSettings.UseReturnAddress, uSettings.SkipLineCount)
                .EconFlagsFirst = uSettings.EconFlagsFirst
                .EconFlagsLast = uSettings.EconFlagsLast

                lRC = .SetSavedParams
                If (lRC = 0) Then
                    msSavedParams = .SavedParams
                Else
                    msErrorDescription = .ErrorDescription
                End If
            End With
        End If

ExitProc:
        On Error Resume Next
        myDoLabel = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to perform the Label merge: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -452
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Executes the selected Report document.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <param name="uSearchResult">If multiple, then an array of contact EntryIDs.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Private Function myDoReport(ByVal uCommand As AccMenuCommandInput, ByVal uSearchResult As List(Of String)) As Integer

        ' Same staged pattern, but reports are always Multiple: there is no contact lookup and no
        ' address picker.
        Dim lRC As Integer

        On Error GoTo ProcError

        mbCanceled = False

        Dim uSettings As DorvaZa.AccMenu.ReportSettingsEx = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uSettings = ApiAccMenu.GetReportSettings(uCommand.IsTypeQuick, msErrorDescription)
            If (uSettings Is Nothing) Then
                lRC = -101
            Else
                With uSettings
                    ' Quick counts one contact, Multiple counts the list; zero gives -898 below.
                    If (.IsQuick) Then
                        .TotalContactCount = 1
                    Else
                        .TotalContactCount = uSearchResult.Count
                    End If
                    .WordProcessor = uCommand.WordProcessor
                    .UseNameTitle = uCommand.UseNameTitle
                    .NoPrinterDefault = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterDefault
                    .NoPrinterOther = uCommand.IsPropertyNoPrinterAny Or uCommand.IsPropertyNoPrinterOther
                    .CanEmailMerge = False
                    .CanEmailSubject = uCommand.IsPropertyCanEmailSubject
                    .CanEmailAsAttachment = uCommand.IsPropertyCanEmailAttachment

                    If (.TotalContactCount <= 0) Then
                        lRC = -898
                        msErrorDescription = "No contacts are selected to merge."
                    End If
                End With
            End If
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' A SetupForm failure only records its message; otherwise the dialog is shown, or
            ' under fast continue its defaults are copied and the whole-list range is forced.
            Using oForm As frmAccReport = New frmAccReport
                lRC = oForm.SetupForm(uSettings)
                If (lRC <> 0) Then
                    msErrorDescription = oForm.ErrorDescription
                ElseIf (Not mbIsFastContinue) Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    oForm.ShowDialog(mParentForm)
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    mbCanceled = Not oForm.IsSave
                Else
                    lRC = oForm.CopySettingsFromForm
                    If (lRC <> 0) Then
                        msErrorDescription = oForm.ErrorDescription
                    End If
                    uSettings.RangeIsSelect = False
                End If
            End Using
        End If

        Dim sTempMergeDocPathAndFile As String = ""

        If (lRC = 0 AndAlso Not mbCanceled) Then
            ' Copy first, then save settings, so a failed copy leaves the stored report settings
            ' unchanged.
            lRC = myCopyToTempFolder(uSettings.DocPathAndFile, sTempMergeDocPathAndFile)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            lRC = ApiAccMenu.SaveReportSettings(uSettings, msErrorDescription)
        End If

        Dim uMergeSettings As AccMenuMergeDataSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uMergeSettings = New AccMenuMergeDataSettings
            With uMergeSettings
                .DocFormatType = AccMenuConstants.DocFormatType_Enum.Report
                .DataFileFormat = uCommand.DataFileFormat
                ' Reports are always merged as a Multiple run with contacts, with the REPM data
                ' file prefix.
                .IsQuick = False
                .IsNoContact = False
                .DataFilePrefix = "REPM"

                .SendOutputTo = CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum)
                ' There is no Quick case here: the chosen range is used, or else 1 to the total.
                If (uSettings.RangeIsSelect) Then
                    .RangeStart = uSettings.RangeStart
                    .RangeEnd = uSettings.RangeEnd
                Else
                    .RangeStart = 1
                    .RangeEnd = uSettings.TotalContactCount
                End If

                .DocContactName = uSettings.ContactNameValue
                .DocSalutation = ""
                .DocInsertBlankCount = 0
                .UsePostalReg = uSettings.UsePostalReg
                .UseBarCode = uSettings.UseBarcode
                .DocUseContactName = uSettings.UseContactName
                .DocUseContactPosition = uSettings.UseContactPosition
                .DocUseContactCompany = uSettings.UseContactCompany
                .DocUseContactDept = uSettings.UseContactDept
                ' Unlike the other formats, reports take upper-case names, several phones per
                ' record and up to AddressCount addresses from their settings; DocAddressIndex -1
                ' goes with that multi-address count rather than one chosen address.
                .DocUseUpperName = uSettings.UseUpperName
                .DocPhoneStyleIsRange = True
                .DocPhonesPerRecord = uSettings.DocPhonesPerRecord
                .DocPhoneCountMax = uSettings.PhoneCount
                .DocAddressIndex = -1
                .DocAddressCountMax = uSettings.AddressCount
                .CopyContactCount = 1

                .IsTrackLog = uSettings.IsTrackLog
                .TrackText = uSettings.TrackText

                .CSZFormat = uCommand.CSZFormat
                .DefaultCountry = uCommand.DefaultCountry

                .UseNameTitle = uCommand.UseNameTitle

            End With

            ' Reports always merge from the list, so the EntryID argument is left out.
            lRC = myCreateMergeData(uMergeSettings, , uSearchResult)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            myDisplayFailedContacts()
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            Dim uParams As AccMenuReportMacroParams = New AccMenuReportMacroParams
            With uParams
                ' IsQuick is fixed to False, matching the Multiple-only data file built above.
                .IsQuick = False
                .ReturnCommand = mySendOutputToCommand(CType(uSettings.SendOutputTo, AccMenuConstants.SendOutputTo_Enum))
                .MergeDocPathAndFile = sTempMergeDocPathAndFile
                .MergeDataPathAndFile = uMergeSettings.DataFile
                .SetPrinter(uSettings.IsSendOutputToOtherPrinter, uSettings.PrinterDeviceName)
                .SetEmail(uSettings.IsSendOutputToEmail, uSettings.EmailSubject, uSettings.EmailAsAttachment)
                lRC = .SetSavedParams
                If (lRC = 0) Then
                    msSavedParams = .SavedParams
                Else
                    msErrorDescription = .ErrorDescription
                End If
            End With
        End If

ExitProc:
        On Error Resume Next
        myDoReport = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to perform the Report merge: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -452
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Shows the address picker only when a Quick run has a contact, is not fast continue, and the
    ''' contact has more than one address; in every other case the index stays 0.
    ''' </summary>
    Private Function mySelectAddressApi(ByRef iSelectedAddress As Integer,
                                        ByVal bIsTypeQuick As Boolean,
                                        ByVal uContact As DorvaZa.Contact.EditGetResult) As Integer

        ' Reset first so callers get index 0 whenever no picker is shown.
        iSelectedAddress = 0

        Dim lRC As Integer

        If (bIsTypeQuick AndAlso Not mbIsNoContact AndAlso Not mbIsFastContinue) Then
            ' The null-conditional gives Nothing when Addresses is null, and an If on Nothing
            ' counts as False, so a contact with no address list, or with just one address, gets
            ' no picker.
            If (uContact.Addresses?.Count > 1) Then
                Using oForm As frmAccMenuRecipientApi = New frmAccMenuRecipientApi
                    With oForm
                        lRC = oForm.SetupForm(uContact, False)
                        If (lRC = 0) Then
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            oForm.ShowDialog(mParentForm)
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            If (.IsOK) Then
                                ' The picker numbers addresses from 1 and the merge uses a
                                ' zero-based index, so choosing the second address gives 1.
                                iSelectedAddress = oForm.SelectedAddress - 1
                            Else
                                ' A canceled picker sets mbCanceled but returns 0, so the caller
                                ' skips the rest without reporting an error.
                                mbCanceled = True
                            End If
                        Else
                            msErrorDescription = .ErrorDescription
                        End If
                    End With
                End Using
            End If
        End If

        ' 0 unless SetupForm of the picker failed, in which case its code and message are passed
        ' back.
        mySelectAddressApi = lRC

    End Function

    ''' <summary>
    ''' Shows the merge failures dialog when the last merge left any failure text; the user then
    ''' decides whether to go on without those contacts.
    ''' </summary>
    Private Sub myDisplayFailedContacts()

        If (Not String.IsNullOrWhiteSpace(msFailedContacts)) Then
            Using oForm As frmAccMergeFailures = New frmAccMergeFailures
                With oForm
                    .SetupForm(msFailedContacts)
                    ' The cursor is set to the arrow for the dialog and is not switched back to
                    ' the wait cursor afterwards.
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    .ShowDialog(mParentForm)
                    ' Closing without OK makes the calling pipeline skip building its macro
                    ' parameters.
                    mbCanceled = Not .IsOK
                End With
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Maps the output target to the command token placed first in ReturnCommand.
    ''' </summary>
    Private Function mySendOutputToCommand(ByVal iSendOutputTo As AccMenuConstants.SendOutputTo_Enum) As String

        On Error Resume Next

        Select Case iSendOutputTo

            Case AccMenuConstants.SendOutputTo_Enum.Document
                mySendOutputToCommand = "pMERGEDOC"
            Case AccMenuConstants.SendOutputTo_Enum.DefaultPrinter
                mySendOutputToCommand = "pMERGEPRINTER"
            ' Both printer targets share the token; which printer is used travels separately
            ' through SetPrinter.
            Case AccMenuConstants.SendOutputTo_Enum.OtherPrinter
                mySendOutputToCommand = "pMERGEPRINTER"
            Case AccMenuConstants.SendOutputTo_Enum.Email
                mySendOutputToCommand = "pMERGEEMAIL"

            ' Any unlisted value falls back to output to a document.
            Case Else
                mySendOutputToCommand = "pMERGEDOC"
        End Select

    End Function

    ''' <summary>
    ''' Copies the merge document into the temp folder from myGetTempPath, keeping the file name,
    ''' and returns the new path in sTempFile.
    ''' </summary>
    Private Function myCopyToTempFolder(ByVal sSourceFile As String, ByRef sTempFile As String) As Integer

        Dim lRC As Integer

        On Error GoTo ProcError

        Dim iPos As Integer

        ' Set before the copy so the error text can show the target path even when the copy fails.
        sTempFile = sSourceFile

        iPos = sTempFile.LastIndexOf("\"c)
        ' Substring keeps the backslash, and myGetTempPath ends without one, so
        ' "C:\Docs\Letter.doc" becomes the temp folder followed by "\Letter.doc".
        If (iPos >= 0) Then
            sTempFile = myGetTempPath() & sTempFile.Substring(iPos)
        Else
            sTempFile = myGetTempPath() & sTempFile
        End If

        ' lRC is never assigned on success, so it returns 0; a failed copy goes to ProcError and
        ' gives -8825.
        FileCopy(sSourceFile, sTempFile)

ExitProc:
        On Error Resume Next
        myCopyToTempFolder = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to copy the file '" & sSourceFile & "' to '" & sTempFile & "': " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        lRC = -8825
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Builds the working folder for merge copies and creates it if needed; the result never ends
    ''' with a backslash.
    ''' </summary>
    Private Function myGetTempPath() As String

        ' Errors are ignored, so if a step fails the path built so far is returned as it stands.
        On Error Resume Next

        myGetTempPath = ""
        ' GetTempPath normally ends with a backslash, so a temp path of "C:\Temp\" gives
        ' "C:\Temp\officea"; the last branch adds the backslash when it is missing.
        myGetTempPath = IO.Path.GetTempPath
        If (myGetTempPath.Length = 0) Then
            ' With no temp path, a "temp" folder under the application folder is used instead.
            myGetTempPath = My.Application.Info.DirectoryPath
            If (myGetTempPath.Length > 0 AndAlso Not myGetTempPath.EndsWith("\")) Then
                myGetTempPath &= "\"
            End If
            myGetTempPath &= "temp"
        ElseIf (myGetTempPath.EndsWith("\")) Then
            myGetTempPath &= "officea"
        Else
            myGetTempPath &= "\officea"
        End If

        ' CreateDirectory is only reached when the folder is missing, so a later FileCopy into it
        ' has a target folder.
        If (Not IO.Directory.Exists(myGetTempPath)) Then
            IO.Directory.CreateDirectory(myGetTempPath)
        End If

    End Function

    ''' <summary>
    ''' Runs the background merge-data builder and copies its cancel flag, failure text and, on
    ''' error, its message back into this class.
    ''' </summary>
    Private Function myCreateMergeData(ByVal uMergeSettings As AccMenuMergeDataSettings,
                                       Optional ByVal sEntryID As String = Nothing,
                                       Optional uSearchResult As List(Of String) = Nothing) As Integer

        Dim lRC As Integer

        On Error GoTo ProcError

        ' Both fields are reset so that neither a cancel nor failure text from an earlier merge is
        ' carried into this one.
        mbCanceled = False
        msFailedContacts = ""

        Dim oData As AccMenuMerge2Background = New AccMenuMerge2Background
        With oData
            lRC = .CreateMergeData(mParentForm, uMergeSettings, sEntryID, uSearchResult)
            ' Canceled and FailedContacts are copied even when the build failed, so the caller
            ' always sees the state of this run.
            mbCanceled = .Canceled
            msFailedContacts = .FailedContacts
            If (lRC <> 0) Then
                ErrorDescription = .ErrorDescription
            End If
        End With

ExitProc:
        On Error Resume Next
        myCreateMergeData = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to create the merge data file: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        ' -8826 is used only when an error is raised here, not for a failure code returned by the
        ' builder, which is passed back unchanged.
        lRC = -8826
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Formats an error number as eight upper-case hex digits followed by "h": 255 gives
    ''' "000000FFh" and -1 gives "FFFFFFFFh".
    ''' </summary>
    Private Function myFormatHex(ByVal lValue As Integer) As String

        On Error Resume Next

        myFormatHex = Hex(lValue).ToUpper
        If (myFormatHex.Length < 8) Then
            ' Pads on the left with zeros, so a shorter Hex result such as "1A" becomes
            ' "0000001A".
            myFormatHex = New String("0"c, 8 - myFormatHex.Length) & myFormatHex
        End If

        myFormatHex = myFormatHex & "h"

    End Function

    ''' <summary>
    ''' Writes an empty merge data file holding only the header, sized to the custom merge field
    ''' list, in WP60 or RTF form; the file path is taken from uMergeSettings.DataFile.
    ''' </summary>
    Private Function myCreateMergeHeaderFile(ByVal uMergeSettings As AccMenuMergeDataSettings) As Integer

        Dim lRC As Integer

        On Error GoTo ProcError

        Dim sDataFile As String = ""

        sDataFile = uMergeSettings.DataFile

        Dim uSelectionLists As New DorvaZa.ListItems.ListItemsEx
        Dim oRequest As New DorvaZa.ListItems.GetListRequest
        oRequest.aid = ApiCredentials.gApiAid
        oRequest.sid = ApiCredentials.gApiSid
        oRequest.tzid = TimeZoneInfo.Local.Id
        oRequest.Key = New DorvaZa.ListItems.ListKey
        oRequest.Key.UserID = "{00000000-0000-0000-0000-000000000000}"
        oRequest.Key.ListType = DorvaZa.ListItems.ListKey.ListType_Enum.CustomMergeFields
        Dim oClient As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        ' When the list request fails, uSelectionLists stays empty and the padding below still
        ' gives eight fields.
        If (oClient.DoAction(oRequest) <> 0) Then
        Else
            Dim uReply As DorvaZa.ListItems.GetListResult = oClient.ResultObject
            uSelectionLists.Selection = uReply.Selection
        End If

        ' Pads the field list to at least eight entries with blank placeholders: 3 fields from the
        ' server get 5 blanks, for 8; 10 fields get none and stay 10.
        For lIndex As Integer = uSelectionLists.Count + 1 To 8
            uSelectionLists.SelectionAdd("", -1)
        Next

        Dim lFieldCount As Integer = uSelectionLists.Count

        ' Any old data file is removed first; myKillFile ignores errors, so if the file could not
        ' be deleted it still exists and nothing new is written.
        myKillFile(sDataFile)

        If (Not IO.File.Exists(sDataFile)) Then
            ' A format that is neither WP60 nor RTF writes no file and still returns 0.
            If (uMergeSettings.IsDataFileFormatWP60) Then
                Dim uWP As AccMenuMergeHeaderWP = New AccMenuMergeHeaderWP
                With uWP
                    .SetValues(lFieldCount, uMergeSettings.IsDocFormatTypeReport)
                    ' File.Open with Create replaces any existing file, and the writer closes the
                    ' stream when the Using block ends.
                    Using oWP As IO.BinaryWriter = New IO.BinaryWriter(IO.File.Open(sDataFile, IO.FileMode.Create))
                        ' Code page 1252 gives one byte per character on every system. BinaryWriter given a Byte
                        ' array writes the raw bytes with no length prefix.
                        oWP.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(.Header))
                        oWP.Write(System.Text.Encoding.GetEncoding(1252).GetBytes(.HeaderRecord))
                    End Using
                End With
            ElseIf (uMergeSettings.IsDataFileFormatRTF) Then
                Dim uRTF As AccMenuMergeHeaderWord = New AccMenuMergeHeaderWord
                With uRTF
                    .SetValues(lFieldCount, uMergeSettings.IsDocFormatTypeReport)
                    ' The RTF header gets the header record twice before the footer.
                    Using oRTF As IO.StreamWriter = New IO.StreamWriter(sDataFile)
                        oRTF.Write(.Header)
                        oRTF.Write(.HeaderRecord)
                        oRTF.Write(.HeaderRecord)
                        oRTF.Write(.Footer)
                    End Using
                End With
            End If
        End If

ExitProc:
        On Error Resume Next
        myCreateMergeHeaderFile = lRC
        Exit Function

ProcError:
        msErrorDescription = "Unable to create the header file:" & Environment.NewLine & sDataFile & Environment.NewLine &
                              Environment.NewLine & " The document is being canceled." &
                              Environment.NewLine & Environment.NewLine & Err.Description
        ' -9521 with a message that names the file and says the document is being canceled.
        lRC = -9521
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Deletes a file if it exists and ignores every error, so a missing, locked or empty path
    ''' never stops the caller.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)

        Try
            If (Not String.IsNullOrEmpty(sFile) AndAlso IO.File.Exists(sFile)) Then
                IO.File.Delete(sFile)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates a document format or user document.
    ''' </summary>
    ''' <param name="uCommand">The Accelerator Menu Command to execute.</param>
    ''' <returns>Zero (0) if successful, otherwise one of the Operation Results codes.</returns>
    ''' <remarks>If not successful, then call the ErrorDescription property to read the error description.</remarks>
    Public Function DoCreateDocFormat(ByVal uCommand As AccMenuCommandInput) As Integer

        ' Returns 0 or a code; a canceled dialog also returns 0 with Canceled True.
        Dim lRC As Integer

        On Error GoTo ProcError

        Dim lPos As Integer
        Dim sDataFile As String = ""
        Dim sDocFormatType As String = ""

        msSavedParams = ""
        mbCanceled = False

        ' Only a Create command is accepted; any other type gives -734 and skips everything below.
        If (Not uCommand.IsTypeCreate) Then
            msErrorDescription = "Invalid type. The type must be Create Document Format."
            lRC = -734
        End If

        Dim uSetup As AccMenuCreateDocFormatSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uSetup = New AccMenuCreateDocFormatSettings
            ' The dialog is always given edit, create and delete rights for public documents.
            With uSetup
                .WordProcessor = uCommand.WordProcessor
                .DocFormatType = uCommand.DocFormatType
                .CanEditPublicDocs = True
                .CanCreatePublicDocs = True
                .CanDeletePublicDocs = True
            End With

            Using oForm As frmAccCreateDocFormat = New frmAccCreateDocFormat
                With oForm
                    lRC = .SetupForm(uSetup)
                    If (lRC <> 0) Then
                        msErrorDescription = .ErrorDescription
                    Else
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        .ShowDialog(mParentForm)
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        ' Closing the dialog without OK counts as a cancel and skips the header
                        ' file and macro parameters.
                        mbCanceled = Not .IsOK
                    End If
                End With
            End Using
        End If

        Dim uMergeSettings As AccMenuMergeDataSettings = Nothing

        If (lRC = 0 AndAlso Not mbCanceled) Then
            uMergeSettings = New AccMenuMergeDataSettings
            With uMergeSettings
                .DocFormatType = uCommand.DocFormatType
                .DataFileFormat = uCommand.DataFileFormat

                ' An invalid data file format falls back by word processor: WP60 for WordPerfect,
                ' RTF for every other word processor.
                If (uSetup.WordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect) Then
                    If (.IsDataFileFormatInvalid) Then
                        .DataFileFormat = AccMenuConstants.DataFileFormat_Enum.WP60
                    End If
                Else
                    If (.IsDataFileFormatInvalid) Then
                        .DataFileFormat = AccMenuConstants.DataFileFormat_Enum.RTF
                    End If
                End If

                .DataFile = ""
                sDocFormatType = ""
                ' Only the five known document types get a data file; for any other type DataFile
                ' stays empty.
                If (.IsDocFormatTypeLetter) Then
                    sDocFormatType = "OA_LETTER"
                ElseIf (.IsDocFormatTypeLabel) Then
                    sDocFormatType = "OA_LABEL"
                ElseIf (.IsDocFormatTypeEnvelope) Then
                    sDocFormatType = "OA_ENVELOPE"
                ElseIf (.IsDocFormatTypeForm) Then
                    sDocFormatType = "OA_FORM"
                ElseIf (.IsDocFormatTypeReport) Then
                    sDocFormatType = "OA_REPORT"
                End If

                If (sDocFormatType.Length > 0) Then
                    sDataFile = uSetup.DocHeaderPathAndFile

                    ' The header file takes the dialog's header path with its extension replaced:
                    ' "C:\Docs\Letter1.doc" becomes "C:\Docs\Letter1.RTF" for RTF or
                    ' "C:\Docs\Letter1.6WP" for WP60. A path with no dot is kept as it is.
                    If (.IsDataFileFormatRTF) Then
                        lPos = sDataFile.LastIndexOf("."c)
                        If (lPos >= 0) Then
                            sDataFile = sDataFile.Substring(0, lPos + 1) & "RTF"
                        End If

                    ElseIf (.IsDataFileFormatWP60) Then
                        lPos = sDataFile.LastIndexOf("."c)
                        If (lPos >= 0) Then
                            sDataFile = sDataFile.Substring(0, lPos + 1) & "6WP"
                        End If
                    End If

                    .DataFile = sDataFile
                End If

            End With

            ' The header file is written before the macro parameters, so SavedParams is only set
            ' once the header exists.
            lRC = myCreateMergeHeaderFile(uMergeSettings)
        End If

        If (lRC = 0 AndAlso Not mbCanceled) Then
            Dim uParams As AccMenuDocFormatMacroParams = New AccMenuDocFormatMacroParams
            With uParams
                .DocFormatType = uCommand.DocFormatType
                ' Unlike the merge pipelines, the macro points at the document path from the
                ' dialog, not a temp copy, and passes the header file for it.
                .MergeDocPathAndFile = uSetup.DocPathAndFile
                .HeaderFile = uMergeSettings.DataFile
                lRC = .SetSavedParams
                If (lRC = 0) Then
                    msSavedParams = .SavedParams
                Else
                    msErrorDescription = .ErrorDescription
                End If
            End With

        End If

ExitProc:
        On Error Resume Next
        DoCreateDocFormat = lRC
        Exit Function

ProcError:
        Dim lErrNumber As Integer = Err.Number
        Dim sErrDescription As String = Err.Description

        msErrorDescription = "Unable to create a document format: " & sErrDescription & " (" & myFormatHex(lErrNumber) & ")"
        ' Errors raised here are reported as -459, not -452 as in DoDocument.
        lRC = -459
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Records one finished run in the activity log; every exception is caught and dropped so
    ''' logging can never affect the caller.
    ''' </summary>
    Public Sub LogAccMenuActivity(ByVal uCommand As AccMenuCommandInput, ByVal sSavedParams As String)

        Try
            Dim sWP As String = "Word"
            ' Every word processor other than WordPerfect is logged as "Word".
            If (uCommand.IsWordProcessor_WordPerfect) Then
                sWP = "WP"
            End If
            ' Quick is the default whenever the command is neither Multiple nor Create.
            Dim sSubType As String = "Quick"
            If (uCommand.IsTypeMultiple) Then
                sSubType = "Multiple"
            ElseIf (uCommand.IsTypeCreate) Then
                sSubType = "Create"
            End If
            ' A command with none of the five menus leaves the document type blank in the log
            ' entry.
            Dim sDocType As String = ""
            If (uCommand.IsMenuLetter) Then
                sDocType = "Letter"
            ElseIf (uCommand.IsMenuEnvelope) Then
                sDocType = "Envelope"
            ElseIf (uCommand.IsMenuLabel) Then
                sDocType = "Label"
            ElseIf (uCommand.IsMenuForm) Then
                sDocType = "Form"
            ElseIf (uCommand.IsMenuReport) Then
                sDocType = "Report"
            End If

            ' A UTC timestamp of fourteen digits, year through second, is added at the end of the
            ' type text.
            Dim sTimestamp As String = DateTime.UtcNow.ToString("yyyyMMddHHmmss")

            Dim sProgramValue As String = "AccMenu"
            ' Gives a type value such as "WP Multiple Label" followed by the timestamp; the saved
            ' parameters of the run go in as the description.
            Dim sTypeValue As String = String.Format("{0} {1} {2} {3}", sWP, sSubType, sDocType, sTimestamp)
            Dim sDescription As String = sSavedParams
            Dim sErrorDescription As String = Nothing
            ApiLog.Add(sProgramValue, sTypeValue, sDescription, Nothing, sErrorDescription)
        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
