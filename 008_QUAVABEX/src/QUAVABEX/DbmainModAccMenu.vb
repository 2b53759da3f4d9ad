' Runs the Accelerator Menu flow on the main form. AccMenuStartNew parses a command into a new
' AccMenuCommandInput and keeps it in mainform.mAccMenuCommandInput. It then either shows the
' phone book with the "ACCELERATOR" pad, or fills the six-slot button pad through
' myAccMenuDocStart. myAccMenuDocCont, myAccMenuCreateDocFormat and myAccMenuCancel all read that
' stored input later. Once an operation is finished or cancelled, they call myAccMenuDocEnd, which
' resets AppStatus, hides the pad and tries to bring Microsoft Word or WordPerfect back to the
' front. Results are Integer codes where zero means success, and any message is left in
' mainform.ErrorDescription.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Module DbMainModAccMenu

    ''' <summary>
    ''' Shows the Word Accelerator Menu dialog modally. On Error Resume Next lets execution fall
    ''' through to gBusyOff and the cursor reset even if the dialog fails, so the busy state taken
    ''' by gbBusyOn is still handed back.
    ''' </summary>
    Public Sub myAccMenuInMSWord(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim frm As frmAccMenuInMSWord
        Dim bBusyOnOK As Boolean

        Cursor.Current = Cursors.WaitCursor
        ' The flag from gbBusyOn is passed unchanged to gBusyOff, so the release matches what this
        ' call acquired.
        bBusyOnOK = gbBusyOn()

        frm = New frmAccMenuInMSWord
        frm.ShowDialog(mainform)
        frm.Close()

        Call gBusyOff(bBusyOnOK)

        Cursor.Current = Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same sequence as myAccMenuInMSWord, but with the WordPerfect dialog.
    ''' </summary>
    Public Sub myAccMenuInWP(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Dim frm As frmAccMenuInWordPerfect
        Dim bBusyOnOK As Boolean

        Cursor.Current = Cursors.WaitCursor
        bBusyOnOK = gbBusyOn()

        frm = New frmAccMenuInWordPerfect
        frm.ShowDialog(mainform)
        frm.Close()

        Call gBusyOff(bBusyOnOK)

        Cursor.Current = Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shows the first lButtonNum pad buttons, clamped to 1..6, and clears their caption, tooltip,
    ''' tag and cancel/accept role. It hides the other slots and sizes the pad picture to fit,
    ''' moving it up if it would run past the bottom of the form.
    ''' </summary>
    Public Sub ButtonPadInit(ByVal mainform As DbmainFrm, ByVal lButtonNum As Integer)
        On Error Resume Next
        Dim i As Integer
        Dim z As Integer
        Dim y As Integer
        If lButtonNum > 6 Then
            lButtonNum = 6
        ElseIf lButtonNum < 1 Then
            lButtonNum = 1
        End If

        ' Only the slots about to be shown are cleared; hidden slots keep whatever caption and tag
        ' they already had.
        For i = 0 To lButtonNum - 1
            Call mySetPadButClear(mainform, i)
        Next i

        For i = 0 To lButtonNum - 1
            Call mySetPadButVisible(mainform, i, True)
        Next i
        For i = lButtonNum To 5
            Call mySetPadButVisible(mainform, i, False)
        Next i
        ' Set before the layout is computed; it records how many slots are in use.
        mainform.ButtonPadCount = lButtonNum

        ' z ends as PadBut0.Top plus (lButtonNum - 1) button heights, which is the top of the last
        ' visible button. For example, Top 5, Height 25 and four buttons give z = 5 + 75 = 80 and
        ' a pad height of 80 + 25 + 2 = 107.
        z = mainform.PadBut0.Top
        y = mainform.PadBut0.Height
        For i = 1 To lButtonNum - 1
            z = z + y
        Next i

        mainform.ButtonPadPic.Height = z + y + 2
        ' If the pad's bottom passes the form's scaled height, its top moves up so the bottom sits
        ' on the form's edge. The next check stops the top from going negative when the pad is
        ' taller than the form.
        If mainform.GDIForm.ScaleHeight(mainform) < mainform.ButtonPadPic.Top + mainform.ButtonPadPic.Height Then
            mainform.ButtonPadPic.Top = mainform.GDIForm.ScaleHeight(mainform) - mainform.ButtonPadPic.Height
        End If
        If mainform.ButtonPadPic.Top < 0 Then
            mainform.ButtonPadPic.Top = 0
        End If
        mainform.ButtonPadPic.BringToFront()

    End Sub

    ''' <summary>
    ''' Returns 0 on success, the nonzero code from SetMenuCommand when the command is rejected, or
    ''' -812 on an unexpected error. bIsInvalidCommand and bMenuFeatureIsDisabled become True only
    ''' in the rejected case.
    ''' </summary>
    Public Function AccMenuStartNew(ByVal mainform As DbmainFrm, ByVal sCommand As String, _
                ByRef bIsInvalidCommand As Boolean, _
                ByRef bMenuFeatureIsDisabled As Boolean _
                ) As Integer
        ' Execute the given Accelerator Menu feature.
        ' sCommand is the string of parameters accepted by the Accelerator Menu.
        On Error GoTo ErrHandler
        Dim lRetn As Integer
        Dim inputcommand As AccMenuCommandInput
        Dim sCSZFormat As String = ""
        Dim sLocalCountry As String = ""

        ' Both out flags are reset first, so a caller never sees values left over from an earlier
        ' call.
        bIsInvalidCommand = False
        bMenuFeatureIsDisabled = False

        ' A new command input replaces any earlier one on the form. myAccMenuDocCont,
        ' myAccMenuCreateDocFormat and myAccMenuDocEnd later read this same object, so it must
        ' outlive this call.
        mainform.mAccMenuCommandInput = New AccMenuCommandInput()
        inputcommand = mainform.mAccMenuCommandInput
        sCSZFormat = AccPBGlobals.gPBUserSettings.CSZFormat
        sLocalCountry = AccPBGlobals.gPBUserSettings.LocalCountry

        ' The user's title, city-state-zip format and local country settings are passed in with
        ' the raw command for parsing.
        lRetn = inputcommand.SetMenuCommand(sCommand, AccPBGlobals.gPBUserSettings.UseTitle, _
                                            sCSZFormat, sLocalCountry)

        ' With Option Strict Off the Integer converts to Boolean, so any nonzero return from
        ' SetMenuCommand counts as a rejection.
        If lRetn Then
            mainform.ErrorDescription = inputcommand.ErrorDescription
            bMenuFeatureIsDisabled = inputcommand.IsMenuDisabled
            bIsInvalidCommand = inputcommand.IsMenuInvalid
        ElseIf inputcommand.IsTypeCreate Then
            Cursor.Current = Cursors.WaitCursor
            AccAppHelper.ShowPB(mainform)

            mainform.ShowButtonPad("ACCELERATOR")

        Else
            ' A minimized main form is restored first, so the pad built next can be seen.
            If mainform.WindowState = FormWindowState.Minimized Then
                mainform.WindowState = FormWindowState.Normal
            End If

            ' Fast Continue is always enabled from here, so the pad gets three buttons, or four
            ' for a quick command.
            Call myAccMenuDocStart(mainform, inputcommand.IsTypeQuick, True, inputcommand.CaptionShort, inputcommand.IniSection, inputcommand.CommandExtension)

            AccAppHelper.ShowPB(mainform)

        End If
        ' Only the local reference is dropped; mainform.mAccMenuCommandInput still holds the
        ' object.
        inputcommand = Nothing

StartNewExit:
        On Error Resume Next
        AccMenuStartNew = lRetn
        Exit Function

ErrHandler:
        ' The handler records the message and code -812, then resumes at StartNewExit so the code
        ' is returned rather than raised.
        mainform.ErrorDescription = "Unable to process AccMenuStartNew: " & Err.Description
        lRetn = -812
        Resume StartNewExit

    End Function

    ''' <summary>
    ''' Fills the pad in a fixed order: Continue, optional Fast Continue, optional No Contact, then
    ''' Cancel. lButtonNum must equal the number of buttons filled, so adding a button means
    ''' changing both the count and the index steps. A quick command with fast continue gives 3 + 1
    ''' = 4 slots: 0 CONT, 1 ACCFAST, 2 ACCNOPB, 3 CANCEL. A non-quick one gives 0 CONT, 1 ACCFAST,
    ''' 2 CANCEL.
    ''' </summary>
    Private Sub myAccMenuDocStart(ByVal mainform As DbmainFrm, _
                ByVal bIsQuick As Boolean, _
                ByVal bIsFastContEnabled As Boolean, _
                ByVal sCaptionShort As String, _
                ByVal sIniSection As String, _
                ByVal sExtension As String _
                )

        On Error Resume Next
        Dim lButtonNum As Integer
        Dim iPadIndex As Integer

        If bIsQuick Then
            lButtonNum = 3
        Else
            lButtonNum = 2
        End If

        If bIsFastContEnabled Then
            lButtonNum = lButtonNum + 1
        End If

        mainform.ButtonPadCaption = "Accelerator"
        Call ButtonPadInit(mainform, lButtonNum)
        mainform.ButtonPadDefault = 1
        iPadIndex = 0

        ' Continue button
        Call SetPadButCaption(mainform, iPadIndex, "Continu&e " & sCaptionShort)
        Call SetPadButToolTip(mainform, iPadIndex, "")
        ' Tags hold fixed codes, while captions change with sCaptionShort.
        Call SetPadButTag(mainform, iPadIndex, "CONT")

        ' FastContinue button
        If bIsFastContEnabled Then
            iPadIndex = iPadIndex + 1
            Call SetPadButCaption(mainform, iPadIndex, "Fast Continue")
            Call SetPadButToolTip(mainform, iPadIndex, "Continue by skipping other screens and use the same settings as the last time.")
            Call SetPadButTag(mainform, iPadIndex, "ACCFAST")
        End If

        ' Quick Contact button
        If bIsQuick Then
            iPadIndex = iPadIndex + 1
            Call SetPadButCaption(mainform, iPadIndex, "No Contact")
            Call SetPadButToolTip(mainform, iPadIndex, "Continue without selecting a Contact.")
            Call SetPadButTag(mainform, iPadIndex, "ACCNOPB")
        End If

        ' Cancel button
        iPadIndex = iPadIndex + 1
        Call SetPadButCaption(mainform, iPadIndex, "Cancel " & sCaptionShort)
        Call SetPadButToolTip(mainform, iPadIndex, "")
        Call SetPadButTag(mainform, iPadIndex, "CANCEL")
        ' Making the last button the form's CancelButton lets the Esc key press it.
        Call SetPadButCancel(mainform, iPadIndex)

        mainform.ButtonPadVisible = True

        ' AppStatus holds this section-plus-extension value while the pad is up; myAccMenuDocEnd
        ' sets it back to "NORMAL".
        mainform.AppStatus = sIniSection & sExtension

    End Sub

    ''' <summary>
    ''' Returns a slot to a blank state. Its cancel or accept role is dropped only if the slot
    ''' currently holds one.
    ''' </summary>
    Private Sub mySetPadButClear(ByVal mainform As DbmainFrm, ByVal iIndex As Integer)
        On Error Resume Next

        Call SetPadButCaption(mainform, iIndex, "")
        Call SetPadButToolTip(mainform, iIndex, "")
        Call SetPadButTag(mainform, iIndex, "")
        Call ClearPadButCancel(mainform, iIndex)
        Call ClearPadButAccept(mainform, iIndex)

    End Sub

    ''' <summary>
    ''' Indices outside 0 to 5 fall through the Select Case and change nothing, as in the other
    ''' per-index helpers below. The caption passes through ButtonPadTrimText before it is shown.
    ''' </summary>
    Public Sub SetPadButCaption(ByVal mainform As DbmainFrm, ByVal iIndex As Integer, ByVal sCaption As String)
        On Error Resume Next

        Select Case iIndex
            Case 0
                mainform.PadBut0.Text = mainform.ButtonPadTrimText(sCaption)
            Case 1
                mainform.PadBut1.Text = mainform.ButtonPadTrimText(sCaption)
            Case 2
                mainform.PadBut2.Text = mainform.ButtonPadTrimText(sCaption)
            Case 3
                mainform.PadBut3.Text = mainform.ButtonPadTrimText(sCaption)
            Case 4
                mainform.PadBut4.Text = mainform.ButtonPadTrimText(sCaption)
            Case 5
                mainform.PadBut5.Text = mainform.ButtonPadTrimText(sCaption)
        End Select

    End Sub

    Public Sub SetPadButToolTip(ByVal mainform As DbmainFrm, ByVal iIndex As Integer, ByVal sToolTipText As String)
        On Error Resume Next

        Select Case iIndex
            Case 0
                mainform.ToolTip1.SetToolTip(mainform.PadBut0, sToolTipText)
            Case 1
                mainform.ToolTip1.SetToolTip(mainform.PadBut1, sToolTipText)
            Case 2
                mainform.ToolTip1.SetToolTip(mainform.PadBut2, sToolTipText)
            Case 3
                mainform.ToolTip1.SetToolTip(mainform.PadBut3, sToolTipText)
            Case 4
                mainform.ToolTip1.SetToolTip(mainform.PadBut4, sToolTipText)
            Case 5
                mainform.ToolTip1.SetToolTip(mainform.PadBut5, sToolTipText)
        End Select

    End Sub

    Public Sub SetPadButTag(ByVal mainform As DbmainFrm, ByVal iIndex As Integer, ByVal sTag As String)
        On Error Resume Next

        Select Case iIndex
            Case 0
                mainform.PadBut0.Tag = sTag
            Case 1
                mainform.PadBut1.Tag = sTag
            Case 2
                mainform.PadBut2.Tag = sTag
            Case 3
                mainform.PadBut3.Tag = sTag
            Case 4
                mainform.PadBut4.Tag = sTag
            Case 5
                mainform.PadBut5.Tag = sTag
        End Select

    End Sub

    ''' <summary>
    ''' Clears the form's CancelButton only when it is this slot's button, so a cancel role held by
    ''' another slot survives.
    ''' </summary>
    Public Sub ClearPadButCancel(ByVal mainform As DbmainFrm, ByVal iIndex As Integer)
        On Error Resume Next
        Select Case iIndex
            Case 0
                If mainform.CancelButton Is mainform.PadBut0 Then mainform.CancelButton = Nothing
            Case 1
                If mainform.CancelButton Is mainform.PadBut1 Then mainform.CancelButton = Nothing
            Case 2
                If mainform.CancelButton Is mainform.PadBut2 Then mainform.CancelButton = Nothing
            Case 3
                If mainform.CancelButton Is mainform.PadBut3 Then mainform.CancelButton = Nothing
            Case 4
                If mainform.CancelButton Is mainform.PadBut4 Then mainform.CancelButton = Nothing
            Case 5
                If mainform.CancelButton Is mainform.PadBut5 Then mainform.CancelButton = Nothing
        End Select
    End Sub

    Public Sub SetPadButCancel(ByVal mainform As DbmainFrm, ByVal iIndex As Integer)
        On Error Resume Next
        Select Case iIndex
            Case 0
                mainform.CancelButton = mainform.PadBut0
            Case 1
                mainform.CancelButton = mainform.PadBut1
            Case 2
                mainform.CancelButton = mainform.PadBut2
            Case 3
                mainform.CancelButton = mainform.PadBut3
            Case 4
                mainform.CancelButton = mainform.PadBut4
            Case 5
                mainform.CancelButton = mainform.PadBut5
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same rule as ClearPadButCancel, applied to the form's AcceptButton.
    ''' </summary>
    Public Sub ClearPadButAccept(ByVal mainform As DbmainFrm, ByVal iIndex As Integer)
        On Error Resume Next
        Select Case iIndex
            Case 0
                If mainform.AcceptButton Is mainform.PadBut0 Then mainform.AcceptButton = Nothing
            Case 1
                If mainform.AcceptButton Is mainform.PadBut1 Then mainform.AcceptButton = Nothing
            Case 2
                If mainform.AcceptButton Is mainform.PadBut2 Then mainform.AcceptButton = Nothing
            Case 3
                If mainform.AcceptButton Is mainform.PadBut3 Then mainform.AcceptButton = Nothing
            Case 4
                If mainform.AcceptButton Is mainform.PadBut4 Then mainform.AcceptButton = Nothing
            Case 5
                If mainform.AcceptButton Is mainform.PadBut5 Then mainform.AcceptButton = Nothing
        End Select
    End Sub

    Public Sub SetPadButAccept(ByVal mainform As DbmainFrm, ByVal iIndex As Integer)
        On Error Resume Next
        Select Case iIndex
            Case 0
                mainform.AcceptButton = mainform.PadBut0
            Case 1
                mainform.AcceptButton = mainform.PadBut1
            Case 2
                mainform.AcceptButton = mainform.PadBut2
            Case 3
                mainform.AcceptButton = mainform.PadBut3
            Case 4
                mainform.AcceptButton = mainform.PadBut4
            Case 5
                mainform.AcceptButton = mainform.PadBut5
        End Select
    End Sub

    Private Sub mySetPadButVisible(ByVal mainform As DbmainFrm, ByVal iIndex As Integer, ByVal bVisible As Boolean)
        On Error Resume Next
        Select Case iIndex
            Case 0
                mainform.PadBut0.Visible = bVisible
            Case 1
                mainform.PadBut1.Visible = bVisible
            Case 2
                mainform.PadBut2.Visible = bVisible
            Case 3
                mainform.PadBut3.Visible = bVisible
            Case 4
                mainform.PadBut4.Visible = bVisible
            Case 5
                mainform.PadBut5.Visible = bVisible
        End Select
    End Sub

    ''' <summary>
    ''' Reports the command as not completed by setting CommandDoneStatus to -1, then ends the
    ''' session the same way a completed one ends.
    ''' </summary>
    Public Sub myAccMenuCancel(ByVal mainform As DbmainFrm)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        mainform.rbComboSC0.Focus()
        mainform.ApiPhoneBookDDE.CommandDoneStatus = -1
        Call myAccMenuDocEnd(mainform)

        Cursor.Current = Cursors.Default
        Exit Sub
    End Sub

    ''' <summary>
    ''' Without a stored command input there is no way to tell which word processor to return to, so
    ''' only the status and the pad are reset.
    ''' </summary>
    Private Sub myAccMenuDocEnd(ByVal mainform As DbmainFrm)
        On Error Resume Next
        mainform.AppStatus = "NORMAL"
        If mainform.mAccMenuCommandInput IsNot Nothing Then
            If mainform.mAccMenuCommandInput.IsWordProcessor_WordPerfect Then
                mySwitchToWordPerfect(mainform)
            Else
                mySwitchToMSWord(mainform)
            End If
        End If

        mainform.ButtonPadVisible = False

    End Sub

    ''' <summary>
    ''' Looks for Word by executable name first, and by window title only if that fails. A zero
    ''' return from a Find call still needs AppIsFound to be True before it counts as found.
    ''' Exceptions are caught and shown, so myAccMenuDocEnd still goes on to hide the pad.
    ''' </summary>
    Private Sub mySwitchToMSWord(ByVal mainform As DbmainFrm)

        Try
            Dim sWinTitle As String
            Dim sWinExe As String
            Dim bFound As Boolean = False
            Dim apps As AccAppFinder

            sWinTitle = "Microsoft Word"
            sWinExe = "winword.exe"
            apps = New AccAppFinder
            If apps.FindAppByExe(sWinExe, True) = 0 Then
                bFound = apps.AppIsFound
            End If
            If Not bFound Then
                If apps.FindAppByTitle(sWinTitle, True) = 0 Then
                    bFound = apps.AppIsFound
                End If
            End If
            If Not bFound Then
                oaMsgBox(mainform, "Could not switch back to Microsoft Word.", "")
            End If
        Catch ex As Exception
            oaMsgBox(mainform, "Error " & ex.ToString, "")
        End Try

    End Sub

    ''' <summary>
    ''' Tries each WordPerfect executable name in array order and stops at the first one found. The
    ''' message appears only when none of the eight is found.
    ''' </summary>
    Private Sub mySwitchToWordPerfect(ByVal mainform As DbmainFrm)

        Try
            Dim aAppExe() As String = {"wpwin13.exe", "wpwin14.exe", "wpwin15.exe", "wpwin16.exe", _
                                 "wpwin17.exe", "wpwin18.exe", "wpwin19.exe", "wpwin20.exe"}
            Dim bFound As Boolean = False
            Dim apps As AccAppFinder
            Dim i As Integer

            apps = New AccAppFinder
            For i = 0 To aAppExe.GetUpperBound(0)
                If apps.FindAppByExe(aAppExe(i), True) = 0 Then
                    bFound = apps.AppIsFound
                    If bFound Then
                        Exit For
                    End If
                End If
            Next
            If Not bFound Then
                oaMsgBox(mainform, "Could not switch back to WordPerfect.", "")
            End If
        Catch ex As Exception
            oaMsgBox(mainform, "Error " & ex.ToString, "")
        End Try

    End Sub

    ''' <summary>
    ''' Runs the document step for the stored command: it checks the contact selection, calls
    ''' DoDocument and logs success. Only on success without cancellation does it set
    ''' CommandDoneStatus to 1 and close the pad; after a failure or cancel the pad stays up for
    ''' another choice. Returns 0, -589, -883, DoDocument's nonzero code, or -944.
    ''' </summary>
    Public Function myAccMenuDocCont(ByVal mainform As DbmainFrm, _
                        ByVal bIsFastCont As Boolean, _
                        ByVal bIsNoContact As Boolean _
                        ) As Integer
        On Error GoTo ErrHandler

        Dim lRetn As Integer
        Dim bCanceled As Boolean
        Dim bIsQuick As Boolean
        Dim sEntryID As String
        Dim exe As AccMenuExecute2
        Dim sREidList As List(Of String)
        ' Cleared first, so the message check at the end reports only what this call produced.
        mainform.ErrorDescription = ""
        Cursor.Current = Cursors.WaitCursor

        sEntryID = ""
        bIsQuick = mainform.mAccMenuCommandInput.IsTypeQuick
        ' Quick commands act on one highlighted contact; other commands act on every contact in
        ' the current search result.
        If bIsQuick Then
            ' Need to check for NoContact before checking sEntryID.
            If Not bIsNoContact Then
                sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                ' A highlighted entry must be a valid "B"-format GUID, or the call stops with
                ' -589. The message then depends on whether the current result holds any contacts
                ' at all.
                If Not AccGuidHelper.IsValidGuid(sEntryID, "B") Then
                    lRetn = -589
                    If mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) = 0 Then
                        mainform.ErrorDescription = "You must do a Search and highlight a contact in the Current Search Result."
                    Else
                        mainform.ErrorDescription = "You must highlight a contact in the Current Search Result."
                    End If
                End If
            End If

        Else
            If mainform.SRDisplay.CurrentSearchResult.ContactCount <= 0 Then
                lRetn = -883
                mainform.ErrorDescription = "This feature operates on the contacts in the Current Search Result." & Environment.NewLine & Environment.NewLine & _
                            "You must do a Search before you can continue."
            Else
                ' sREidList stays Nothing on the quick path, and sEntryID stays empty when No
                ' Contact is chosen; DoDocument receives both as they are.
                sREidList = mainform.CurrentSREidList()
            End If
        End If

        If lRetn = 0 Then
            exe = New AccMenuExecute2(mainform)
            With exe
                .UserID = mainform.CurrentUserID
                lRetn = .DoDocument(mainform.mAccMenuCommandInput, bIsNoContact, bIsFastCont, sEntryID, sREidList)
                ' On failure bCanceled stays False, and SavedParams is not copied to the DDE
                ' object.
                If lRetn Then
                    mainform.ErrorDescription = .ErrorDescription
                Else
                    bCanceled = .Canceled
                    mainform.ApiPhoneBookDDE.SavedParams = .SavedParams
                End If
                ' For example, No Contact plus Fast Continue logs the saved parameters with
                ' "OFFICEA.INI:" removed and " NoContact FastContinue" appended.
                If lRetn = 0 AndAlso Not bCanceled Then
                    Dim sAccronym As String = ""
                    If bIsNoContact Then sAccronym = sAccronym & " NoContact"
                    If bIsFastCont Then sAccronym = sAccronym & " FastContinue"
                    .LogAccMenuActivity(mainform.mAccMenuCommandInput, _
                            .SavedParams.Replace("OFFICEA.INI:", "") & sAccronym)
                End If
            End With
        End If

' Both the normal path and the error handler arrive here.
DocContExit:
        On Error Resume Next
        If lRetn = 0 AndAlso Not bCanceled Then
            mainform.rbComboSC0.Focus()
            mainform.ApiPhoneBookDDE.CommandDoneStatus = 1
            Call myAccMenuDocEnd(mainform)
        End If


        Cursor.Current = Cursors.Default

        ' Any message is shown with the code appended in parentheses, for example "... (-589)".
        If Not String.IsNullOrEmpty(mainform.ErrorDescription) Then
            oaMsgBox(mainform, mainform.ErrorDescription & " (" & lRetn.ToString & ")", "")
        End If

        myAccMenuDocCont = lRetn

        Exit Function

ErrHandler:
        ' The handler records the message and code -944, then resumes at DocContExit so the
        ' message is still shown.
        mainform.ErrorDescription = "Unable to continue the Accelerator Menu operation: " & Err.Description
        lRetn = -944
        Resume DocContExit

    End Function

    ''' <summary>
    ''' Runs the create-document-format step for the stored command. Unlike myAccMenuDocCont, it
    ''' always ends the session, setting CommandDoneStatus to 1 on success and to -1 on failure or
    ''' cancel. Its message is shown without the code. Returns 0, DoCreateDocFormat's nonzero code,
    ''' or -949.
    ''' </summary>
    Public Function myAccMenuCreateDocFormat(ByVal mainform As DbmainFrm _
                        ) As Integer
        On Error GoTo ErrHandler
        Dim lRetn As Integer
        Dim exe As AccMenuExecute2
        mainform.ErrorDescription = ""
        Dim bCanceled As Boolean = False

        Cursor.Current = Cursors.WaitCursor

        If lRetn = 0 Then
            exe = New AccMenuExecute2(mainform)
            With exe
                lRetn = .DoCreateDocFormat(mainform.mAccMenuCommandInput)
                If lRetn Then
                    mainform.ErrorDescription = .ErrorDescription
                Else
                    bCanceled = .Canceled
                    mainform.ApiPhoneBookDDE.SavedParams = .SavedParams
                End If
                If lRetn = 0 AndAlso Not bCanceled Then
                    .LogAccMenuActivity(mainform.mAccMenuCommandInput, _
                            .SavedParams.Replace("OFFICEA.INI:", ""))
                End If
            End With
        End If

DocContExit:
        On Error Resume Next
        If lRetn <> 0 OrElse bCanceled Then
            mainform.ApiPhoneBookDDE.CommandDoneStatus = -1
            If Not String.IsNullOrEmpty(mainform.ErrorDescription) Then
                oaMsgBox(mainform, mainform.ErrorDescription, "")
            End If
        Else
            mainform.ApiPhoneBookDDE.CommandDoneStatus = 1
        End If
        Call myAccMenuDocEnd(mainform)

        Cursor.Current = Cursors.Default

        myAccMenuCreateDocFormat = lRetn

        Exit Function

ErrHandler:
        ' The handler records the message and code -949, then resumes at DocContExit, which
        ' reports failure and ends the session.
        mainform.ErrorDescription = "Unable to continue the Accelerator Menu create document format: " & Err.Description
        lRetn = -949
        Resume DocContExit

    End Function
End Module
End Namespace
