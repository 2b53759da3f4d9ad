' Opens the standard-field, custom-field and field-panel editors from the main form. Each routine
' checks the user's right, shows its dialog and, only when the dialog reports changes, reloads the
' contact edit fields and pushes them into the contact edit form. All three share one pattern: a
' wait cursor during setup and reload, the default cursor while the dialog is open, a single
' message box for a setup error or a refused right, and gBusyOff at the end. On Error Resume Next
' in each routine means a failing statement is skipped rather than ending the routine, so the
' cleanup lines still run.
Imports QUAVABEX.AccLogin4

Namespace QUAVABEX
Module DbMainModFieldsNet
    Public Sub FieldsStandardEditNet(ByVal mainform As DbmainFrm)
        On Error Resume Next

        Dim bBusyOn As Boolean = gbBusyOn()

        Dim sErrorDescription As String = ""

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Without Fields_ManageStandard, no form opens and the user gets the access message
        ' instead.
        If gPBUserRights.Fields_ManageStandard Then
            Dim bGridChanges As Boolean
            Dim iReturn As Integer
            Using aform = New StandardFieldsForm
                With aform
                    iReturn = .SetupForm
                    ' The cursor is reset before any error message or dialog appears, so the user
                    ' isn't left with a wait cursor over a modal window.
                    Cursor.Current = Cursors.Default
                    If iReturn <> 0 Then
                        sErrorDescription = .ErrorDescription
                    Else
                        .ShowDialog(mainform)
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        ' bChanges is read only after a successful setup and dialog. A failed
                        ' setup leaves bGridChanges False, so nothing is reloaded.
                        bGridChanges = .bChanges
                    End If
                End With
            End Using

            If bGridChanges Then
                iReturn = mainform.LoadContactEditFields(sErrorDescription)
                ' The edit form is refreshed only if the reload returned 0, which keeps it from
                ' being set up with fields that failed to load.
                If iReturn = 0 Then
                    mainform.Refresh()
                    mainform.mContactEditForm.SetupFields(mainform.mContactEditFields)
                End If
            End If
        Else
            sErrorDescription = "You do not have access to this feature." & Environment.NewLine &
                    Environment.NewLine & "Contact your network administrator."
        End If

        If Not String.IsNullOrWhiteSpace(sErrorDescription) Then oaMsgBox(mainform, sErrorDescription, "")

        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Public Sub FieldsCustomEditNet(ByVal mainform As DbmainFrm)
        On Error Resume Next

        Dim bBusyOn As Boolean = gbBusyOn()

        Dim sErrorDescription As String = ""

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The custom-field editor is gated by Fields_ManageCustom.
        If gPBUserRights.Fields_ManageCustom Then
            Dim bGridChanges As Boolean
            Dim iReturn As Integer
            Using aform = New CustomFieldsForm
                With aform
                    iReturn = .SetupForm
                    Cursor.Current = Cursors.Default
                    If iReturn <> 0 Then
                        sErrorDescription = .ErrorDescription
                    Else
                        .ShowDialog(mainform)
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        bGridChanges = .bChanges
                    End If
                End With

            End Using

            If bGridChanges Then
                'edit field name in search criteria combo
                iReturn = mainform.LoadContactEditFields(sErrorDescription)
                If iReturn = 0 Then
                    mainform.Refresh()
                    mainform.mContactEditForm.SetupFields(mainform.mContactEditFields)
                    ' Unlike the other two routines, this one also refreshes the search-criteria
                    ' labels, because custom field names appear there.
                    DbMainModSearchCriteria.mySetSCLabels(mainform)
                End If
            End If
        Else
            sErrorDescription = "You do not have access to this feature." & Environment.NewLine &
                    Environment.NewLine & "Contact your network administrator."
        End If

        If Not String.IsNullOrWhiteSpace(sErrorDescription) Then oaMsgBox(mainform, sErrorDescription, "")

        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Public Sub FieldPanelsEditNet(ByVal mainform As DbmainFrm)
        On Error Resume Next

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim sErrorDescription As String = ""

        Dim bBusyOn As Boolean = gbBusyOn()

        ' The panel editor is gated by the same Fields_ManageCustom right as the custom-field
        ' editor, not by a right of its own.
        If gPBUserRights.Fields_ManageCustom Then
            Dim iReturn As Integer
            Dim bGridChanges As Boolean
            Using aform As New PanelsFormApi
                With aform
                    iReturn = .SetupForm
                    Cursor.Current = Cursors.Default
                    If iReturn <> 0 Then
                        sErrorDescription = .ErrorDescription
                    Else
                        .ShowDialog(mainform)
                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                        bGridChanges = .bChanges
                    End If
                End With
            End Using

            If bGridChanges Then
                iReturn = mainform.LoadContactEditFields(sErrorDescription)
                If iReturn = 0 Then
                    mainform.Refresh()
                    mainform.mContactEditForm.SetupFields(mainform.mContactEditFields)
                End If
            End If
        Else
            sErrorDescription = "You do not have access to this feature." & Environment.NewLine &
                Environment.NewLine & "Contact your network administrator."
        End If

        ' Both a setup failure and a refused right end up in this single message box.
        If Not String.IsNullOrWhiteSpace(sErrorDescription) Then oaMsgBox(mainform, sErrorDescription, "")

        gBusyOff(bBusyOn)
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

End Module
End Namespace
