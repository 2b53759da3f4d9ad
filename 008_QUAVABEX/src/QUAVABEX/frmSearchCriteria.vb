' Lets the user choose which field each of seven search combo boxes stands for, then writes the
' choices back into the caller's search criteria and saves them. SetupForm must run first: it
' copies the caller's criteria IDs into msSelectedIDs and fills the combos through myLoadFields.
' msSelectedIDs is the shared state. myGetSelections reads the combos into it, and mySelectItemID
' pushes it back into them whenever the lists are rebuilt for sorting or defaults. Done checks for
' duplicates, saves and sets bSaved before hiding, while Cancel hides with bSaved still False.
Option Strict Off
Option Explicit On

Imports DorvaZa

Namespace QUAVABEX
Public Class frmSearchCriteria
    ''' <summary>
    ''' Reset to False by SetupForm and set True only after a successful save in cmdDone_Click, so
    ''' the caller can tell Done from Cancel once the form hides.
    ''' </summary>
    Public bSaved As Boolean 'Indicates if new search criteria was saved

    Private mlSetFocus As Integer
    Private msSelectedIDs() As String 'The selected item IDs
    ''' <summary>
    ''' Entries are read and written from index 1 while msSelectedIDs starts at 0, so criteria entry
    ''' i pairs with msSelectedIDs(i - 1).
    ''' </summary>
    Private mSearchCriteria As AccItemSearchIDs
    Private mlSearchCriteriaCount As Integer 'Count of items in mSearchCriteria
    Private mFields As FieldList.ContactEditListResult
    Private mCategoryCache As CatCache.CacheListResult

    Public Sub SetupForm(lSetFocus As Integer, ByRef uSearchCriteria As AccItemSearchIDs,
                         lSearchCriteriaCount As Integer, uFields As FieldList.ContactEditListResult,
                         uCategoryCache As CatCache.CacheListResult)
        'Called to do initial form setup
        On Error Resume Next

        Dim i As Integer

        bSaved = False

        mSearchCriteria = uSearchCriteria
        mFields = uFields
        mCategoryCache = uCategoryCache
        mlSearchCriteriaCount = lSearchCriteriaCount
        Icon = My.Resources.ico101

        'Set up an array to hold the selected item IDs
        ReDim msSelectedIDs(mlSearchCriteriaCount)
        For i = 1 To mlSearchCriteriaCount
            msSelectedIDs(i - 1) = mSearchCriteria(i).ItemID
        Next i

        myLoadFields()
        mlSetFocus = lSetFocus
    End Sub

    Private Sub myLoadFields(Optional bGetSelections As Boolean = True)
        'Fill the listboxes with fields
        On Error Resume Next

        Dim sFields() As String
        Dim i As Integer
        Dim oFieldItem As AccListBoxItem
        Dim sName As String

        'First, save the current selections
        If bGetSelections Then
            ' Skipped on the first fill, while the combos are still empty, so the IDs copied in by
            ' SetupForm are not overwritten.
            If (cboFields0.Items.Count > 0) Then myGetSelections()
        End If

        'Clear the combo boxes
        cboFields0.Items.Clear()
        cboFields1.Items.Clear()
        cboFields2.Items.Clear()
        cboFields3.Items.Clear()
        cboFields4.Items.Clear()
        cboFields5.Items.Clear()
        cboFields6.Items.Clear()

        ' Sorted is set before items are added, so each list is filled in the chosen order.
        cboFields0.Sorted = chkSort.Checked
        cboFields1.Sorted = chkSort.Checked
        cboFields2.Sorted = chkSort.Checked
        cboFields3.Sorted = chkSort.Checked
        cboFields4.Sorted = chkSort.Checked
        cboFields5.Sorted = chkSort.Checked
        cboFields6.Sorted = chkSort.Checked

        'Build a list of the searchable fields
        Dim searchableFieldCount As Integer = PBSearchFields.SearchableFieldIDList(sFields, mFields)
        For i = 0 To searchableFieldCount - 1
            'The fields var contains the ID, and the FieldName func will return the name
            sName = AccPBFieldName.GetFieldName(sFields(i), mFields, mCategoryCache, AccPBFieldName.FieldNameType_Enum.Search)

            ' Fields whose name comes back empty are left out of every combo.
            If sName.Length > 0 Then
                ' One item object is shared by all seven combos, so each combo offers the same
                ' field list.
                oFieldItem = New AccListBoxItem(sName, i, sFields(i))
                cboFields0.Items.Add(oFieldItem)
                cboFields1.Items.Add(oFieldItem)
                cboFields2.Items.Add(oFieldItem)
                cboFields3.Items.Add(oFieldItem)
                cboFields4.Items.Add(oFieldItem)
                cboFields5.Items.Add(oFieldItem)
                cboFields6.Items.Add(oFieldItem)
            End If
        Next

        'Make the right selection
        mySelectItemID(msSelectedIDs(0), cboFields0)
        mySelectItemID(msSelectedIDs(1), cboFields1)
        mySelectItemID(msSelectedIDs(2), cboFields2)
        mySelectItemID(msSelectedIDs(3), cboFields3)
        mySelectItemID(msSelectedIDs(4), cboFields4)
        mySelectItemID(msSelectedIDs(5), cboFields5)
        mySelectItemID(msSelectedIDs(6), cboFields6)
    End Sub

    ''' <summary>
    ''' Selects the first item whose ItemKey equals sItemID and otherwise falls back to the first
    ''' item, while an empty combo keeps no selection. For example, a stored ID that is no longer in
    ''' the field list shows the first field.
    ''' </summary>
    Private Sub mySelectItemID(sItemID As String, uCombo As ComboBox)
        Dim i As Integer, bFound As Boolean

        bFound = False
        With uCombo
            For i = 0 To .Items.Count - 1
                If CType(.Items(i), AccListBoxItem).ItemKey = sItemID Then
                    'This is the one
                    .SelectedIndex = i
                    bFound = True
                    Exit For
                End If
            Next i

            If Not bFound Then
                If (.Items.Count > 0) Then .SelectedIndex = 0
            End If
        End With
    End Sub

    Private Sub chkSort_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkSort.CheckStateChanged
        On Error Resume Next

        ' Rebuilds only while the form is shown. myLoadFields keeps the current choices by reading
        ' them before clearing, and focus then returns to the combo named by mlSetFocus.
        If Me.Visible = True Then
            myLoadFields()
            SetFocusTo(mlSetFocus)
        End If
    End Sub

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        Me.Hide()
    End Sub

    ''' <summary>
    ''' There is no error handler here, so a failure goes to the caller's handler: myLoadFields
    ''' skips it and cmdDone_Click reports it.
    ''' </summary>
    Private Sub myGetSelections()
        'Save user selections
        msSelectedIDs(0) = CType(cboFields0.SelectedItem, AccListBoxItem).ItemKey
        msSelectedIDs(1) = CType(cboFields1.SelectedItem, AccListBoxItem).ItemKey
        msSelectedIDs(2) = CType(cboFields2.SelectedItem, AccListBoxItem).ItemKey
        msSelectedIDs(3) = CType(cboFields3.SelectedItem, AccListBoxItem).ItemKey
        msSelectedIDs(4) = CType(cboFields4.SelectedItem, AccListBoxItem).ItemKey
        msSelectedIDs(5) = CType(cboFields5.SelectedItem, AccListBoxItem).ItemKey
        msSelectedIDs(6) = CType(cboFields6.SelectedItem, AccListBoxItem).ItemKey
    End Sub

    Private Sub cmdDone_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDone.Click
        On Error GoTo ErrHand

        Dim i As Integer, j As Integer
        Dim bSameID As Boolean
        Dim sMsg As String

        sMsg = ""
        Call myGetSelections()

        'Verify that no same item IDs were selected
        For i = 0 To mlSearchCriteriaCount - 2
            ' Compares each pair once. With 7 criteria, i runs 0 to 5 and j runs from i + 1 to 6,
            ' and the first duplicate stops both loops.
            For j = i + 1 To mlSearchCriteriaCount - 1
                If msSelectedIDs(i) = msSelectedIDs(j) Then
                    bSameID = True
                    Exit For
                End If
            Next j

            If bSameID Then Exit For
        Next i

        ' A duplicate leaves the criteria unchanged and the form open, and the message is shown at
        ' ExitSub.
        If bSameID Then
            sMsg = "You cannot select the same field more than once."
            GoTo ExitSub
        End If

        'Save the search criteria
        Cursor.Current = Cursors.WaitCursor

        'Save the results in the outgoing object
        For i = 1 To mlSearchCriteriaCount
            mSearchCriteria(i).ItemID = msSelectedIDs(i - 1)
            mSearchCriteria(i).ItemData = "" 'Set it empty so it fetches the correct name from the dictionary
        Next i

        DbMainModLoadSearchCriteria.SaveSearchCriteria2(mSearchCriteria)

        bSaved = True

        Cursor.Current = Cursors.Default

        Me.Hide()

' After a successful save sMsg is still empty, so falling through to this point shows nothing.
ExitSub:
        On Error Resume Next
        If sMsg.Length > 0 Then Call MAIN1.oaMsgBox(Me, sMsg, "")
        Exit Sub

ErrHand:
        ' Errors from reading the selections or saving land here, and the reason is shown to the
        ' user at ExitSub.
        sMsg = "Unable to save the selections: " & Err.Description
        Resume ExitSub
    End Sub

    Private Sub cmdRestoreDefaults_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdRestoreDefaults.Click
        On Error Resume Next

        Dim uSearchCriteria As AccItemSearchIDs
        Dim i As Integer

        ' Only the default IDs are taken from this result, and nothing is saved until Done is
        ' clicked.
        uSearchCriteria = DbMainModLoadSearchCriteria.SetDefaultSearchCriteria()

        ' Copies the defaults into the same 0-based slots that SetupForm fills, which myLoadFields
        ' then selects.
        For i = 1 To mlSearchCriteriaCount
            msSelectedIDs(i - 1) = uSearchCriteria(i).ItemID
        Next i

        myLoadFields(False) 'False to keep from saving the current selections
        SetFocusTo(mlSetFocus)
    End Sub

    Private Sub myFormActivated(eventSender As Object, eventArgs As EventArgs) Handles Me.Activated
        On Error Resume Next

        ' Runs on each activation, so focus returns to the combo chosen by the caller.
        SetFocusTo(mlSetFocus)
    End Sub

    ''' <summary>
    ''' Indexes 0 to 6 map to cboFields0 to cboFields6, and any other value moves no focus.
    ''' </summary>
    Private Sub SetFocusTo(iIndex As Integer)
        On Error Resume Next

        Select Case iIndex
            Case 0
                cboFields0.Focus()
            Case 1
                cboFields1.Focus()
            Case 2
                cboFields2.Focus()
            Case 3
                cboFields3.Focus()
            Case 4
                cboFields4.Focus()
            Case 5
                cboFields5.Focus()
            Case 6
                cboFields6.Focus()
        End Select
    End Sub
End Class
End Namespace
