' A dialog that lets the user pick how many search-result columns to show (2 to 10) and which data
' field fills each one. SetupForm must run first: it stores the field and category data and calls
' LoadFields, which builds msDataIDs and loads the same display names, in the same order, into all
' ten field combos. Because of that shared order, a combo's SelectedIndex is also an index into
' msDataIDs. SetColumnDataID and GetColumnDataID translate between 1-based column numbers and
' combo selections through that index. The option buttons and SetColumnCount keep the checked
' button and the enabled rows in step, and OK and Cancel hide the form with bCancel recording
' which one was pressed.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports DorvaZa

Namespace QUAVABEX
Partial Public Class frmSREditColumns
	Inherits System.Windows.Forms.Form
	
    ' Edit the columns to display in the search result form in listview mode

    Public bCancel As Boolean

    ''' <summary>
    ''' Nine option buttons cover this range: optColumnCount0 means 2 columns and optColumnCount8
    ''' means 10. There are ten label/combo rows, indexed 0 to 9.
    ''' </summary>
    Private Const COLUMNS_MIN As Integer = 2
    Private Const COLUMNS_MAX As Integer = 10

    ''' <summary>
    ''' Entry i is the field shown as item i in every cboField combo. mlDataIDsCount, not the array
    ''' length, bounds every loop over it.
    ''' </summary>
    Private msDataIDs() As String
    Private mlDataIDsCount As Integer

    ''' <summary>
    ''' These three values are stored by SetupForm and then handed to the field-loading and
    ''' field-naming calls in LoadFields.
    ''' </summary>
    Private mbContactShowCreateBy As Boolean
    Private mCategoryCache As CatCache.CacheListResult
    Private mFields As FieldList.ContactEditListResult

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	''' <summary>
	''' Clamps the count into range, so 0 becomes 2 and 12 becomes 10. It then enables rows 0 to
	''' lCount-1 and disables the rest. For example, 4 enables rows 0 to 3, disables rows 4 to 9 and
	''' checks optColumnCount2.
	''' </summary>
	Public Sub SetColumnCount(ByVal lCount As Integer)
		On Error Resume Next
		
		Dim i As Integer
		
		If lCount < COLUMNS_MIN Then
			lCount = COLUMNS_MIN
		ElseIf lCount > COLUMNS_MAX Then 
			lCount = COLUMNS_MAX
		End If
		
		' Enable the fields
		For i = 0 To lCount - 1
			SetEnabled(i, True)
		Next i
		
		' Disable the remaining fields
		For i = lCount To COLUMNS_MAX - 1
			SetEnabled(i, False)
		Next i
		
		' Select the radio button for this column count
		Select Case lCount
			Case COLUMNS_MIN
				optColumnCount0.Checked = True
			Case COLUMNS_MIN + 1
				optColumnCount1.Checked = True
			Case COLUMNS_MIN + 2
				optColumnCount2.Checked = True
			Case COLUMNS_MIN + 3
				optColumnCount3.Checked = True
			Case COLUMNS_MIN + 4
				optColumnCount4.Checked = True
			Case COLUMNS_MIN + 5
				optColumnCount5.Checked = True
			Case COLUMNS_MIN + 6
				optColumnCount6.Checked = True
			Case COLUMNS_MIN + 7
				optColumnCount7.Checked = True
			Case COLUMNS_MIN + 8
				optColumnCount8.Checked = True
		End Select
	End Sub
	
	' Enable/disable the column labels and fields
    Private Sub SetEnabled(ByVal iIndex As Integer, ByVal b As Boolean)
        ' Any index outside 0 to 9 matches no case and changes nothing.
        On Error Resume Next

        Select Case iIndex
            Case 0
                labColumn0.Enabled = b
                cboField0.Enabled = b
            Case 1
                labColumn1.Enabled = b
                cboField1.Enabled = b
            Case 2
                labColumn2.Enabled = b
                cboField2.Enabled = b
            Case 3
                labColumn3.Enabled = b
                cboField3.Enabled = b
            Case 4
                labColumn4.Enabled = b
                cboField4.Enabled = b
            Case 5
                labColumn5.Enabled = b
                cboField5.Enabled = b
            Case 6
                labColumn6.Enabled = b
                cboField6.Enabled = b
            Case 7
                labColumn7.Enabled = b
                cboField7.Enabled = b
            Case 8
                labColumn8.Enabled = b
                cboField8.Enabled = b
            Case 9
                labColumn9.Enabled = b
                cboField9.Enabled = b
        End Select
    End Sub

    ''' <summary>
    ''' Starts at COLUMNS_MIN, so if no button is checked the result is 2. The last button maps to
    ''' COLUMNS_MAX, which is 2 + 8.
    ''' </summary>
    Public Function GetColumnCount() As Integer
        On Error Resume Next

        Dim lCount As Integer

        lCount = COLUMNS_MIN
        If optColumnCount0.Checked Then
            lCount = COLUMNS_MIN
        ElseIf optColumnCount1.Checked Then
            lCount = COLUMNS_MIN + 1
        ElseIf optColumnCount2.Checked Then
            lCount = COLUMNS_MIN + 2
        ElseIf optColumnCount3.Checked Then
            lCount = COLUMNS_MIN + 3
        ElseIf optColumnCount4.Checked Then
            lCount = COLUMNS_MIN + 4
        ElseIf optColumnCount5.Checked Then
            lCount = COLUMNS_MIN + 5
        ElseIf optColumnCount6.Checked Then
            lCount = COLUMNS_MIN + 6
        ElseIf optColumnCount7.Checked Then
            lCount = COLUMNS_MIN + 7
        ElseIf optColumnCount8.Checked Then
            lCount = COLUMNS_MAX
        End If

        Return lCount
    End Function
	
	' Set which DataID is being displayed in the specified column
    Public Sub SetColumnDataID(ByVal lColumn As Integer, ByVal sDataID As String)
        On Error Resume Next

        ' Column numbers are 1-based: column 1 drives cboField0 and column 10 drives cboField9.
        ' Column 0 or 11 is ignored.
        If lColumn > 0 And lColumn <= COLUMNS_MAX Then
            Dim i As Integer
            For i = 0 To mlDataIDsCount - 1
                ' The match ignores case, and the first match wins. If the ID is not among the
                ' loaded fields, the combo keeps its current selection.
                If sDataID.ToUpper() = msDataIDs(i).ToUpper() Then
                    Select Case lColumn
                        Case 1
                            cboField0.SelectedIndex = i
                        Case 2
                            cboField1.SelectedIndex = i
                        Case 3
                            cboField2.SelectedIndex = i
                        Case 4
                            cboField3.SelectedIndex = i
                        Case 5
                            cboField4.SelectedIndex = i
                        Case 6
                            cboField5.SelectedIndex = i
                        Case 7
                            cboField6.SelectedIndex = i
                        Case 8
                            cboField7.SelectedIndex = i
                        Case 9
                            cboField8.SelectedIndex = i
                        Case 10
                            cboField9.SelectedIndex = i
                    End Select
                    Exit Sub
                End If
            Next
        End If
    End Sub
	
	' Get which DataID is being displayed in the specified column
    Public Function GetColumnDataID(ByVal lColumn As Integer) As String
        ' Maps the column to its combo, then the combo's selected index to msDataIDs. For example,
        ' column 3 with cboField2 at index 5 returns msDataIDs(5). It returns an empty string for
        ' an out-of-range column or a combo with no selection (index -1).
        On Error Resume Next

        Dim sDataID As String
        Dim lField As Integer

        sDataID = ""

        If lColumn > 0 And lColumn <= COLUMNS_MAX Then
            Select Case lColumn
                Case 1
                    lField = cboField0.SelectedIndex
                Case 2
                    lField = cboField1.SelectedIndex
                Case 3
                    lField = cboField2.SelectedIndex
                Case 4
                    lField = cboField3.SelectedIndex
                Case 5
                    lField = cboField4.SelectedIndex
                Case 6
                    lField = cboField5.SelectedIndex
                Case 7
                    lField = cboField6.SelectedIndex
                Case 8
                    lField = cboField7.SelectedIndex
                Case 9
                    lField = cboField8.SelectedIndex
                Case 10
                    lField = cboField9.SelectedIndex
            End Select
            If lField >= 0 Then
                sDataID = msDataIDs(lField)
            End If
        End If

        Return sDataID
    End Function
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		' Hiding rather than closing keeps the form and its controls in place, so bCancel,
		' GetColumnCount and GetColumnDataID can still be read after the dialog returns.
		bCancel = True
		Me.Hide()
	End Sub
	
	Private Sub cmdRestoreDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestoreDefaults.Click
		On Error Resume Next
		
		Dim i As Integer
		Dim sIDs() As String
		
		' The default layout shows two columns, but all ten combos are still assigned below, so
		' enabling more columns later shows sensible fields.
		SetColumnCount(2)
		
        ' The array gets indices 0 to 10. Index 0 is left unused so that each entry lines up with
        ' its 1-based column number.
        ReDim sIDs(COLUMNS_MAX)
        sIDs(1) = "PEX_NameLF"
        sIDs(2) = "PNA_Company"
        sIDs(3) = "PEX_PhoneRev1"
        sIDs(4) = "PAD_City1"
        sIDs(5) = "PAD_State1"
        sIDs(6) = "PAD_Zip1"
        sIDs(7) = "PEX_PhoneRev2"
        sIDs(8) = "PEX_PhoneRev3"
        sIDs(9) = "PEX_PhoneRev4"
        sIDs(COLUMNS_MAX) = "PEM_Address1"

        ' Any default ID that is not in msDataIDs leaves that column's combo as it was.
        For i = 1 To COLUMNS_MAX
            SetColumnDataID(i, sIDs(i))
        Next
    End Sub

	' Load all settings into the controls
	Public Sub SetupForm(ByVal bContactShowCreateBy As Boolean, ByVal uFields As FieldList.ContactEditListResult, ByRef uCategoryCache As CatCache.CacheListResult)
		' This must run before the form is shown or queried, because the combos and msDataIDs are
		' empty until LoadFields runs.
		On Error Resume Next
		
		mbContactShowCreateBy = bContactShowCreateBy
		mCategoryCache = uCategoryCache
        mFields = uFields
		
		Icon = My.Resources.ico101
        LoadFields()

        ' Widens each drop-down list to 1.8 times the combo width so longer field names fit. For
        ' example, a width of 150 gives a list 270 wide.
        Dim lWidth As Integer = CInt(cboField0.Width * 1.8)
        cboField0.DropDownWidth = lWidth
        cboField1.DropDownWidth = lWidth
        cboField2.DropDownWidth = lWidth
        cboField3.DropDownWidth = lWidth
        cboField4.DropDownWidth = lWidth
        cboField5.DropDownWidth = lWidth
        cboField6.DropDownWidth = lWidth
        cboField7.DropDownWidth = lWidth
        cboField8.DropDownWidth = lWidth
        cboField9.DropDownWidth = lWidth
    End Sub
	
	''' <summary>
	''' The handler acts only when its button becomes checked, which ignores the event raised for
	''' the button being unchecked. Re-applying the count enables or disables the matching rows.
	''' </summary>
	Private Sub optColumnCount0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount0.CheckedChanged
		On Error Resume Next
		
		If optColumnCount0.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern as the first option handler, for a count of 3.
	''' </summary>
	Private Sub optColumnCount1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount1.CheckedChanged
		On Error Resume Next
		
		If optColumnCount1.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 4.
	''' </summary>
	Private Sub optColumnCount2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount2.CheckedChanged
		On Error Resume Next
		
		If optColumnCount2.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 5.
	''' </summary>
	Private Sub optColumnCount3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount3.CheckedChanged
		On Error Resume Next
		
		If optColumnCount3.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 6.
	''' </summary>
	Private Sub optColumnCount4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount4.CheckedChanged
		On Error Resume Next
		
		If optColumnCount4.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 7.
	''' </summary>
	Private Sub optColumnCount5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount5.CheckedChanged
		On Error Resume Next
		
		If optColumnCount5.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 8.
	''' </summary>
	Private Sub optColumnCount6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount6.CheckedChanged
		On Error Resume Next
		
		If optColumnCount6.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 9.
	''' </summary>
	Private Sub optColumnCount7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount7.CheckedChanged
		On Error Resume Next
		
		If optColumnCount7.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	''' <summary>
	''' Same pattern, for a count of 10.
	''' </summary>
	Private Sub optColumnCount8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optColumnCount8.CheckedChanged
		On Error Resume Next
		
		If optColumnCount8.Checked Then
			SetColumnCount(GetColumnCount())
		End If
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error Resume Next
		
		' The caller reads a False bCancel as acceptance of the current column settings.
		bCancel = False
		Me.Hide()
	End Sub
	
	Private Sub LoadFields()
		On Error GoTo HandleErr
		
		Dim i As Integer
		Dim acc As New AccPBSearchResult()
        ' The loop below relies on msDataIDs and mlDataIDsCount as this call leaves them.
        acc.LoadValidColumnFields(msDataIDs, mlDataIDsCount, True, mFields, mCategoryCache, mbContactShowCreateBy)

        For i = 0 To mlDataIDsCount - 1
            ' Each display name is added to all ten combos in the same order, which keeps combo
            ' index and msDataIDs index equal.
            Dim s As String = AccPBFieldName.GetFieldName(msDataIDs(i), mFields, mCategoryCache, AccPBFieldName.FieldNameType_Enum.SR)
            cboField0.Items.Add(s)
            cboField1.Items.Add(s)
            cboField2.Items.Add(s)
            cboField3.Items.Add(s)
            cboField4.Items.Add(s)
            cboField5.Items.Add(s)
            cboField6.Items.Add(s)
            cboField7.Items.Add(s)
            cboField8.Items.Add(s)
            cboField9.Items.Add(s)
        Next
		
		' Selects the first field in every combo. If no fields were loaded, setting index 0 raises
		' an error, and HandleErr resumes at the next line, so each remaining combo is still
		' attempted.
		cboField0.SelectedIndex = 0
		cboField1.SelectedIndex = 0
		cboField2.SelectedIndex = 0
		cboField3.SelectedIndex = 0
		cboField4.SelectedIndex = 0
		cboField5.SelectedIndex = 0
		cboField6.SelectedIndex = 0
		cboField7.SelectedIndex = 0
		cboField8.SelectedIndex = 0
		cboField9.SelectedIndex = 0
		
        ' Switching error handling off here keeps the return itself from landing in HandleErr.
        On Error Resume Next
        Return
' Resumes at the statement after the one that failed, so one failing combo does not stop the rest
' from loading.
HandleErr: 
        Resume Next
    End Sub
End Class
End Namespace
