' Lets a user with the group-change right set one custom field to one value for every contact in
' the Current Search Result. myGroupChangeCustomFields checks the right and that the result is not
' empty. It then gets the field and value from a dialog loaded with the main form's edit fields.
' The main form stays disabled while CustomFieldSetForSR does the work, and the personal dashboard
' is refreshed when that call returns 0.
Namespace QUAVABEX
Module DbMainModCustomFields

    ''' <summary>
    ''' A missing permission is reported at once. An empty result, a field-load failure or an
    ''' unexpected error is held in sError and shown once at ExitHere. A cancelled dialog ends with
    ''' no message.
    ''' </summary>
    Public Sub myGroupChangeCustomFields(mainform As DbmainFrm)
        'follows our standard form
        On Error GoTo ErrorHandler

        'sError is WARNING
        Dim iRetval As Integer
        Dim sError As String
        Dim sFieldGUID As String
        Dim sValue As String
        Dim bBusyOn As Boolean

        sError = ""
        sFieldGUID = ""
        sValue = ""
        bBusyOn = gbBusyOn()

        'Added authorization 2017-03-10
        If (Not mAccPBUserRights.gPBUserRights.Contact_GroupChange) Then
            oaMsgBox(owner:=mainform,
                     sMessage:="You do not have permission to use this feature." & Environment.NewLine &
                         "Contact your network administrator for more information.")
        Else
            If iRetval = 0 Then
                If (mainform.SRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) <= 0) Then
                    iRetval = -32
                    sError = "This feature operates on the Current Search Result, which is empty."
                End If
            End If

            If (iRetval = 0) Then
                Using oForm As New frmClearFieldData
                    'set up the form for display data - mostly set within FORM
                    iRetval = oForm.SetupForm(mainform.mContactEditFields)
                    If iRetval = 0 Then
                        With oForm
                            'we want default cursor, etc during FORM LOAD
                            Cursor.Current = Cursors.Default
                            .ShowDialog(owner:=mainform)

                            If Not .bContinue Then
                                iRetval = -54
                            Else
                                sFieldGUID = .FieldGUID
                                sValue = .SetValueTo
                            End If
                        End With
                    Else
                        sError = "Unable to load the fields." & Environment.NewLine &
                            oForm.ErrorDescription
                    End If
                End Using
            End If

            If iRetval = 0 Then
                mainform.Refresh()
                mainform.Enabled = False
                iRetval = DbMainModCustomFieldSetNet.CustomFieldSetForSR(mainform, sFieldGUID, sValue, True, mainform.CurrentSREidList)
                If (iRetval = 0) Then
                    RefreshPersonalDashboard(mainform, sEntryID:="")
                End If
            End If
        End If

ExitHere:
        'set reenable Topmost
        On Error Resume Next
        ' Re-enabling runs on every path so that the main form is never left disabled after a
        ' failure in the set call.
        mainform.Enabled = True

        If (sError.Length > 0) Then
            'showmessage
            oaMsgBox(owner:=mainform, sMessage:=sError)
        End If

        gBusyOff(bBusyOn)
        Exit Sub

ErrorHandler:
        sError = "Unexpected error in Clear Fields:" & Environment.NewLine & Err.Description
        iRetval = -99
        Resume ExitHere

    End Sub

End Module
End Namespace
