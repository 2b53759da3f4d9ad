' Lets the user pick a document format of one kind (letter, envelope, business form, label or
' report) and then delete it, rename it, open it for editing, or copy it into a new format. The
' caller must call SetupForm first. SetupForm sets the caption, loads the one collection that
' matches mSettings.DocFormatType, and fills the list box. The button handlers then run
' myDeleteDoc, myEditDoc or myNewDoc, which map the list selection to a collection index through
' myDocIndex and dispatch on the same DocFormatType. On an edit or new success, the chosen
' format's paths are written into mSettings, IsOK becomes True and the form hides. Every routine
' returns 0 on success and a negative code otherwise, with the text in msErrorDescription.
Option Explicit On

Namespace QUAVABEX
Public Class frmAccCreateDocFormat
    '
    ' ==============================================================================================================
    '   CLASS: frmAccCreateDocFormat
    '
    ' ==============================================================================================================

    Private mbIsOK As Boolean     ' True if the user wants to create a new document
    ''' <summary>
    ''' Shared message text for every routine. Each entry point clears it, inner routines put their
    ''' own context in front of it, and delete, edit and new show it in a message box whenever it is
    ''' non-empty.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Copied from the loaded collection's PublicPath, only after a load succeeds with at least one
    ''' format. It stays empty if the load fails, and it is handed to the new-document dialog.
    ''' </summary>
    Private msPublicPath As String

    ''' <summary>
    ''' Settings from the caller. DocFormatType chooses which collection below is used, the
    ''' Can...PublicDocs flags gate delete, edit and new, and DocPathAndFile and
    ''' DocHeaderPathAndFile receive the result.
    ''' </summary>
    Private mSettings As AccMenuCreateDocFormatSettings
    ''' <summary>
    ''' Only the collection field that matches DocFormatType is ever created; the other four stay
    ''' Nothing. For that reason every dispatch below must switch on the same DocFormatType, or it
    ''' would reach an empty field.
    ''' </summary>
    Private mLetterFormats As AccMenuLetterFormats
    Private mLabelFormats As AccMenuLabelFormats
    Private mEnvelopeFormats As AccMenuEnvelopeFormats
    Private mFormFormats As AccMenuFormFormats
    Private mReportFormats As AccMenuReportFormats

    ''' <summary>
    ''' Holds the last failure text with its context prefixes, for example "Unable to setup Create
    ''' Document Format. Unable to load the document formats. " followed by the collection's own
    ''' text.
    ''' </summary>
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property
    ''' <summary>
    ''' Read by the caller once the form is hidden. Only the edit-format path of myEditDoc and a
    ''' successful myNewDoc set it to True; cancel, delete and rename leave it False.
    ''' </summary>
    Public ReadOnly Property IsOK() As Boolean
        Get
            IsOK = mbIsOK
        End Get
    End Property
    '
    ' ==============================================================================================================
    '   FN: SetupForm
    '
    ' ==============================================================================================================

    Public Function SetupForm(ByRef uSettings As AccMenuCreateDocFormatSettings) As Integer
        '
        ' ==========================================================================================================
        '   uSettings               - (input/ref) revised collection settings
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' The steps below each run only while lRetVal is still 0. The first failure therefore
        ' skips the caption, the load and the list fill that follow it.
        Dim lRetVal As Integer
        Dim sHeading As String = ""
        '
        msErrorDescription = ""
        ' Reset here so that a form instance set up a second time does not report an earlier
        ' success.
        mbIsOK = False
        msPublicPath = ""
        Me.Icon = My.Resources.ico101
        ' Must be assigned before MyLoadFormats and myLoadList run, because both read
        ' DocFormatType from mSettings.
        mSettings = uSettings
        '
        ' Start with a friendly form caption...
        '
        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter : sHeading = "Letter Document Formats"
            Case AccMenuConstants.DocFormatType_Enum.Envelope : sHeading = "Envelope Document Formats"
            Case AccMenuConstants.DocFormatType_Enum.Form : sHeading = "Business Form Document Formats"
            Case AccMenuConstants.DocFormatType_Enum.Label : sHeading = "Label Document Formats"
            Case AccMenuConstants.DocFormatType_Enum.Report : sHeading = "Report Document Formats"
            Case Else
                ' An unknown type stops setup here. No collection is created and the list stays
                ' empty, so the caller must check the return value.
                lRetVal = -598 ' Invalid Document Format Type: X
                msErrorDescription = "Invalid Document Format Type: " & mSettings.DocFormatType.ToString
        End Select
        ' The caption is set only for a known type, so a failed setup leaves the form's
        ' design-time text.
        If lRetVal = 0 Then Me.Text = sHeading
        '
        ' Load the Document Format objects...
        '
        If lRetVal = 0 Then lRetVal = MyLoadFormats()
        '
        ' Copy the documents to the screen...
        '
        If lRetVal = 0 Then lRetVal = myLoadList()

' Both the normal path and ErrHandler end up here. Resume Next keeps an error during cleanup from
' jumping back into the handler.
ErrorHandler:
        On Error Resume Next
        ' Return...
        '
        If lRetVal <> 0 Then msErrorDescription = "Unable to setup Create Document Format. " & msErrorDescription
        SetupForm = lRetVal
        '
        Exit Function

' Any runtime error keeps its description plus its hex number. Error 13, for instance, gives a
' description followed by " (D)". The code becomes -487.
ErrHandler:
        Dim myError As Integer = Err.Number
        Dim myErrorText As String = Err.Description
        msErrorDescription = myErrorText & " (" & Hex(myError) & ")"
        lRetVal = -487
        Resume ErrorHandler

    End Function
    '
    ' ==============================================================================================================
    '   FN: MyLoadFormats
    '
    ' ==============================================================================================================

    Private Function MyLoadFormats() As Integer
        '
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Builds a fresh collection for the current type, sets its WordProcessor before
        ' LoadFormats, and then sorts the outcome three ways: a load error keeps the collection's
        ' own text; a load that finds no formats is turned into an error; otherwise PublicPath is
        ' recorded.
        Dim lRetVal As Integer

        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                ' A new instance on each call, so a repeated SetupForm replaces any collection
                ' loaded earlier.
                mLetterFormats = New AccMenuLetterFormats
                With mLetterFormats
                    .WordProcessor = mSettings.WordProcessor
                    lRetVal = .LoadFormats()
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    ' An empty set is treated as a failure. Without it the list would be empty and
                    ' no template would exist for a new document.
                    ElseIf .Count <= 0 Then
                        lRetVal = -4299 ' No document formats exist. Please re-install Office Accelerator.
                        msErrorDescription = "No document formats exist. Please re-install Office Accelerator."
                    Else
                        ' PublicPath is taken only on full success, so msPublicPath is never set
                        ' from a collection that failed to load or is empty.
                        msPublicPath = .PublicPath
                    End If
                End With
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                mEnvelopeFormats = New AccMenuEnvelopeFormats
                With mEnvelopeFormats
                    .WordProcessor = mSettings.WordProcessor
                    lRetVal = .LoadFormats()
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    ElseIf .Count <= 0 Then
                        lRetVal = -4299 ' No document formats exist. Please re-install Office Accelerator.
                        msErrorDescription = "No document formats exist. Please re-install Office Accelerator."
                    Else
                        msPublicPath = .PublicPath
                    End If
                End With
            ' The business form, label, report and envelope branches follow the same three-way
            ' pattern as letters, each on its own collection field.
            Case AccMenuConstants.DocFormatType_Enum.Form
                mFormFormats = New AccMenuFormFormats
                With mFormFormats
                    .WordProcessor = mSettings.WordProcessor
                    lRetVal = .LoadFormats()
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    ElseIf .Count <= 0 Then
                        lRetVal = -4299 ' No document formats exist. Please re-install Office Accelerator.
                        msErrorDescription = "No document formats exist. Please re-install Office Accelerator."
                    Else
                        msPublicPath = .PublicPath
                    End If
                End With
            Case AccMenuConstants.DocFormatType_Enum.Label
                mLabelFormats = New AccMenuLabelFormats
                With mLabelFormats
                    .WordProcessor = mSettings.WordProcessor
                    lRetVal = .LoadFormats()
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    ElseIf .Count <= 0 Then
                        lRetVal = -4299 ' No document formats exist. Please re-install Office Accelerator.
                        msErrorDescription = "No document formats exist. Please re-install Office Accelerator."
                    Else
                        msPublicPath = .PublicPath
                    End If
                End With
            Case AccMenuConstants.DocFormatType_Enum.Report
                mReportFormats = New AccMenuReportFormats
                With mReportFormats
                    .WordProcessor = mSettings.WordProcessor
                    lRetVal = .LoadFormats()
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    ElseIf .Count <= 0 Then
                        lRetVal = -4299 ' No document formats exist. Please re-install Office Accelerator.
                        msErrorDescription = "No document formats exist. Please re-install Office Accelerator."
                    Else
                        msPublicPath = .PublicPath
                    End If
                End With
            ' SetupForm already rejects unknown types before it calls this function, so this
            ' branch is reached only if the function is called by some other route.
            Case Else
                lRetVal = -598 ' Invalid Document Format Type: X
                msErrorDescription = "Invalid Document Format Type: " & mSettings.DocFormatType.ToString
        End Select

ErrorHandler:

        On Error Resume Next

        If lRetVal <> 0 Then
            ' Adds this step's context in front of whatever the collection or the handler wrote.
            msErrorDescription = "Unable to load the document formats. " & msErrorDescription
        End If

        MyLoadFormats = lRetVal
        Exit Function

ErrHandler:

        Dim myError As Integer = Err.Number
        Dim myErrorText As String = Err.Description
        msErrorDescription = myErrorText & " (" & Hex(myError) & ")"
        ' A runtime error during the load, such as one raised inside LoadFormats, is reported as
        ' -488 with its description and hex number.
        lRetVal = -488      ' Unable to load the document formats from the database...
        Resume ErrorHandler

    End Function
    '
    ' ==============================================================================================================
    '   FN: myLoadList
    '
    ' ==============================================================================================================

    Private Function myLoadList() As Integer
        '
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' lCount is both the loop counter and the ItemData stored in each list item, so each row
        ' carries its collection index. For example, if the third format is public with
        ' description "Memo", its row reads "Memo (Public)" and has ItemData 2.
        Dim lRetVal As Integer
        Dim lCount As Integer
        Dim sScreen As String = ""
        '
        lstDocFormats.Items.Clear()
        '
        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                With mLetterFormats
                    ' With Count 0 the loop runs no times. SetupForm never gets this far in that
                    ' case, because MyLoadFormats fails first.
                    For lCount = 0 To .Count - 1
                        sScreen = ""
                        ' The suffix is built first and the description is put in front of it, so
                        ' public rows end in " (Public)".
                        If .DocIsPublic(lCount) Then sScreen = " (Public)"
                        sScreen = .DocDesc(lCount) & sScreen
                        lstDocFormats.Items.Add(New AccListBoxItem(sScreen, lCount))
                    Next
                End With
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                With mEnvelopeFormats
                    For lCount = 0 To .Count - 1
                        sScreen = ""
                        If .DocIsPublic(lCount) Then sScreen = " (Public)"
                        sScreen = .DocDesc(lCount) & sScreen
                        lstDocFormats.Items.Add(New AccListBoxItem(sScreen, lCount))
                    Next
                End With
            Case AccMenuConstants.DocFormatType_Enum.Form
                With mFormFormats
                    For lCount = 0 To .Count - 1
                        sScreen = ""
                        If .DocIsPublic(lCount) Then sScreen = " (Public)"
                        sScreen = .DocDesc(lCount) & sScreen
                        lstDocFormats.Items.Add(New AccListBoxItem(sScreen, lCount))
                    Next
                End With
            Case AccMenuConstants.DocFormatType_Enum.Label
                With mLabelFormats
                    For lCount = 0 To .Count - 1
                        sScreen = ""
                        If .DocIsPublic(lCount) Then sScreen = " (Public)"
                        sScreen = .DocDesc(lCount) & sScreen
                        lstDocFormats.Items.Add(New AccListBoxItem(sScreen, lCount))
                    Next
                End With
            Case AccMenuConstants.DocFormatType_Enum.Report
                With mReportFormats
                    For lCount = 0 To .Count - 1
                        sScreen = ""
                        If .DocIsPublic(lCount) Then sScreen = " (Public)"
                        sScreen = .DocDesc(lCount) & sScreen
                        lstDocFormats.Items.Add(New AccListBoxItem(sScreen, lCount))
                    Next
                End With
            Case Else
                lRetVal = -598 ' Invalid Document Format Type: X
                msErrorDescription = "Invalid Document Format Type: " & mSettings.DocFormatType.ToString
        End Select
        '
        ' Need to select something...
        '
        If lRetVal = 0 Then
            ' Selecting the first row gives myDocIndex a valid selection straight away. With an
            ' empty list, SelectedIndex stays -1, and every action reports that a document must be
            ' selected.
            With lstDocFormats
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
        End If

ErrorHandler:
        On Error Resume Next
        ' Return...
        '
        If lRetVal <> 0 Then msErrorDescription = "Unable to copy the document formats to the screen. " & msErrorDescription
        myLoadList = lRetVal
        '
        Exit Function

ErrHandler:
        Dim myError As Integer = Err.Number
        Dim myErrorText As String = Err.Description
        msErrorDescription = myErrorText & " (" & Hex(myError) & ")"
        ' A runtime error while filling the list, for example from a collection that was never
        ' created, returns -478.
        lRetVal = -478      ' Unable to copy the document formats...
        Resume ErrorHandler

    End Function
    '
    ' ==============================================================================================================
    '   Control Methods
    '
    ' ==============================================================================================================

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Hides the form instead of closing it, so the caller can still read IsOK and
        ' ErrorDescription from the instance.
        On Error Resume Next
        mbIsOK = False
        Me.Hide()
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next
        mbIsOK = False
        ' The form hides only when myDeleteDoc returns nonzero. On a successful delete or a
        ' declined confirmation it stays open with the list rebuilt, and IsOK is False in every
        ' case.
        If myDeleteDoc() <> 0 Then
            mbIsOK = False
            Me.Hide()
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        On Error Resume Next
        mbIsOK = False
        ' A zero return hides the form only when myEditDoc set mbIsOK, which is the edit-format
        ' path. A rename or a cancel returns zero with mbIsOK False and keeps the form open.
        If myEditDoc() = 0 Then
            If mbIsOK Then Me.Hide()
        Else
            mbIsOK = False
            ' A failed edit closes the form with IsOK False. The error text has already been shown
            ' by myEditDoc.
            Me.Hide()
        End If
    End Sub

    Private Sub cmdNew_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdNew.Click
        On Error Resume Next
        mbIsOK = False
        ' A zero return with mbIsOK True means a new format was created and its paths are in
        ' mSettings. A declined dialog returns zero with mbIsOK False and keeps the form open.
        If myNewDoc() = 0 Then
            If mbIsOK Then Me.Hide()
        Else
            mbIsOK = False
            Me.Hide()
        End If
    End Sub
    '
    ' ==============================================================================================================
    '   FN: myDocIndex
    '
    ' ==============================================================================================================

    Private Function myDocIndex() As Integer
        ' ==========================================================================================================
        '   Notes:
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Returns -1 unless a row is selected and that row's ItemData is a valid index into the
        ' current type's collection. For example, row 0 holding ItemData 0 with Count 5 gives 0,
        ' while ItemData 7 with Count 5 gives -1.
        Dim lRetVal As Integer = -1
        Dim lIndex As Integer
        '
        ' Index in the array of the list box...
        '
        Dim objDoc As AccListBoxItem
        '
        With lstDocFormats
            lIndex = .SelectedIndex
            If lIndex >= 0 And lIndex < .Items.Count Then
                objDoc = CType(.SelectedItem, AccListBoxItem)
                ' The list row position is swapped for the collection index stored in the item, so
                ' the result does not depend on where the row sits in the list.
                lIndex = objDoc.ItemData
                '
                Select Case mSettings.DocFormatType
                    Case AccMenuConstants.DocFormatType_Enum.Letter
                        If lIndex >= 0 And lIndex < mLetterFormats.Count Then lRetVal = lIndex
                    Case AccMenuConstants.DocFormatType_Enum.Envelope
                        If lIndex >= 0 And lIndex < mEnvelopeFormats.Count Then lRetVal = lIndex
                    Case AccMenuConstants.DocFormatType_Enum.Form
                        If lIndex >= 0 And lIndex < mFormFormats.Count Then lRetVal = lIndex
                    Case AccMenuConstants.DocFormatType_Enum.Label
                        If lIndex >= 0 And lIndex < mLabelFormats.Count Then lRetVal = lIndex
                    Case AccMenuConstants.DocFormatType_Enum.Report
                        If lIndex >= 0 And lIndex < mReportFormats.Count Then lRetVal = lIndex
                End Select
            End If
        End With
ErrorHandler:
        On Error Resume Next
        myDocIndex = lRetVal
        Exit Function

ErrHandler:
        ' Any runtime error, such as SelectedItem not being an AccListBoxItem, is treated as no
        ' selection.
        lRetVal = -1
        Resume ErrorHandler
    End Function
    '
    ' ==============================================================================================================
    '   Fn: our document properties...
    '
    ' ==============================================================================================================

    Private Function myDocCanDelete(ByVal lIndex As Integer) As Boolean
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Dispatches on DocFormatType to the current collection. An unknown type falls through and
        ' leaves the Boolean default of False, and a runtime error also gives False, so an unclear
        ' case blocks the delete.
        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                myDocCanDelete = mLetterFormats.DocCanDelete(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                myDocCanDelete = mEnvelopeFormats.DocCanDelete(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Form
                myDocCanDelete = mFormFormats.DocCanDelete(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Label
                myDocCanDelete = mLabelFormats.DocCanDelete(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Report
                myDocCanDelete = mReportFormats.DocCanDelete(lIndex)
        End Select

ErrorHandler:
        On Error Resume Next
        Exit Function

ErrHandler:
        myDocCanDelete = False
        Resume ErrorHandler

    End Function

    ''' <summary>
    ''' Same dispatch as myDocCanDelete, passing the collection's DocCanEdit through. It returns
    ''' False on an unknown type or a runtime error.
    ''' </summary>
    Private Function myDocCanEdit(ByVal lIndex As Integer) As Boolean
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                myDocCanEdit = mLetterFormats.DocCanEdit(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                myDocCanEdit = mEnvelopeFormats.DocCanEdit(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Form
                myDocCanEdit = mFormFormats.DocCanEdit(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Label
                myDocCanEdit = mLabelFormats.DocCanEdit(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Report
                myDocCanEdit = mReportFormats.DocCanEdit(lIndex)
        End Select

ErrorHandler:
        On Error Resume Next
        Exit Function

ErrHandler:
        myDocCanEdit = False
        Resume ErrorHandler

    End Function

    Private Function myDocIsPublic(ByVal lIndex As Integer) As Boolean
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Feeds the public-permission checks in delete and edit and the " (Public)" suffix in the
        ' delete prompt. It returns False on an unknown type or a runtime error.
        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                myDocIsPublic = mLetterFormats.DocIsPublic(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                myDocIsPublic = mEnvelopeFormats.DocIsPublic(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Form
                myDocIsPublic = mFormFormats.DocIsPublic(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Label
                myDocIsPublic = mLabelFormats.DocIsPublic(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Report
                myDocIsPublic = mReportFormats.DocIsPublic(lIndex)
        End Select

ErrorHandler:
        On Error Resume Next
        Exit Function

ErrHandler:
        myDocIsPublic = False
        Resume ErrorHandler

    End Function

    Private Function myDocDesc(ByVal lIndex As Integer) As String
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Starts empty, so an unknown type or an error returns "" rather than Nothing.
        Dim sValue As String = ""

        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                sValue = mLetterFormats.DocDesc(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                sValue = mEnvelopeFormats.DocDesc(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Form
                sValue = mFormFormats.DocDesc(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Label
                sValue = mLabelFormats.DocDesc(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Report
                sValue = mReportFormats.DocDesc(lIndex)
        End Select

ErrorHandler:
        On Error Resume Next
        myDocDesc = sValue
        Exit Function

ErrHandler:
        sValue = ""
        Resume ErrorHandler

    End Function

    Private Function myDocPathAndFile(ByVal lIndex As Integer) As String
        '
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Gives the format's document path that is stored into mSettings.DocPathAndFile. It
        ' returns "" on an unknown type or a runtime error.
        Dim sValue As String = ""

        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                sValue = mLetterFormats.DocPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                sValue = mEnvelopeFormats.DocPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Form
                sValue = mFormFormats.DocPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Label
                sValue = mLabelFormats.DocPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Report
                sValue = mReportFormats.DocPathAndFile(lIndex)
        End Select

ErrorHandler:
        On Error Resume Next
        myDocPathAndFile = sValue
        Exit Function

ErrHandler:
        sValue = ""
        Resume ErrorHandler

    End Function

    Private Function myDocHeaderPathAndFile(ByVal lIndex As Integer) As String
        '
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Gives the header path that is stored into mSettings.DocHeaderPathAndFile. It returns ""
        ' on an unknown type or a runtime error.
        Dim sValue As String = ""

        Select Case mSettings.DocFormatType
            Case AccMenuConstants.DocFormatType_Enum.Letter
                sValue = mLetterFormats.DocHeaderPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Envelope
                sValue = mEnvelopeFormats.DocHeaderPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Form
                sValue = mFormFormats.DocHeaderPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Label
                sValue = mLabelFormats.DocHeaderPathAndFile(lIndex)
            Case AccMenuConstants.DocFormatType_Enum.Report
                sValue = mReportFormats.DocHeaderPathAndFile(lIndex)
        End Select

ErrorHandler:
        On Error Resume Next
        myDocHeaderPathAndFile = sValue
        Exit Function

ErrHandler:
        sValue = ""
        Resume ErrorHandler

    End Function
    '
    ' ==============================================================================================================
    '   FN: myDeleteDoc
    '
    ' ==============================================================================================================

    Private Function myDeleteDoc() As Integer
        ' ==========================================================================================================
        '   Notes:
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        ' Checks, in order: a selection exists, the format may be deleted, the user may delete
        ' public formats, and the user confirms. Only the first check that fails sets the message.
        ' Every check failure and a declined prompt set bIsCancelled but leave lRetVal at 0, so
        ' the caller keeps the form open.
        Dim lRetVal As Integer
        Dim lIndex As Integer
        Dim sDocName As String = ""
        Dim bIsCancelled As Boolean = False
        '
        msErrorDescription = ""
        ' -1 here means no usable selection, and it is caught by the first check below.
        lIndex = myDocIndex()
        '
        If lIndex < 0 Then
            msErrorDescription = "You must select a document to delete."
            bIsCancelled = True
        ElseIf Not myDocCanDelete(lIndex) Then
            msErrorDescription = "The default documents that come with Office Accelerator can't be deleted."
            bIsCancelled = True
        ElseIf myDocIsPublic(lIndex) And Not mSettings.CanDeletePublicDocs Then
            msErrorDescription = "You do not have permission to delete Public documents."
            bIsCancelled = True
        Else
            ' The confirmation text shows the same description and public suffix that the list row
            ' shows.
            sDocName = myDocDesc(lIndex)
            If myDocIsPublic(lIndex) Then sDocName = sDocName & " (Public)"
            ' bIsCancelled is the negation of the yes/no result, so declining skips the delete and
            ' the reload.
            bIsCancelled = Not MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to delete the document below?" & _
                Environment.NewLine & Environment.NewLine & sDocName, "", True, False)
        End If
        '
        ' OK...
        '
        If lRetVal = 0 And Not bIsCancelled Then
            ' Deletes through the collection of the current type. On failure the collection's own
            ' text is kept for the message box below.
            Select Case mSettings.DocFormatType
                Case AccMenuConstants.DocFormatType_Enum.Letter
                    With mLetterFormats
                        lRetVal = .DeleteFormat(lIndex, True)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Envelope
                    With mEnvelopeFormats
                        lRetVal = .DeleteFormat(lIndex, True)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Form
                    With mFormFormats
                        lRetVal = .DeleteFormat(lIndex, True)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Label
                    With mLabelFormats
                        lRetVal = .DeleteFormat(lIndex, True)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Report
                    With mReportFormats
                        lRetVal = .DeleteFormat(lIndex, True)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
            End Select
        End If

        ' The list is rebuilt only after a delete succeeds, so that rows and their ItemData
        ' indices match the collection again.
        If lRetVal = 0 And Not bIsCancelled Then lRetVal = myLoadList()

ErrorHandler:
        On Error Resume Next
        ' Any non-empty text is shown, including the validation messages when lRetVal is 0. The
        ' user then sees why nothing was deleted.
        If msErrorDescription.Length > 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        myDeleteDoc = lRetVal
        Exit Function

ErrHandler:
        Dim myError As Integer = Err.Number
        Dim myErrorText As String = Err.Description
        msErrorDescription = "Unable to delete the document: " & myErrorText & " (" & Hex(myError) & ")"
        ' A runtime error gives -387 with the description and hex number. The handler still shows
        ' it through the message box above.
        lRetVal = -387      ' Unable to delete the XXX...
        Resume ErrorHandler

    End Function
    '
    ' ==============================================================================================================
    '   FN: myEditDoc
    '
    ' ==============================================================================================================

    Private Function myEditDoc() As Integer
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        Dim lRetVal As Integer
        Dim lIndex As Integer
        Dim sDocName As String = ""
        Dim sNewDocName As String = ""
        Dim bIsNameChange As Boolean ' True if the name has been changed.
        Dim bIsEditDocFormat As Boolean ' true if the user wants to edit the document.
        Dim bIsCancelled As Boolean

        ' Cleared here so that the message-box check at the end reflects only this attempt.
        msErrorDescription = ""
        mbIsOK = False
        '
        bIsNameChange = False
        bIsEditDocFormat = False
        bIsCancelled = False

        sNewDocName = ""

        ' Checks, in order: a selection exists, public permission, then the collection's edit
        ' flag. This order differs from delete, so a public built-in format without permission
        ' reports the permission message.
        lIndex = myDocIndex()

        If lIndex < 0 Then
            msErrorDescription = "You must select a document to edit."
            bIsCancelled = True
        ElseIf myDocIsPublic(lIndex) And Not mSettings.CanEditPublicDocs Then
            msErrorDescription = "You do not have permission to edit Public documents."
            bIsCancelled = True
        ElseIf Not myDocCanEdit(lIndex) Then
            msErrorDescription = "The default documents that come with Office Accelerator can't be edited."
            bIsCancelled = True
        End If

        If lRetVal = 0 And Not bIsCancelled Then
            sDocName = myDocDesc(lIndex)
            ' The dialog is disposed when the Using block ends, so all of its results are read
            ' inside the block.
            Using dlgDocFormatEdit As New QUAVABEX.frmAccDocFormatEdit
                With dlgDocFormatEdit
                    ' The dialog is seeded with the current description. If its setup fails, that
                    ' failure becomes this function's result and the dialog is never shown.
                    lRetVal = .SetupForm(sDocName)
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    Else
                        .ShowDialog(Me)
                        bIsCancelled = Not .IsOK
                        sNewDocName = .NewDocDescription
                        bIsEditDocFormat = .IsEditDocFormat
                        ' A rename is detected by comparing the returned description with the
                        ' original. An unchanged name skips EditFormat entirely.
                        If sDocName <> sNewDocName Then bIsNameChange = True
                    End If
                End With
            End Using
        End If
        '
        '
        '
        If lRetVal = 0 And Not bIsCancelled Then
            If bIsNameChange Then
                Select Case mSettings.DocFormatType
                    Case AccMenuConstants.DocFormatType_Enum.Letter
                        With mLetterFormats
                            ' Saves the new name through the current type's collection before any
                            ' paths are read. A failed rename therefore stops the edit-format path
                            ' too.
                            lRetVal = .EditFormat(lIndex, sNewDocName, True)
                            If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                        End With
                    Case AccMenuConstants.DocFormatType_Enum.Envelope
                        With mEnvelopeFormats
                            lRetVal = .EditFormat(lIndex, sNewDocName, True)
                            If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                        End With
                    Case AccMenuConstants.DocFormatType_Enum.Form
                        With mFormFormats
                            lRetVal = .EditFormat(lIndex, sNewDocName, True)
                            If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                        End With
                    Case AccMenuConstants.DocFormatType_Enum.Label
                        With mLabelFormats
                            lRetVal = .EditFormat(lIndex, sNewDocName, True)
                            If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                        End With
                    Case AccMenuConstants.DocFormatType_Enum.Report
                        With mReportFormats
                            lRetVal = .EditFormat(lIndex, sNewDocName, True)
                            If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                        End With
                End Select
            End If
        End If
        '
        ' OK...
        '
        If lRetVal = 0 And Not bIsCancelled Then
            ' If the user asked to edit the format, its paths go into mSettings and mbIsOK makes
            ' cmdEdit hide the form. If the user only renamed it, the list is rebuilt to show the
            ' new name and the form stays open. With neither, nothing changes.
            If bIsEditDocFormat Then
                mSettings.DocPathAndFile = myDocPathAndFile(lIndex)
                mSettings.DocHeaderPathAndFile = myDocHeaderPathAndFile(lIndex)
                mbIsOK = True
            ElseIf bIsNameChange Then
                lRetVal = myLoadList()
            End If
        End If

ErrorHandler:
        On Error Resume Next
        ' Shows validation, dialog and rename failures. A plain cancel leaves the text empty and
        ' shows nothing.
        If msErrorDescription.Length > 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        myEditDoc = lRetVal
        Exit Function

ErrHandler:
        Dim myError As Integer = Err.Number
        Dim myErrorText As String = Err.Description
        msErrorDescription = "Unable to edit the document: " & myErrorText & " (" & Hex(myError) & ")"
        ' A runtime error gives -387 with the description and hex number, and it is shown by the
        ' message box above.
        lRetVal = -387      ' Unable to edit the XXX...
        Resume ErrorHandler

    End Function
    '
    ' ==============================================================================================================
    '   FN: myNewDoc
    '
    ' ==============================================================================================================

    Private Function myNewDoc() As Integer
        ' ==========================================================================================================
        '
        ' ==========================================================================================================
        On Error GoTo ErrHandler

        Dim lRetVal As Integer

        Dim lExistingIndex As Integer

        Dim sNewDocName As String = ""
        Dim bIsPublic As Boolean = False

        ' Starts at -1. The paths at the end are read at whatever value it holds after NewFormat
        ' returns.
        Dim lNewIndex As Integer = -1 ' New document index.
        Dim bIsCancelled As Boolean = False
        '
        msErrorDescription = ""
        mbIsOK = False


        ' The selected format is the template for the copy, so a selection is required before the
        ' dialog opens.
        lExistingIndex = myDocIndex()
        sNewDocName = ""

        If lExistingIndex < 0 Then
            msErrorDescription = "You must select the document to use as a starting point (template) for the new document."
            bIsCancelled = True
        End If

        If lRetVal = 0 And Not bIsCancelled Then
            Using dlgDocFormatNew As New QUAVABEX.frmAccDocFormatNew
                With dlgDocFormatNew
                    bIsCancelled = Not .IsOK
                    ' The dialog receives the template's description, whether public documents may
                    ' be created, and the public path from the load. A failed setup ends this
                    ' function with the dialog's error text.
                    lRetVal = .SetupForm(myDocDesc(lExistingIndex), mSettings.CanCreatePublicDocs, msPublicPath)
                    If lRetVal <> 0 Then
                        msErrorDescription = .ErrorDescription
                    Else
                        .ShowDialog(Me)
                        ' Read only after ShowDialog returns. Declining leaves lRetVal 0 and
                        ' mbIsOK False, so the form stays open.
                        bIsCancelled = Not .IsOK
                        sNewDocName = .NewDocDescription
                        bIsPublic = .IsPublic
                    End If
                End With
            End Using
        End If

        If lRetVal = 0 And Not bIsCancelled Then
            Select Case mSettings.DocFormatType
                Case AccMenuConstants.DocFormatType_Enum.Letter
                    With mLetterFormats
                        ' Creates the copy from the template index with the new name and public
                        ' flag. On failure the collection's text is kept for the message box.
                        lRetVal = .NewFormat(lExistingIndex, sNewDocName, bIsPublic, lNewIndex)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Envelope
                    With mEnvelopeFormats
                        lRetVal = .NewFormat(lExistingIndex, sNewDocName, bIsPublic, lNewIndex)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Form
                    With mFormFormats
                        lRetVal = .NewFormat(lExistingIndex, sNewDocName, bIsPublic, lNewIndex)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Label
                    With mLabelFormats
                        lRetVal = .NewFormat(lExistingIndex, sNewDocName, bIsPublic, lNewIndex)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
                Case AccMenuConstants.DocFormatType_Enum.Report
                    With mReportFormats
                        lRetVal = .NewFormat(lExistingIndex, sNewDocName, bIsPublic, lNewIndex)
                        If lRetVal <> 0 Then msErrorDescription = .ErrorDescription
                    End With
            End Select
        End If
        '
        ' OK. We have the new document name and the new document index...
        '
        If lRetVal = 0 And Not bIsCancelled Then
            ' Both paths are taken for the new format, and setting mbIsOK makes cmdNew hide the
            ' form so that the caller can open it.
            mSettings.DocPathAndFile = myDocPathAndFile(lNewIndex)
            mSettings.DocHeaderPathAndFile = myDocHeaderPathAndFile(lNewIndex)
            mbIsOK = True
        End If

ErrorHandler:
        On Error Resume Next
        ' Shown only when some step set a message. A successful create or a plain cancel shows
        ' nothing.
        If msErrorDescription.Length > 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        myNewDoc = lRetVal
        Exit Function

ErrHandler:
        Dim myError As Integer = Err.Number
        Dim myErrorText As String = Err.Description
        msErrorDescription = "Unable to create the new document: " & myErrorText & " (" & Hex(myError) & ")"
        ' A runtime error gives -387 with the description and hex number, and it is shown before
        ' returning.
        lRetVal = -387      ' Unable to create the XXX...
        Resume ErrorHandler

    End Function
End Class
End Namespace
