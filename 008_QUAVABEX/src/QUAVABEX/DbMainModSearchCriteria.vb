' Drives the seven search-criteria rows of the main form. Each row is a label, a value combo
' (rbComboSC0..6) and a match-type combo (cboSC0..6), and row n maps to slot n+1 of
' mainform.mMainSearchCriteria. myPrefSearchCriteria runs a modal dialog to pick a row's field;
' after a save it calls mySetSCLabels to rebuild labels and value lists, then myViewAdvSearch to
' lay out match-type combos and the advanced panel. myRestoreOrClearSC switches the rows between
' blank and the stored values, and the SetSC* routines write a value into whichever row holds a
' given field ID. Most routines use On Error Resume Next, so a failing step is skipped and the
' rest still runs.
Namespace QUAVABEX
Module DbMainModSearchCriteria

    ''' <summary>
    ''' lIndex is the 0-based row, 0 to 6. Any value of 7 or more returns at once. Since that return
    ''' comes before gbBusyOn, no matching gBusyOff call is needed.
    ''' </summary>
    Public Sub myPrefSearchCriteria(ByVal mainform As DbmainFrm, ByVal lIndex As Integer)
        'Set up advanced search criteria on selected category

        On Error Resume Next
        '-----------------------------
        Dim myCursor As Boolean
        '-----------------------------
        If lIndex >= 7 Then
            Exit Sub
        End If
        '--------------------------------------------------------------------------
        'notice this procedure operates as a modal dialog, so focus is not
        'left in most recent data entry field there is code to replace focus
        '--------------------------------------------------------------------------
        'This allows us to use a busy cursor, we save the current state
        'then turn on busy cursor, do our thing,
        'then return cursor to original state (gBusyOff procedure below)
        '--------------------------------------------------------------------------
        myCursor = gbBusyOn()
        '--------------------------------------------------------------------------
        Using fSC As New frmSearchCriteria
            ' The dialog gets the row index, the form's live criteria collection, its field list
            ' and its category cache. Whether a save happened is read back from bSaved after the
            ' dialog closes.
            fSC.SetupForm(lIndex, mainform.mMainSearchCriteria, 8, mainform.mContactEditFields, mainform.CategoryCacheNet)
            With fSC
                ' gbBusyOn has already saved the cursor state. The default cursor is shown here
                ' while the user works in the modal dialog, and gBusyOff puts the saved state back
                ' at the end.
                Cursor.Current = Cursors.Default
                .ShowDialog(mainform)
                ' A cancelled dialog leaves the form as it was; only the Else branch does any
                ' work.
                If Not .bSaved Then
                Else
                    ' The screen is switched to extended mode and redrawn only if it is not
                    ' extended already, so an extended screen is not redrawn a second time.
                    If Not mainform.PBViewSettings.IsMainScreenMode_Extended Then
                        'we have done a search criteria, so we want to be extended
                        mainform.PBViewSettings.SetMainScreenMode_Extended()
                        mainform.RedisplayAll(True)
                    End If
                    ' Labels and value lists are rebuilt before myViewAdvSearch runs. That routine
                    ' reads the same slot ItemIDs to decide which rows get a match-type combo.
                    mySetSCLabels(mainform)
                    'following causes adv dropdowns to be put up
                    '(which also have freshly installed search criteria labels passed to them)
                    myViewAdvSearch(mainform, True)
                End If
                ' Close is explicit; the Using block then disposes the dialog when it exits.
                .Close()
            End With
        End Using 'frmSearchCriteria
        ' Focus is restored only in extended mode, where the rows are shown. If the dialog was
        ' cancelled on a normal screen, focus is left alone.
        If mainform.PBViewSettings.IsMainScreenMode_Extended Then
            'put focus back in the search field that was just set up
            Select Case lIndex
                Case 0 : mainform.rbComboSC0.Focus()
                Case 1 : mainform.rbComboSC1.Focus()
                Case 2 : mainform.rbComboSC2.Focus()
                Case 3 : mainform.rbComboSC3.Focus()
                Case 4 : mainform.rbComboSC4.Focus()
                Case 5 : mainform.rbComboSC5.Focus()
                Case 6 : mainform.rbComboSC6.Focus()
            End Select
        End If
        '--------------------------------------------------------------------------
        gBusyOff(myCursor)
        '--------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' For each of slots 1 to 7, this finds the field's search title and fits it to width, then
    ''' sets that row's label and tooltip and refills its value combo's dropdown list. Row n's title
    ''' is measured against the width of row n+1's label, so row 6 uses SCLab7.
    ''' </summary>
    Public Sub mySetSCLabels(ByVal mainform As DbmainFrm)
        'set labels for searchcriteria custom labels

        On Error Resume Next

        Dim rbCombBox As rbComboBox = Nothing
        Dim sCriteria As String = ""
        Dim lItem As String
        Dim labSearchCriteria As System.Windows.Forms.Label = Nothing
        Dim labSearchCriteriaAfter As System.Windows.Forms.Label = Nothing
        Dim uFields As DorvaZa.FieldList.ContactEditListResult

        uFields = mainform.mContactEditFields
        ' lCriteria is 1-based to index mMainSearchCriteria, and lCriteria - 1 picks the 0-based
        ' row controls.
        For lCriteria As Integer = 1 To 7
            Select Case lCriteria - 1
                Case 0
                    rbCombBox = mainform.rbComboSC0
                    labSearchCriteria = mainform.SCLab0
                    labSearchCriteriaAfter = mainform.SCLab1
                Case 1
                    rbCombBox = mainform.rbComboSC1
                    labSearchCriteria = mainform.SCLab1
                    labSearchCriteriaAfter = mainform.SCLab2
                Case 2
                    rbCombBox = mainform.rbComboSC2
                    labSearchCriteria = mainform.SCLab2
                    labSearchCriteriaAfter = mainform.SCLab3
                Case 3
                    rbCombBox = mainform.rbComboSC3
                    labSearchCriteria = mainform.SCLab3
                    labSearchCriteriaAfter = mainform.SCLab4
                Case 4
                    rbCombBox = mainform.rbComboSC4
                    labSearchCriteria = mainform.SCLab4
                    labSearchCriteriaAfter = mainform.SCLab5
                Case 5
                    rbCombBox = mainform.rbComboSC5
                    labSearchCriteria = mainform.SCLab5
                    labSearchCriteriaAfter = mainform.SCLab6
                Case 6
                    rbCombBox = mainform.rbComboSC6
                    labSearchCriteria = mainform.SCLab6
                    labSearchCriteriaAfter = mainform.SCLab7
            End Select
            'grab item field and extract its label
            lItem = mainform.mMainSearchCriteria.Item(lCriteria).ItemID

            sCriteria = ""
            ' The field ID is resolved to its display name in the Search form, with outer spaces
            ' trimmed.
            sCriteria = AccPBFieldName.GetFieldName(lItem, uFields, mainform.CategoryCacheNet, AccPBFieldName.FieldNameType_Enum.Search).Trim

            'now check if titles are wider than the place where we plan to put them
            mainform.lblSCTest.Text = sCriteria
            ' lblSCTest is a measuring label. The loop below depends on its Width following its
            ' Text; if it did not, trimming would stop only once the title was down to one
            ' character.
            Dim nTestWidth As Integer = mainform.lblSCTest.Width
            ' One character is dropped from the end per pass, then the result is trimmed. For
            ' example, a title measuring 110 px against a 90 px label loses characters until it
            ' measures 90 px or less. A single character is kept even if it is still too wide, and
            ' an empty title leaves the loop at once.
            While nTestWidth > labSearchCriteriaAfter.Width
                If sCriteria.Length > 1 Then
                    sCriteria = sCriteria.Substring(0, sCriteria.Length - 1).Trim
                Else
                    Exit While
                End If
                mainform.lblSCTest.Text = sCriteria
                nTestWidth = mainform.lblSCTest.Width
            End While
            With labSearchCriteria
                ' The label is written only when its text differs, so an unchanged label is not
                ' touched.
                If Not .Text.Equals(sCriteria) Then
                    .Text = sCriteria
                End If
            End With
            ' The tooltip repeats the fitted, possibly shortened, title, not the full field name.
            mainform.ToolTip1.SetToolTip(labSearchCriteria, "Double click on '" & sCriteria.Trim & "' to search by other fields")
            'Set the dropdown items for the search
            With rbCombBox
                ' The list is cleared first, so calling this repeatedly does not pile up duplicate
                ' items.
                .Clear()
                ' The owner field lists the names of users from the 1-based gUserCache, skipping
                ' disabled users, instead of a field-defined dropdown list.
                If lItem.Equals("PNA_OwnerUid") Then
                    'owner field: list the names of all enabled users
                    For n As Integer = 1 To AccNetFunctionCore.gUserCache.Count
                        If Not AccNetFunctionCore.gUserCache(n).IsDisabled Then
                            .AddItem(AccNetFunctionCore.gUserCache(n).GetFirstLast(False))
                        End If
                    Next
                Else
                    'add the dropdown items defined for that field
                    Dim dros As List(Of DorvaZa.Fields.DropdownItem) = GetDropdowns(lItem, uFields)
                    ' GetDropdowns returns Nothing when the field has no list, and the row's
                    ' dropdown is then left empty.
                    If dros IsNot Nothing Then
                        For Each dro As DorvaZa.Fields.DropdownItem In dros
                            rbCombBox.AddItem(dro.ListValue, dro.Description)
                        Next
                    End If
                End If
            End With 'rbCombBox
        Next
    End Sub

    ''' <summary>
    ''' Returns the dropdown list of a field, or Nothing. An ID with the "PCS_" prefix has the
    ''' prefix stripped; for example "PCS_xyz" is matched as "xyz" against CustomFields.FieldID. Any
    ''' other ID is first mapped by ForEditPropertiesFieldToGuid and then matched against
    ''' StandardFields. A missing field list, an unmatched ID or an empty list all give Nothing.
    ''' </summary>
    Private Function GetDropdowns(id As String, uFields As DorvaZa.FieldList.ContactEditListResult) As List(Of DorvaZa.Fields.DropdownItem)
        'deal with custom fields (begining with PCS_)
        If id.StartsWith("PCS_") Then
            ' If uFields or its list is Nothing, the null-conditional gives Nothing, Nothing > 0
            ' is Nothing, and If treats that as False.
            If uFields?.CustomFields?.Count > 0 Then
                Dim dFieldID As String
                dFieldID = id.Substring("PCS_".Length)
                Dim uFieldItem = uFields.CustomFields.Find(Function(p) p.FieldID = dFieldID)
                If uFieldItem?.Dropdowns?.Count > 0 Then
                    Return uFieldItem.Dropdowns
                End If
            End If
        Else
            If uFields?.StandardFields?.Count > 0 Then
                ' If the ID has no standard mapping, Nothing is returned and the field gets no
                ' dropdown list.
                Dim sFId As String = AccFieldStandardIDs.ForEditPropertiesFieldToGuid(id)
                If sFId IsNot Nothing Then
                    Dim uFieldItem = uFields.StandardFields.Find(Function(p) p.FieldID = sFId)
                    If uFieldItem?.Dropdowns?.Count > 0 Then
                        Return uFieldItem.Dropdowns
                    End If
                End If
            End If
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' When the AdvSearch setting is off, every row goes back to a full-width value combo and the
    ''' advanced controls are hidden. When it is on, rows with searchable fields get a match-type
    ''' combo and the value combo is narrowed beside it, then the advanced panel is placed and set
    ''' up. Categories are set up last in both cases. bShowMoreAdvSearch only decides whether the
    ''' panel ends up shown.
    ''' </summary>
    Public Sub myViewAdvSearch(ByVal mainform As DbmainFrm, Optional ByVal bShowMoreAdvSearch As Boolean = True)

        On Error Resume Next

        Dim i As Integer = 0
        Dim ItemName As String = ""
        Dim bUsed As Boolean
        Dim l As Integer
        Dim t As Integer

        Dim cboComboBox As ComboBox = Nothing

        bUsed = gPBUserSettings.AdvSearch
        If Not bUsed Then
            'turn off temporarily but leave settings remembered
            For i = 0 To 6
                ' Each row is reverted by myTurnOffAdvSearch. The match-type combos keep their
                ' items and selections, so turning the setting back on restores them.
                myTurnOffAdvSearch(mainform, i)
            Next
            'just in case was previously on
            mainform.chkAdvSearch.Checked = False
            mainform.ctlMoreAdvSearch.Visible = False
            mainform.cmdShowMoreAdvSearch.Visible = False
        Else
            Dim eFields As String() = Nothing
            'Get a list of fields that can be searched on
            PBSearchFields.SearchableFieldIDTextFormatList(eFields, mainform.mContactEditFields)
            '-----------------------------------------------------------------
            'this code adjusts visible fields so that only searchable
            'fields get a match-type combo
            '-----------------------------------------------------------------
            For i = 0 To 6
                ItemName = mainform.mMainSearchCriteria.Item(i + 1).ItemID
                If eFields.Contains(ItemName) Then
                    Select Case i
                        Case 0 : cboComboBox = mainform.cboSC0
                        Case 1 : cboComboBox = mainform.cboSC1
                        Case 2 : cboComboBox = mainform.cboSC2
                        Case 3 : cboComboBox = mainform.cboSC3
                        Case 4 : cboComboBox = mainform.cboSC4
                        Case 5 : cboComboBox = mainform.cboSC5
                        Case 6 : cboComboBox = mainform.cboSC6
                    End Select
                    'searchable, so fill the match-type combo if empty
                    If cboComboBox.Items.Count = 0 Then
                        With cboComboBox
                            .Items.Clear()
                            .Items.Add("ignore this")
                            .Items.Add("starting with")
                            .Items.Add("ending with")
                            .Items.Add("equal to")
                            .Items.Add("containing")
                            .Items.Add("not starting with")
                            .Items.Add("not ending with")
                            .Items.Add("not equal to")
                            .Items.Add("not containing")
                            .Items.Add("is blank")
                            .Items.Add("is not blank")
                            .SelectedIndex = 0
                        End With
                    End If
                    'size and place combo
                    l = cboComboBox.Left + cboComboBox.Width - 2
                    Select Case i
                        Case 0
                            mainform.rbComboSC0.SetBounds(l, mainform.rbComboSC0.Top, mainform.rbComboSC0.Left + mainform.rbComboSC0.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                        Case 1
                            mainform.rbComboSC1.SetBounds(l, mainform.rbComboSC1.Top, mainform.rbComboSC1.Left + mainform.rbComboSC1.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                        Case 2
                            mainform.rbComboSC2.SetBounds(l, mainform.rbComboSC2.Top, mainform.rbComboSC2.Left + mainform.rbComboSC2.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                        Case 3
                            mainform.rbComboSC3.SetBounds(l, mainform.rbComboSC3.Top, mainform.rbComboSC3.Left + mainform.rbComboSC3.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                        Case 4
                            mainform.rbComboSC4.SetBounds(l, mainform.rbComboSC4.Top, mainform.rbComboSC4.Left + mainform.rbComboSC4.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                        Case 5
                            mainform.rbComboSC5.SetBounds(l, mainform.rbComboSC5.Top, mainform.rbComboSC5.Left + mainform.rbComboSC5.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                        Case 6
                            mainform.rbComboSC6.SetBounds(l, mainform.rbComboSC6.Top, mainform.rbComboSC6.Left + mainform.rbComboSC6.Width - l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                    End Select
                    ' The match combo is brought in front of the value combo so the 2 px overlap
                    ' does not hide it. mySCClick then hides the value combo if the selected mode
                    ' needs no value.
                    cboComboBox.Visible = True
                    cboComboBox.BringToFront()
                    'make sure reflects ignore this vs. other category search
                    mySCClick(mainform, i)
                Else
                    ' A non-searchable row gets no match-type combo and keeps a full-width value
                    ' combo.
                    myTurnOffAdvSearch(mainform, i)
                End If
            Next
            mainform.chkAdvSearch.Checked = True
            With mainform.cmdShowMoreAdvSearch
                .BringToFront()
                .Visible = True
            End With 'mainform.cmdShowMoreAdvSearch
            Dim advSearch As rbAdvancedSearch = mainform.ctlMoreAdvSearch
            '------------------------------------------------------------
            'place the advanced search panel below the search context area
            '------------------------------------------------------------
            Dim picloc As Point = mainform.picSearchContext.PointToScreen(New Point(0, 0))
            Dim clientzero As Point = mainform.PointToScreen(New Point(mainform.ClientRectangle.Left, mainform.ClientRectangle.Top))
            l = picloc.X - clientzero.X
            t = picloc.Y - clientzero.Y + mainform.picSearchContext.Height
            ' The panel is moved left to keep its right edge inside the client area. For example,
            ' with a client width of 800, a panel width of 300 and l = 600, l becomes 500.
            If (l + advSearch.Width) > mainform.ClientRectangle.Width Then
                l = mainform.ClientRectangle.Width - advSearch.Width
            End If
            advSearch.Left = l
            advSearch.Top = t
            '----------------------------
            'apply the saved advanced search options
            '----------------------------
            advSearch.EnableOrSearching = gPBUserSettings.AdvOrSearch
            advSearch.EnableMultiCats = gPBUserSettings.AdvMultiCats
            advSearch.OnAllCats = gPBUserSettings.AdvOnAllCats
            '----------------------------
            'be sure it is visible and has focus
            '----------------------------
            If bShowMoreAdvSearch Then
                advSearch.BringToFront()
                advSearch.Visible = True
                advSearch.Focus()
            Else
                advSearch.Visible = False
            End If
        End If

        'setup categories whether searching with advanced palette on or not
        DbMainModCats.mySetupCats(mainform)

    End Sub

    ''' <summary>
    ''' Reverses the layout done in myViewAdvSearch for one row. The value combo moves back to the
    ''' match combo's left edge, and its width is extended so its right edge stays put. For example,
    ''' a value combo at Left 178 with Width 222 and a cbo at Left 100 gives Left 100 with Width
    ''' 300. The match combo is hidden with its items and selection intact, and the value combo is
    ''' made visible even if mySCClick had hidden it.
    ''' </summary>
    Private Sub myTurnOffAdvSearch(ByVal mainform As DbmainFrm, ByVal i As Integer)
        'turn off temporarily but leave settings remembered
        On Error Resume Next
        Dim l As Integer
        Select Case i
            Case 0
                'size and place combo
                l = mainform.rbComboSC0.Left + mainform.rbComboSC0.Width - mainform.cboSC0.Left
                mainform.rbComboSC0.SetBounds(mainform.cboSC0.Left, mainform.rbComboSC0.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC0.Visible = True
                mainform.cboSC0.Visible = False
            Case 1
                l = mainform.rbComboSC1.Left + mainform.rbComboSC1.Width - mainform.cboSC1.Left
                mainform.rbComboSC1.SetBounds(mainform.cboSC1.Left, mainform.rbComboSC1.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC1.Visible = True
                mainform.cboSC1.Visible = False
            Case 2
                l = mainform.rbComboSC2.Left + mainform.rbComboSC2.Width - mainform.cboSC2.Left
                mainform.rbComboSC2.SetBounds(mainform.cboSC2.Left, mainform.rbComboSC2.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC2.Visible = True
                mainform.cboSC2.Visible = False
            Case 3
                l = mainform.rbComboSC3.Left + mainform.rbComboSC3.Width - mainform.cboSC3.Left
                mainform.rbComboSC3.SetBounds(mainform.cboSC3.Left, mainform.rbComboSC3.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC3.Visible = True
                mainform.cboSC3.Visible = False
            Case 4
                l = mainform.rbComboSC4.Left + mainform.rbComboSC4.Width - mainform.cboSC4.Left
                mainform.rbComboSC4.SetBounds(mainform.cboSC4.Left, mainform.rbComboSC4.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC4.Visible = True
                mainform.cboSC4.Visible = False
            Case 5
                l = mainform.rbComboSC5.Left + mainform.rbComboSC5.Width - mainform.cboSC5.Left
                mainform.rbComboSC5.SetBounds(mainform.cboSC5.Left, mainform.rbComboSC5.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC5.Visible = True
                mainform.cboSC5.Visible = False
            Case 6
                l = mainform.rbComboSC6.Left + mainform.rbComboSC6.Width - mainform.cboSC6.Left
                mainform.rbComboSC6.SetBounds(mainform.cboSC6.Left, mainform.rbComboSC6.Top, l, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
                mainform.rbComboSC6.Visible = True
                mainform.cboSC6.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Sends a 0-based row index to that row's visibility routine. Indexes outside 0 to 6 do
    ''' nothing.
    ''' </summary>
    Public Sub mySCClick(ByVal mainform As DbmainFrm, ByVal Index As Integer)
        'User has selected search criteria on extended columns, mark where appropriate

        On Error Resume Next

        Select Case Index
            Case 0 : mySCClick0(mainform)
            Case 1 : mySCClick1(mainform)
            Case 2 : mySCClick2(mainform)
            Case 3 : mySCClick3(mainform)
            Case 4 : mySCClick4(mainform)
            Case 5 : mySCClick5(mainform)
            Case 6 : mySCClick6(mainform)
        End Select
    End Sub

    ''' <summary>
    ''' The value combo is hidden for the modes that take no value ("ignore this", "is blank", "is
    ''' not blank") and shown for all others. The test is on the displayed text, so it must match
    ''' the item strings added in myViewAdvSearch. mySCClick1 to mySCClick6 apply the same rule to
    ''' their own rows.
    ''' </summary>
    Private Sub mySCClick0(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC0.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC0.Visible = False
            Case Else
                mainform.rbComboSC0.Visible = True
        End Select
    End Sub

    Private Sub mySCClick1(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC1.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC1.Visible = False
            Case Else
                mainform.rbComboSC1.Visible = True
        End Select

    End Sub

    Private Sub mySCClick2(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC2.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC2.Visible = False
            Case Else
                mainform.rbComboSC2.Visible = True
        End Select
    End Sub

    Private Sub mySCClick3(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC3.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC3.Visible = False
            Case Else
                mainform.rbComboSC3.Visible = True
        End Select
    End Sub

    Private Sub mySCClick4(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC4.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC4.Visible = False
            Case Else
                mainform.rbComboSC4.Visible = True
        End Select
    End Sub

    Private Sub mySCClick5(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC5.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC5.Visible = False
            Case Else
                mainform.rbComboSC5.Visible = True
        End Select
    End Sub

    Private Sub mySCClick6(ByVal mainform As DbmainFrm)
        'User has selected a search criteria, mark where appropriate

        On Error Resume Next

        Select Case mainform.cboSC6.Text
            Case "ignore this", "is blank", "is not blank"
                mainform.rbComboSC6.Visible = False
            Case Else
                mainform.rbComboSC6.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Works as a toggle. If all seven value combos and the category dropdown are empty, the stored
    ''' criteria are restored; otherwise the rows are cleared. So a first call on a filled screen
    ''' clears it, and a second call brings the values back. Focus always ends in row 0.
    ''' </summary>
    Public Sub myRestoreOrClearSC(ByVal mainform As DbmainFrm)
        'restore the saved search criteria if nothing is entered, otherwise clear them
        On Error Resume Next
        Dim bIsBlank As Boolean

        bIsBlank = True
        ' The ElseIf chain stops at the first non-empty control; one entry is enough to count as
        ' not blank.
        If mainform.rbComboSC0.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.rbComboSC1.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.rbComboSC2.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.rbComboSC3.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.rbComboSC4.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.rbComboSC5.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.rbComboSC6.Text.Length > 0 Then
            bIsBlank = False
        ElseIf mainform.dropCat.Text.Length > 0 Then
            bIsBlank = False
        End If
        If bIsBlank Then
            'nothing has been entered, so restore value
            myRestoreSC(mainform)
        Else
            'something has been entered, so clear it
            myClearSC(mainform)
        End If
        mainform.rbComboSC0.Focus()

    End Sub

    ''' <summary>
    ''' Only the on-screen controls are emptied. mMainSearchCriteria is not changed, which is why
    ''' myRestoreSC can later put the values back.
    ''' </summary>
    Public Sub myClearSC(ByVal mainform As DbmainFrm)
        'clear all search criteria values, don't look up anything
        On Error Resume Next
        '----------------------------
        mainform.rbComboSC0.Text = ""
        mainform.rbComboSC1.Text = ""
        mainform.rbComboSC2.Text = ""
        mainform.rbComboSC3.Text = ""
        mainform.rbComboSC4.Text = ""
        mainform.rbComboSC5.Text = ""
        mainform.rbComboSC6.Text = ""
        mainform.dropCat.Clear()
        ' In multi-select mode the tree is hidden, and its checkboxes are switched off and on to
        ' drop existing checks. Visible is not set back to True here.
        If mainform.tvCat.CheckBoxes Then
            'take care of this right away, note that check is not
            'automatically removed when visible or checkbox
            'properties are turned off once checked
            mainform.tvCat.Visible = False
            mainform.tvCat.CheckBoxes = False
            'reset checkboxes
            mainform.tvCat.CheckBoxes = True
            mainform.dropCat.Clear()
        Else
            'unselect current selection
            If mainform.tvCat.Nodes.Count > 0 Then
                'we'll just select the first node
                mainform.tvCat.SelectedNode = mainform.tvCat.Nodes(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slots 1 to 7 of mMainSearchCriteria fill rows 0 to 6 through ItemData. The category comes
    ''' from the slot at accPBMainSearchCriteria_Count, and dropCat is blanked before it is filled.
    ''' Multi-category mode needs advanced search, multi-cats and tree checkboxes all on; otherwise
    ''' one category ID is expected.
    ''' </summary>
    Public Sub myRestoreSC(ByVal mainform As DbmainFrm)
        'restore main search criteria to the values last saved

        Dim sCat As String
        Dim myNode As TreeNode
        Dim nCount As Integer

        On Error Resume Next
        '-----------------------------------------------------------
        'restore current search criteria to value last searched
        '-----------------------------------------------------------
        mainform.rbComboSC0.Text = mainform.mMainSearchCriteria.Item((1)).ItemData
        mainform.rbComboSC1.Text = mainform.mMainSearchCriteria.Item((2)).ItemData
        mainform.rbComboSC2.Text = mainform.mMainSearchCriteria.Item((3)).ItemData
        mainform.rbComboSC3.Text = mainform.mMainSearchCriteria.Item((4)).ItemData
        mainform.rbComboSC4.Text = mainform.mMainSearchCriteria.Item((5)).ItemData
        mainform.rbComboSC5.Text = mainform.mMainSearchCriteria.Item((6)).ItemData
        mainform.rbComboSC6.Text = mainform.mMainSearchCriteria.Item((7)).ItemData
        mainform.dropCat.Text = ""
        mainform.dropCat.StringData1 = ""
        mainform.dropCat.StringData2 = ""
        'Get stored cat value from list
        sCat = mainform.mMainSearchCriteria.Item(accPBMainSearchCriteria_Count).ItemData

        'multi selection category search
        If gPBUserSettings.AdvSearch AndAlso gPBUserSettings.AdvMultiCats AndAlso mainform.tvCat.CheckBoxes Then
            'Add stored data 1 string, used for keeping a record of all the selected categories.
            Dim sCategoryList As String = ""
            'restore multiple selected value
            Dim s As String()
            ' The stored value is a space-separated list of category IDs. Doubled spaces give
            ' empty tokens, which go through the same validity check as the rest.
            s = sCat.Split(" "c)
            For n As Integer = s.GetLowerBound(0) To s.GetUpperBound(0)
                sCat = s(n)
                ' Tokens that the GUID helper rejects with format "B" are skipped. Nodes are
                ' matched by their Name.
                If Not AccGuidHelper.IsValidGuidAndNotNullGuid(sCat, "B") Then
                Else
                    'set checks on those values stored with search criteria
                    myNode = myFindNode(mainform.tvCat.Nodes, sCat)
                    If myNode Is Nothing Then
                    Else
                        'we found it
                        myNode.Checked = True
                        nCount += 1
                        sCategoryList &= sCat & " "
                    End If
                End If
            Next
            ' For example, three tokens where two pass the GUID check and only one is found in the
            ' tree give "< 1 selected >". StringData1 then holds that one ID and StringData2 holds
            ' "1". With no matches, dropCat stays blank.
            If nCount > 0 Then
                mainform.dropCat.Text = "< " & nCount.ToString & " selected >"
                'Update the string data 1 & 2 for the category dropdown
                mainform.dropCat.StringData1 = sCategoryList.Trim
                mainform.dropCat.StringData2 = nCount.ToString
            End If
        ElseIf AccGuidHelper.IsValidGuidAndNotNullGuid(sCat, "B") Then

            'single level category usage
            myNode = myFindNode(mainform.tvCat.Nodes, sCat)
            If myNode Is Nothing Then
            Else
                '--------------------------------------------------------------------
                'Set the currently selected node in the categories tree
                '--------------------------------------------------------------------
                mainform.tvCat.SelectedNode = myNode
                mainform.dropCat.Text = myNode.Text
                mainform.dropCat.StringData1 = sCat

            End If

        End If
    End Sub

    ''' <summary>
    ''' A depth-first, parent-first search by node Name using case-sensitive Equals, returning the
    ''' first match. A child search that finds nothing resets myNode to Nothing, and the loop moves
    ''' on to the next sibling. Any exception is swallowed, and the function returns what was found
    ''' before it, usually Nothing.
    ''' </summary>
    Private Function myFindNode(ByVal uNodes As TreeNodeCollection, ByVal id As String) As TreeNode
        Dim myNode As TreeNode = Nothing

        'Find a node in the category nodes based on its GUID name.
        Try
            For Each uNode As TreeNode In uNodes
                If uNode.Name.Equals(id) Then
                    myNode = uNode
                    Exit For
                End If
                'Recursion if there are child nodes to test
                If uNode.Nodes IsNot Nothing Then
                    If uNode.Nodes.Count > 0 Then
                        myNode = myFindNode(uNode.Nodes, id)
                        If myNode IsNot Nothing Then
                            'Found - otherwise continue looking
                            Exit For
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        Return myNode
    End Function


    ''' <summary>
    ''' Writes sValue into the first row whose slot holds "PNA_Last". If no slot holds it, nothing
    ''' changes.
    ''' </summary>
    Public Sub SetSCLastName(ByVal mainform As DbmainFrm, ByVal sValue As String)
        Dim i As Integer
        For i = 1 To 7
            If mainform.mMainSearchCriteria.Item(i).ItemID = "PNA_Last" Then
                SetSCComboText(mainform, i - 1, sValue)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as SetSCLastName, but for the first row holding "PNA_First".
    ''' </summary>
    Public Sub SetSCFirstName(ByVal mainform As DbmainFrm, ByVal sValue As String)
        Dim i As Integer
        For i = 1 To 7
            If mainform.mMainSearchCriteria.Item(i).ItemID = "PNA_First" Then
                SetSCComboText(mainform, i - 1, sValue)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Matches either company field ID. Whichever appears in the lower slot wins, since the loop
    ''' exits on the first hit.
    ''' </summary>
    Public Sub SetSCCompany(ByVal mainform As DbmainFrm, ByVal sValue As String)
        Dim i As Integer
        For i = 1 To 7
            If mainform.mMainSearchCriteria.Item(i).ItemID = "PNA_Company" Then
                SetSCComboText(mainform, i - 1, sValue)
                Exit Sub
            ElseIf mainform.mMainSearchCriteria.Item(i).ItemID = "PEX_AnyCompany" Then
                SetSCComboText(mainform, i - 1, sValue)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' A Nothing or whitespace-only value becomes "" so that .Trim below cannot fail on Nothing.
    ''' Indexes outside 0 to 6 change nothing. Unlike most routines here, this one has no On Error
    ''' handler.
    ''' </summary>
    Private Sub SetSCComboText(ByVal mainform As DbmainFrm, ByVal index As Integer, ByVal sValue As String)

        If String.IsNullOrWhiteSpace(sValue) Then
            sValue = ""
        End If
        Select Case index
            Case 0
                mainform.rbComboSC0.Text = sValue.Trim

            Case 1
                mainform.rbComboSC1.Text = sValue.Trim

            Case 2
                mainform.rbComboSC2.Text = sValue.Trim

            Case 3
                mainform.rbComboSC3.Text = sValue.Trim

            Case 4
                mainform.rbComboSC4.Text = sValue.Trim

            Case 5
                mainform.rbComboSC5.Text = sValue.Trim

            Case 6
                mainform.rbComboSC6.Text = sValue.Trim

        End Select

    End Sub


End Module
End Namespace
