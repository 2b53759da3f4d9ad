Namespace QUAVABEX
Module DbMainModContactEdit

    ''' <summary>
    ''' Opens the editor with no preloaded data.
    ''' </summary>
    Public Function EditContact(mainform As DbmainFrm,
                                Optional sEntryID As String = "") As Integer
        Return EditContactApi(mainform, sEntryID)
    End Function

    ''' <summary>
    ''' An invalid or null sEntryID falls back to the active contact of the Current Search Result.
    ''' Returns -1 when there is none, -512 when the setup raises an error, or otherwise the setup
    ''' code. On Error Resume Next means a failing line is skipped and the next one runs.
    ''' </summary>
    Public Function EditContactApi(mainform As DbmainFrm,
                                Optional sEntryID As String = "",
                                Optional uNewData As DorvaZa.Contact.EditGetResult = Nothing) As Integer
        'EXCEPT FOR OUR FORM- error handling is in most False callers
        'be count on error resume next for any untested bug paths in here
        'lets just hope that all errors out of here are pretty drastic
        'but do not bother the user.
        On Error Resume Next

        Dim iRetval As Integer
        Dim bBusyOn As Boolean
        Dim sLastName As String
        Dim sFirstName As String
        Dim sCompany As String
        Dim sSaveLastName As String
        Dim sSaveFirstName As String
        Dim sSaveCompany As String
        Dim sSaveEntryID As String
        Dim bIsActiveContact As Boolean

        bBusyOn = gbBusyOn()

        'we want the busy cursor for the fetch, etc
        Cursor.Current = Cursors.WaitCursor

        With mainform.mContactEditForm
            ' The default empty string also takes this branch.
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                bIsActiveContact = True

                sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                    'NO current contact - broke out of this silly thing
                    oaMsgBox(owner:=Nothing, sMessage:="You must select a contact.")
                    iRetval = -1
                End If
            End If

            If iRetval = 0 Then
                'IMPORTANT
                'Set our stuff to be displayFor this entry - 1st off
                'Get the Data for this EntryID
                'or from active
                'lets see how changing to a point query works
                ' Stays nonzero when the setup raises an error under Resume Next.
                iRetval = -512
                If bIsActiveContact Then
                    ' The active contact is set up without uNewData, which is used only when an
                    ' EntryID is passed in.
                    iRetval = .SetupActiveContact()

                Else
                    iRetval = .SetupContactApi(sEntryID, False, uNewData)
                End If

                '-------------------------------------------------------------------------------
                If iRetval = 0 Then
                    'we want default cursor, etc during FORM LOAD
                    Cursor.Current = Cursors.Default

                    'store current identification values for CALL HISTORY
                    '---------------------------------------------------------
                    sEntryID = .EntryID
                    sLastName = .LastName
                    sFirstName = .FirstName
                    sCompany = .Company
                    ' The contact enters history before the dialog opens, so it is recorded even
                    ' if the edit is cancelled.
                    If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                        ContactHistoryAdd(mainform.HistoryContacts, sEntryID, sFirstName, sLastName, sCompany, False)
                    End If

                    .ShowDialog(owner:=mainform)

                    'make sure no hidden form sticks around - focus problems in WIN7
                    mainform.Refresh()

                    If .IsSaved Then
                        sSaveLastName = .SavedLastName
                        sSaveFirstName = .SavedFirstName
                        sSaveCompany = .SavedCompany
                        sSaveEntryID = .SavedEntryID

                        ' A save under the same EntryID updates the names. A different valid
                        ' SavedEntryID replaces the contact in history. Otherwise the names from
                        ' before the dialog are kept.
                        If sEntryID = sSaveEntryID Then
                            'HAVE THE 'SAME RECORD'
                            sLastName = sSaveLastName
                            sFirstName = sSaveFirstName
                            sCompany = sSaveCompany
                        ElseIf AccGuidHelper.IsValidGuidAndNotNullGuid(sSaveEntryID, "B") Then
                            'contact was followed
                            sEntryID = sSaveEntryID
                            sLastName = sSaveLastName
                            sFirstName = sSaveFirstName
                            sCompany = sSaveCompany
                        End If

                        If AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                            ContactHistoryAdd(mainform.HistoryContacts, sEntryID, sFirstName, sLastName, sCompany, False)

                            'danger this can change where our active record is at/or on
                            RefreshPersonalDashboard(mainform, sEntryID:=sEntryID)
                        End If
                    End If
                End If
            End If

        End With

' There is no error label, so this point is reached only by falling through. Focus returns to
' panelSR on every call.
ExitHere:
        'if return to FORM HAS BEEN SET - then set focus there as -well
        'GUESS it does not have to be from TABBING
        'font /background problems have been solved
        mainform.ActiveControl = mainform.panelSR

        'Just in case
        gBusyOff(bBusyOn)

        Cursor.Current = Cursors.Default

        'return
        Return iRetval

    End Function

    ''' <summary>
    ''' Uses the same active-contact fallback as EditContactApi, and returns -1 when there is no
    ''' contact, -512 when ReviewEntry raises an error, or otherwise the ReviewEntry code. If the
    ''' user chose to edit, the editor opens after the review form is disposed.
    ''' </summary>
    Public Function ReviewContact(mainform As DbmainFrm,
                                  Optional sEntryID As String = "",
                                  Optional bDoPrint As Boolean = False) As Integer
        'follows our standard form

        'EXCEPT FOR OUR FORM- error handling is in most False callers
        'be count on error resume next for any untested bug paths in here
        'lets just hope that all errors out of here are pretty drastic
        'but do not bother the user.
        On Error Resume Next

        Dim iRetval As Integer
        Dim bBusyOn As Boolean
        Dim bLoadEditForm As Boolean

        'we want the busy cursor for the fetch, etc
        Cursor.Current = Cursors.WaitCursor

        bBusyOn = gbBusyOn()

        If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
            sEntryID = mainform.SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)
            If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sEntryID, "B") Then
                'NO current contact - broke out of this silly thing
                oaMsgBox(owner:=Nothing,
                          sMessage:="You must select a contact.")
                iRetval = -1
            End If
        End If

        If iRetval = 0 Then
            Using oForm As New frmContactReviewNet
                With oForm
                    ' Stays nonzero when ReviewEntry raises an error under Resume Next.
                    iRetval = -512
                    iRetval = .ReviewEntry(sEntryID)
                    If iRetval = 0 Then
                        'Do Print, before DO events in ShowDialog 
                        '(which allow print to ENTER and print
                        If bDoPrint Then
                            .SetupForPrint()
                        End If

                        'we want default cursor, etc during FORM LOAD
                        Cursor.Current = Cursors.Default
                        .ShowDialog(owner:=mainform)

                        'already refreshed in ShowDialog()

                        bLoadEditForm = .DoEditContact
                    End If

                End With
            End Using

            ' This runs outside the Using block, so the review form is closed before the editor
            ' opens. The edit result is ignored.
            If (bLoadEditForm) Then
                EditContact(mainform, sEntryID:=sEntryID)
            End If
        End If

ExitHere:
        mainform.ActiveControl = mainform.panelSR
        gBusyOff(bBusyOn)
        Cursor.Current = Cursors.Default
        Return iRetval

    End Function

End Module
End Namespace
