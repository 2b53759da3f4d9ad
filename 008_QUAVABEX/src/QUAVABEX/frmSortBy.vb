' Runs a sort dialog where the user picks either one preset sort from a list (the simple panel) or
' up to three fields, each with a descending flag (the advanced panel). The caller first calls
' SetupForm with its current choice and the contact field list. SetupForm builds the preset list,
' builds the advanced combos if needed, maps the incoming field IDs and preselects them.
' cmdSort_Click then reads whichever panel is visible into msSortFields, mbSortDescending and
' mlSortFieldsCount and hides the form. The caller reads the result back through SortIsAdvanced,
' SortFieldsCount, the default SortFieldID and SortDescending, where a count of 0 means Cancel was
' pressed.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Public Class frmSortBy
	
	'frmSortBy
	
	Private mFields As DorvaZa.FieldList.ContactEditListResult
	
	Private mbSortIsAdvanced As Boolean
	''' <summary>
	''' Result slots 0..2, one per advanced row; slots are filled from 0 up with no gaps, and only
	''' the first mlSortFieldsCount of them belong to the current result.
	''' </summary>
	Private msSortFields(2) As String
	Private mbSortDescending(2) As Boolean
	''' <summary>
	''' Zero after Cancel or after a failed check; the caller treats 0 as no sort chosen.
	''' </summary>
	Private mlSortFieldsCount As Integer
	
	''' <summary>
	''' Parallel to msSimpleNames; each lstSort item's ItemData is an index into both arrays, and a
	''' " DESC" suffix on an ID marks a descending preset.
	''' </summary>
	Private msSimpleFieldIDs() As String
	Private mlSimpleFieldIDCount As Integer
	
	Private msSimpleNames() As String
	
	''' <summary>
	''' Parallel to msAdvNames; index 0 is the empty "-- no selection --" entry, and combo items
	''' carry these indexes in ItemData rather than their own positions, because some entries are
	''' filtered out of the combos.
	''' </summary>
	Private msAdvFieldIDs() As String
	Private mlAdvFieldIDCount As Integer
	
	Private msAdvNames() As String
	
	Private Const constSortByName_Desc As String = "Name (then Company)"
	Private Const constSortByCompany_Desc As String = "Company (then Last Name, First Name)"
	''' <summary>
	''' Set by SetupForm2 to "SortByName"; incoming "PEX_NameLF" is mapped onto it.
	''' </summary>
	Private msSortByName_FieldID As String
	Private msSortByCompany_FieldID As String
	
	''' <summary>
	''' Suffix appended to a simple-list field ID to mark a descending sort; the leading space is
	''' part of the match and of the strip in cmdSort_Click.
	''' </summary>
	Private Const constDescend As String = " DESC"

    Public ReadOnly Property SortIsAdvanced() As Boolean
		Get
            SortIsAdvanced = mbSortIsAdvanced
		End Get
	End Property
	
    Public ReadOnly Property SortFieldsCount() As Integer
		Get
            SortFieldsCount = mlSortFieldsCount
		End Get
	End Property
	
    ''' <summary>
    ''' The index is checked only against the array bounds, not against SortFieldsCount, so callers
    ''' should read only below SortFieldsCount; any index outside 0..2 returns "".
    ''' </summary>
    Default Public ReadOnly Property SortFieldID(ByVal lIndex As Integer) As String
        'does the GATHERING of values
        Get
            Dim sResult As String

            sResult = ""

            If (lIndex >= 0) And (lIndex < 3) Then
                sResult = msSortFields(lIndex)
            End If

            SortFieldID = sResult
        End Get
    End Property
	
    ''' <summary>
    ''' Returns False for any index outside 0..2.
    ''' </summary>
    Public ReadOnly Property SortDescending(ByVal lIndex As Integer) As Boolean
        Get
            Dim bResult As Boolean

            bResult = False

            If (lIndex >= 0) And (lIndex < 3) Then
                bResult = mbSortDescending(lIndex)
            End If

            SortDescending = bResult
        End Get
	End Property
	
    ''' <summary>
    ''' Any runtime error skips to the next statement, and the function returns 0 in every case.
    ''' </summary>
    Public Function SetupForm(ByVal bSortIsAdvanced As Boolean, ByVal lSortFieldsCount As Integer, ByRef sSortFieldIDs() As String, ByRef bSortDescending() As Boolean, ByVal uFields As DorvaZa.FieldList.ContactEditListResult) As Integer
		'does the SETTING of values
		
        On Error Resume Next
		Dim sTestFieldIDs(2) As String
		
        Dim lCtr As Integer
		
		' Must run first: it sets msSortByName_FieldID and msSortByCompany_FieldID, which the ID
		' mapping below and myDoAdvSort both use.
		SetupForm2()
		' Set before myDoAdvSort so that custom fields are included the first time the combos are
		' built.
		mFields = uFields
		
		If bSortIsAdvanced Then
			myDoAdvSort()
		End If
		
		If lSortFieldsCount > 0 Then
			'adjust the field IDs
			For lCtr = 0 To lSortFieldsCount - 1
				' Incoming IDs are normalised into this local copy, so the caller's array is left
				' unchanged.
				sTestFieldIDs(lCtr) = sSortFieldIDs(lCtr)
                Select Case sTestFieldIDs(lCtr)
                    Case ""
                        'no action
                    Case "PEX_NameLF"
                        sTestFieldIDs(lCtr) = msSortByName_FieldID
                    Case "PNA_Company"
                        sTestFieldIDs(lCtr) = msSortByCompany_FieldID
                    Case Else
                        'TL-746
                        'strip off any built-in indexes
                        If sTestFieldIDs(lCtr).Length >= 3 Then
                            Dim testString As String
                            testString = sTestFieldIDs(lCtr).Substring(0, 3)
                            If "PAD_Type".StartsWith(testString) _
                              OrElse "PPH_Type".StartsWith(testString) _
                              OrElse "PEM_Type".StartsWith(testString) _
                              OrElse "PWB_Type".StartsWith(testString) _
                              Then
                                While sTestFieldIDs(lCtr).Length > 0 AndAlso Char.IsDigit(sTestFieldIDs(lCtr).Last())
                                    sTestFieldIDs(lCtr) = sTestFieldIDs(lCtr).Substring(0, sTestFieldIDs(lCtr).Length - 1)
                                End While
                            End If
                        End If
                End Select
			Next 
			
			If bSortIsAdvanced Then 
				
				' Only three advanced rows exist, so any extra fields are dropped.
				If lSortFieldsCount > 3 Then
					lSortFieldsCount = 3
				End If
				
				' Each row is restored in two steps. First the ID is looked up in msAdvFieldIDs to
				' get its array index. Then the combo item whose ItemData equals that index is
				' selected, since the filter in myDoAdvSort can make combo positions differ from
				' array indexes.
				For lCtr = 0 To lSortFieldsCount - 1
					'find it
					
					Dim lCtr2 As Integer
					Dim bWasFound As Boolean
					
					bWasFound = False
					
					For lCtr2 = 0 To mlAdvFieldIDCount - 1
						If msAdvFieldIDs(lCtr2) = sTestFieldIDs(lCtr) Then 
							'found it
							
							Dim cboTest As ComboBox = Nothing
							Dim chkTest As CheckBox = Nothing
							
							Select Case lCtr
								Case 0
									cboTest = cboAdvSort0
									chkTest = chkDesc0
								Case 1
									cboTest = cboAdvSort1
									chkTest = chkDesc1
								Case 2
									cboTest = cboAdvSort2
									chkTest = chkDesc2
							End Select
							
							With cboTest
								Dim iCtr As Integer
								For iCtr = 0 To .Items.Count - 1
									Dim itm As AccListBoxItem = .Items(iCtr)
									If itm.ItemData = lCtr2 Then
										.SelectedIndex = iCtr
										' The descending flag is applied only when the field is
										' actually found in the combo, and that row's combo and
										' checkbox are enabled to match.
										SetDescChecked(lCtr, bSortDescending(lCtr))
										bWasFound = True
										cboTest.Enabled = True
										chkTest.Enabled = True
										Exit For
									End If
								Next 
							End With
							
							Exit For
						End If
						
					Next 
					
					' Restoring stops at the first row whose ID is not in the combo, so later rows
					' are not placed after a gap.
					If Not bWasFound Then
						Exit For
					End If
					
				Next 
				
			Else 
				
				' Simple presets encode direction in the ID itself, so ("PNA_CreateDate", True)
				' becomes "PNA_CreateDate DESC", which matches entry 3, "Date Created (Newest
				' First)".
				If bSortDescending(0) Then
					sTestFieldIDs(0) = sTestFieldIDs(0) & constDescend
				End If
				
				' If no preset matches, the index 0 selection made in SetupForm2 stays.
				For lCtr = 0 To mlSimpleFieldIDCount - 1
					If msSimpleFieldIDs(lCtr) = sTestFieldIDs(0) Then
						'found it
						
						With lstSort
							Dim iCtr As Integer
							For iCtr = 0 To .Items.Count - 1
								Dim itm As AccListBoxItem = .Items(iCtr)
								If itm.ItemData = lCtr Then
									.SelectedIndex = iCtr
									Exit For
								End If
							Next 
						End With
						
						Exit For
					End If
					
				Next 
				
			End If
			
		End If
		
        ' Brings the enabled state of rows 1 and 2 into line with row 0's restored selection; if
        ' the combos were never built, row 0 has no selection and rows 1 and 2 are disabled.
        cboAdvSortClick(0)
		
		SetupForm = 0
		
	End Function
	
    ''' <summary>
    ''' Any index outside 0..2 returns False.
    ''' </summary>
    Private Function GetDescChecked(ByVal iIndex As Integer) As Boolean
        On Error Resume Next

        Dim lResult As Boolean

        Select Case iIndex
            Case 0
                lResult = chkDesc0.Checked
            Case 1
                lResult = chkDesc1.Checked
            Case 2
                lResult = chkDesc2.Checked
        End Select

        GetDescChecked = lResult

    End Function

    ''' <summary>
    ''' Any index outside 0..2 is ignored.
    ''' </summary>
    Private Sub SetDescChecked(ByVal iIndex As Integer, ByVal bIsChecked As Boolean)

        On Error Resume Next

        Select Case iIndex
            Case 0
                chkDesc0.Checked = bIsChecked
            Case 1
                chkDesc1.Checked = bIsChecked
            Case 2
                chkDesc2.Checked = bIsChecked
        End Select

    End Sub

    ''' <summary>
    ''' The Visible guard keeps selection changes made before the form is shown from cascading; once
    ''' it is shown, the SelectedIndex resets inside cboAdvSortClick fire these handlers again and
    ''' carry the cascade down the rows.
    ''' </summary>
    Private Sub cboAdvSort0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdvSort0.SelectedIndexChanged

        On Error Resume Next

        If Me.Visible Then
            cboAdvSortClick(0)
        End If

    End Sub

    Private Sub cboAdvSort1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdvSort1.SelectedIndexChanged

        On Error Resume Next

        If Me.Visible Then
            cboAdvSortClick(1)
        End If

    End Sub

    Private Sub cboAdvSort2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAdvSort2.SelectedIndexChanged

        On Error Resume Next

        If Me.Visible Then
            cboAdvSortClick(2)
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the rows after row Index according to whether row Index holds a real
    ''' field.
    ''' </summary>
    Private Sub cboAdvSortClick(ByVal Index As Integer)

        On Error Resume Next

        Dim lData As Integer
        Dim bIsEmpty As Boolean
        Dim cboTest As ComboBox = Nothing

        Select Case Index
            Case 0
                cboTest = cboAdvSort0
            Case 1
                cboTest = cboAdvSort1
            Case 2
                cboTest = cboAdvSort2
        End Select

        With cboTest

            ' A row counts as empty with no selection, with ItemData 0 (the "-- no selection --"
            ' entry), with an index outside the array, or with an empty ID.
            If .SelectedIndex < 0 Then
                bIsEmpty = True
            Else
                With .Items(.SelectedIndex)
                    If .ItemData <= 0 Then
                        bIsEmpty = True
                    Else
                        lData = .ItemData
                        If lData > 0 And lData < mlAdvFieldIDCount Then
                            If msAdvFieldIDs(lData).Length = 0 Then
                                bIsEmpty = True
                            End If
                        Else
                            bIsEmpty = True
                        End If
                    End If
                End With
            End If

            If bIsEmpty Then

                ' Clearing a row disables every row after it and resets those rows to item 0,
                ' which is always the no-selection entry, because blank IDs pass the filter and
                ' that entry is added first; row 0's own checkbox is never changed here.
                Select Case Index
                    Case 0
                        chkDesc1.Enabled = False
                        lblThenBy1.Enabled = False
                        cboAdvSort1.Enabled = False
                        If cboAdvSort1.Items.Count > 0 Then
                            cboAdvSort1.SelectedIndex = 0
                        End If
                        chkDesc2.Enabled = False
                        lblThenBy2.Enabled = False
                        cboAdvSort2.Enabled = False
                        If cboAdvSort2.Items.Count > 0 Then
                            cboAdvSort2.SelectedIndex = 0
                        End If
                    Case 1
                        chkDesc1.Enabled = False
                        chkDesc2.Enabled = False
                        lblThenBy2.Enabled = False
                        cboAdvSort2.Enabled = False
                        If cboAdvSort2.Items.Count > 0 Then
                            cboAdvSort2.SelectedIndex = 0
                        End If
                    Case 2
                        chkDesc2.Enabled = False
                End Select

            Else

                ' A filled row enables the next row's combo and label, but that row's checkbox
                ' stays disabled until its own combo gets a field; for rows 1 and 2, the row's own
                ' checkbox is enabled.
                Select Case Index
                    Case 0
                        cboAdvSort1.Enabled = True
                        lblThenBy1.Enabled = True
                    Case 1
                        chkDesc1.Enabled = True
                        cboAdvSort2.Enabled = True
                        lblThenBy2.Enabled = True
                    Case 2
                        chkDesc2.Enabled = True
                End Select

            End If

        End With

    End Sub

    Private Sub cmdAdvSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdvSort.Click

        If Me.Visible Then
            myDoAdvSort()
        End If

    End Sub

    ''' <summary>
    ''' Builds the advanced field list only on the first call, detected by cboAdvSort0 having no
    ''' items; later calls just switch panels, so changes to mFields after the first build are not
    ''' picked up.
    ''' </summary>
    Private Sub myDoAdvSort()

        Dim lCtr As Integer
        Dim sPrefix As String

        If cboAdvSort0.Items.Count = 0 Then

            ' Sized generously and trimmed to the real count after the fixed entries are added.
            ReDim msAdvFieldIDs(50)
            ReDim msAdvNames(50)

            lCtr = 0
            msAdvFieldIDs(lCtr) = ""
            msAdvNames(lCtr) = "-- no selection --"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = msSortByName_FieldID
            msAdvNames(lCtr) = constSortByName_Desc

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = msSortByCompany_FieldID
            msAdvNames(lCtr) = constSortByCompany_Desc

            sPrefix = "Name: "

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PNA_Title"
            msAdvNames(lCtr) = sPrefix & "Title (Mr., Ms., etc.)"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PNA_First"
            msAdvNames(lCtr) = sPrefix & "First"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PNA_Middle"
            msAdvNames(lCtr) = sPrefix & "Middle"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PNA_Last"
            msAdvNames(lCtr) = sPrefix & "Last"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PNA_Post"
            msAdvNames(lCtr) = sPrefix & "Post (Jr., etc.)"


            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PNA_Nickname"
            msAdvNames(lCtr) = sPrefix & "Nickname"

            ' When the referral feature is off this entry is left out, which shifts the indexes of
            ' every later entry by one; SetupForm matches by ID, so the shift does not affect
            ' restored selections.
            If Not AccLogin4.gFeatureStatus.IsDisableReferralField Then
                lCtr = lCtr + 1
                msAdvFieldIDs(lCtr) = "PNA_ReferBy"
                msAdvNames(lCtr) = sPrefix & "Referred By"
            End If

            sPrefix = "Address: "

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_City"
            msAdvNames(lCtr) = sPrefix & "City"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_State"
            msAdvNames(lCtr) = sPrefix & "State"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_Zip"
            msAdvNames(lCtr) = sPrefix & "Zip"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_Country"
            msAdvNames(lCtr) = sPrefix & "Country"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_County"
            msAdvNames(lCtr) = sPrefix & "County"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_Type"
            msAdvNames(lCtr) = sPrefix & "Type"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_Position"
            msAdvNames(lCtr) = sPrefix & "Position"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_Dept"
            msAdvNames(lCtr) = sPrefix & "Dept"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_StreetA"
            msAdvNames(lCtr) = sPrefix & "Street (first line)"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PAD_Company"
            msAdvNames(lCtr) = sPrefix & "Company"

            sPrefix = "Phone: "

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PPH_Country"
            msAdvNames(lCtr) = sPrefix & "Country Code"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PPH_AreaCode"
            msAdvNames(lCtr) = sPrefix & "Area Code"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PPH_Number"
            msAdvNames(lCtr) = sPrefix & "Number (no area code)"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PPH_Type"
            msAdvNames(lCtr) = sPrefix & "Type"

            sPrefix = "Email: "

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PEM_Address"
            msAdvNames(lCtr) = sPrefix & "Address"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PEM_Type"
            msAdvNames(lCtr) = sPrefix & "Type"

            sPrefix = "Web: "

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PWB_Address"
            msAdvNames(lCtr) = sPrefix & "Address"

            lCtr = lCtr + 1
            msAdvFieldIDs(lCtr) = "PWB_Type"
            msAdvNames(lCtr) = sPrefix & "Type"

            lCtr = lCtr + 1
            mlAdvFieldIDCount = lCtr

            ReDim Preserve msAdvFieldIDs(mlAdvFieldIDCount - 1)
            ReDim Preserve msAdvNames(mlAdvFieldIDCount - 1)

            ' With the null-conditional operators, a missing field list or missing custom fields
            ' makes the comparison Nothing, which If treats as False.
            If mFields?.CustomFields?.Count > 0 Then

                sPrefix = "Custom Field: "

                For Each field In mFields.CustomFields
                    ' The arrays grow by one slot per custom field, and each ID gets a "PCS_"
                    ' prefix that cmdSort_Click later counts.
                    ReDim Preserve msAdvFieldIDs(mlAdvFieldIDCount)
                    ReDim Preserve msAdvNames(mlAdvFieldIDCount)
                    msAdvFieldIDs(mlAdvFieldIDCount) = "PCS_" & field.FieldID
                    msAdvNames(mlAdvFieldIDCount) = sPrefix & field.FieldName
                    mlAdvFieldIDCount += 1
                Next

            End If

            cboAdvSort0.Items.Clear()
            cboAdvSort1.Items.Clear()
            cboAdvSort2.Items.Clear()

            For lCtr = 0 To mlAdvFieldIDCount - 1
                Dim sFieldId = msAdvFieldIDs(lCtr)

                Dim useThis As Boolean
                ' Blank IDs (the no-selection entry) are always kept; every other ID must pass
                ' PBSearchSortBy.IsValidSortByNet. ItemData stores the array index lCtr, so later
                ' lookups go back to msAdvFieldIDs.
                If Not String.IsNullOrWhiteSpace(sFieldId) Then
                    useThis = PBSearchSortBy.IsValidSortByNet(sFieldId)
                Else
                    useThis = True
                End If

                If useThis Then
                    cboAdvSort0.Items.Add(New AccListBoxItem(msAdvNames(lCtr), lCtr))
                    cboAdvSort1.Items.Add(New AccListBoxItem(msAdvNames(lCtr), lCtr))
                    cboAdvSort2.Items.Add(New AccListBoxItem(msAdvNames(lCtr), lCtr))
                End If

            Next

            ' Starting each row at the no-selection entry.
            cboAdvSort0.SelectedIndex = 0
            cboAdvSort1.SelectedIndex = 0
            cboAdvSort2.SelectedIndex = 0

        End If

        ' Swaps to the advanced panel, whose visibility is what cmdSort_Click later checks to
        ' decide the mode.
        picSimple.Visible = False
        picAdv.Visible = True
        cboAdvSort0.Focus()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
        On Error Resume Next
		
		' A count of 0 tells the caller nothing was chosen; the rest of the stored result is left
		' as it was.
		mlSortFieldsCount = 0
		Me.Hide()
		
	End Sub
	
	Private Sub cmdSimpleSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSimpleSort.Click
		
        On Error Resume Next
		
		' The advanced selections remain in place, so switching back later shows them again.
		picAdv.Visible = False
		picSimple.Visible = True
		lstSort.Focus()
		
	End Sub
	
    ''' <summary>
    ''' The result is built from whichever panel is visible; the form hides only when at least one
    ''' field was accepted, so after an error message the dialog stays open.
    ''' </summary>
    Private Sub cmdSort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSort.Click

        On Error Resume Next

        Dim lCtr As Integer
        Dim lData As Integer
        Dim bIsOK As Boolean

        mbSortIsAdvanced = False
        mlSortFieldsCount = 0

        If picAdv.Visible Then

            mbSortIsAdvanced = True

            With cboAdvSort0
                ' Row 0 must hold a non-empty field before any rows are read.
                If .SelectedIndex >= 0 And .SelectedIndex < .Items.Count Then
                    With .Items(.SelectedIndex)
                        lCtr = .ItemData
                        If lCtr >= 0 And lCtr < mlAdvFieldIDCount Then
                            If msAdvFieldIDs(lCtr).Length > 0 Then
                                bIsOK = True
                            End If
                        End If
                    End With
                End If
            End With

            If Not bIsOK Then

                MAIN1.oaMsgBox(Me, "You must make a valid selection to continue.", "")

            Else

                mlSortFieldsCount = 0

                For lCtr = 0 To 2

                    Dim cboTest As ComboBox = Nothing

                    Select Case lCtr
                        Case 0
                            cboTest = cboAdvSort0
                        Case 1
                            cboTest = cboAdvSort1
                        Case 2
                            cboTest = cboAdvSort2
                    End Select


                    With cboTest
                        If .SelectedIndex >= 0 And .SelectedIndex < .Items.Count Then
                            With .Items(.SelectedIndex)
                                lData = .ItemData
                                If lData >= 0 And lData < mlAdvFieldIDCount Then
                                    If msAdvFieldIDs(lData).Length > 0 Then
                                        mlSortFieldsCount = mlSortFieldsCount + 1
                                        msSortFields(lCtr) = msAdvFieldIDs(lData)
                                        mbSortDescending(lCtr) = GetDescChecked(lCtr)
                                    End If
                                End If
                            End With
                        End If
                    End With

                    ' A row that added nothing leaves the count equal to its own index, so reading
                    ' stops there. For example, with rows 0 and 2 set and row 1 blank, the count
                    ' is 1 after row 1 and row 2 is ignored, which keeps the slots contiguous.
                    If mlSortFieldsCount = lCtr Then
                        Exit For
                    End If

                Next

                If mlSortFieldsCount > 1 Then

                    'let's see if they picked a field more than once
                    Dim bWasSeen As Boolean
                    Dim sSeenFields As String
                    Dim lCtr2 As Integer
                    Dim lTypeNameCount As Integer

                    bWasSeen = False

                    ' The duplicate test uses substring Contains on a comma-joined list, so an ID
                    ' contained inside an earlier one also counts as seen.
                    sSeenFields = msSortFields(0)
                    For lCtr2 = 1 To mlSortFieldsCount - 1
                        If sSeenFields.Contains(msSortFields(lCtr2)) Then
                            bWasSeen = True
                            Exit For
                        Else
                            sSeenFields = sSeenFields & "," & msSortFields(lCtr2)
                        End If
                    Next

                    If bWasSeen Then
                        ' Resetting the count to 0 also makes the custom-field loop below run zero
                        ' times, and it keeps the form open.
                        mlSortFieldsCount = 0
                        MAIN1.oaMsgBox(Me, "You may not select the same field more than once.", "")
                    End If

                    lTypeNameCount = 0
                    ' At most one "PCS_" custom field is allowed among the chosen fields.
                    For lCtr2 = 0 To mlSortFieldsCount - 1
                        If msSortFields(lCtr2).StartsWith("PCS_") Then
                            lTypeNameCount += 1
                        End If
                    Next

                    If lTypeNameCount > 1 Then
                        mlSortFieldsCount = 0
                        MAIN1.oaMsgBox(Me, "You may select only one Custom Field.", "")
                    End If

                End If
            End If

        Else

            ' The simple mode always yields exactly one field; the direction comes from the ID
            ' suffix.
            mlSortFieldsCount = 1
            mbSortDescending(0) = False

            With lstSort.SelectedItem
                msSortFields(0) = msSimpleFieldIDs(.ItemData)
            End With

            ' A descending preset is split back into a field and a flag, so "PNA_LastEditDate
            ' DESC" becomes "PNA_LastEditDate" with mbSortDescending(0) = True.
            If msSortFields(0).EndsWith(constDescend) Then
                mbSortDescending(0) = True
                msSortFields(0) = msSortFields(0).Substring(0, msSortFields(0).Length - constDescend.Length).Trim()
            End If

        End If

        If mlSortFieldsCount > 0 Then
            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Resets the mode and the count, then rebuilds the six-entry preset list; each item's ItemData
    ''' equals its array index.
    ''' </summary>
    Private Sub SetupForm2()

        On Error Resume Next

        Me.Icon = My.Resources.ico101
        mbSortIsAdvanced = False
        mlSortFieldsCount = 0

        mlSimpleFieldIDCount = 6

        ReDim msSimpleFieldIDs(mlSimpleFieldIDCount - 1)
        ReDim msSimpleNames(mlSimpleFieldIDCount - 1)

        msSortByName_FieldID = "SortByName"
        msSimpleFieldIDs(0) = msSortByName_FieldID
        msSimpleNames(0) = constSortByName_Desc

        msSortByCompany_FieldID = "SortByCompany"
        msSimpleFieldIDs(1) = msSortByCompany_FieldID
        msSimpleNames(1) = constSortByCompany_Desc

        msSimpleFieldIDs(2) = "PNA_CreateDate"
        msSimpleNames(2) = "Date Created (Oldest First)" 'BBB-61
        msSimpleFieldIDs(3) = "PNA_CreateDate DESC"
        msSimpleNames(3) = "Date Created (Newest First)" 'BBB-61

        'BBB-210
        msSimpleFieldIDs(4) = "PNA_LastEditDate" 'BBB-61
        msSimpleNames(4) = "Date Edited (Oldest First)" 'BBB-61
        msSimpleFieldIDs(5) = "PNA_LastEditDate DESC" 'BBB-61
        msSimpleNames(5) = "Date Edited (Newest First)" 'BBB-61

        With lstSort
            Dim iCtr As Integer

            .Items.Clear()

            For iCtr = 0 To mlSimpleFieldIDCount - 1
                .Items.Add(New AccListBoxItem(msSimpleNames(iCtr), iCtr))
            Next iCtr

            ' Preselects the first preset so the simple panel always starts with a selection.
            .SelectedIndex = 0
        End With

        lstCustom.Visible = False

    End Sub

    Private Sub lstSort_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSort.DoubleClick

        On Error Resume Next

        ' A double-click acts like pressing Sort, using the same checks and hide.
        cmdSort_Click(cmdSort, New System.EventArgs())

    End Sub
End Class
End Namespace
