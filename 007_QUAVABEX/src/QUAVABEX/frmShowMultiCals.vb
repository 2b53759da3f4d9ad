' Presents a dialog where the user picks up to four shows, one per column combo box, and chooses
' how many columns to use. A caller runs SetupForm to fill and preselect the combos, then shows
' the form. After the form hides, the caller reads GotoColumnView or GotoDayView, and for column
' view calls GetValues to get the count and the chosen keys and names. mlShowMax, set in
' SetupForm, limits both the filled combos and the count choices. Errors are trapped, stored in
' ErrorDescription and reported as -77.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Friend Class frmShowMultiCals
	Inherits System.Windows.Forms.Form
	
''' <summary>
''' Upper limit on columns; also sizes the key and name arrays in cmdOK_Click.
''' </summary>
Private Const mcShowUidMax As Integer = 4
''' <summary>
''' Item count of the first combo after loading, capped at mcShowUidMax; GetValues uses it to decide
''' whether cboCount applies.
''' </summary>
Private mlShowMax As Integer

Private _ErrorDescription As String
Public Property ErrorDescription() As String
    Get
        Return _ErrorDescription
    End Get
    Set(value As String)
        _ErrorDescription = value
    End Set
End Property

''' <summary>
''' Cleared by SetupForm and set by the buttons just before hiding, so the caller can tell OK from
''' Day View or Cancel.
''' </summary>
Private _GotoColumnView As Boolean
Public Property GotoColumnView() As Boolean
    Get
        Return _GotoColumnView
    End Get
    Set(value As Boolean)
        _GotoColumnView = value
    End Set
End Property

Private _GotoDayView As Boolean
Public Property GotoDayView() As Boolean
    Get
        Return _GotoDayView
    End Get
    Set(value As Boolean)
        _GotoDayView = value
    End Set
End Property

''' <summary>
''' Loads and shows the combos in order, preselecting sShowUids(i) for the first lShowUidCount of
''' them; returns 0, or -77 with ErrorDescription set.
''' </summary>
Public Function SetupForm(ByVal lShowUidCount As Integer, ByRef sShowUids() As String) As Integer
Dim l As Integer
Dim i As Integer
Dim sShowUid As String
On Error GoTo ErrHandler
	
	GotoColumnView = False
    GotoDayView = False
    Me.Icon = My.Resources.ico101
    ErrorDescription = ""
	
	' l only changes in the error handler, so these blocks run whenever reached.
	If l = 0 Then
		cboColumn0.Visible = False
		lblColumn0.Visible = False
		cboColumn1.Visible = False
		lblColumn1.Visible = False
		cboColumn2.Visible = False
		lblColumn2.Visible = False
		cboColumn3.Visible = False
		lblColumn3.Visible = False

        sShowUid = ""
        For i = 0 To 3
            If lShowUidCount > i Then
                sShowUid = sShowUids(i)
            Else
                sShowUid = ""
            End If
            Select Case i
                Case 0
                    LoadProxies3(cboColumn0, True, sShowUid, True)
                    cboColumn0.Visible = True
                    lblColumn0.Visible = True
                    mlShowMax = cboColumn0.Items.Count
                    If mlShowMax > mcShowUidMax Then
                        mlShowMax = mcShowUidMax
                    End If
                Case 1
                    LoadProxies3(cboColumn1, True, sShowUid, True)
                    cboColumn1.Visible = True
                    lblColumn1.Visible = True
                Case 2
                    LoadProxies3(cboColumn2, True, sShowUid, True)
                    cboColumn2.Visible = True
                    lblColumn2.Visible = True
                Case 3
                    LoadProxies3(cboColumn3, True, sShowUid, True)
                    cboColumn3.Visible = True
                    lblColumn3.Visible = True
            End Select
            ' With 3 items in the first combo, mlShowMax is 3 and columns 0 to 2 appear; if it
            ' loads none, mlShowMax is 0, this never fires and all four show.
            If i = mlShowMax - 1 Then Exit For
        Next i
    End If
	
	If l = 0 Then
		With cboCount
            .Items.Clear()
			' Count choices run from "2" to mlShowMax, defaulting to the largest; at two or fewer
			' the box is hidden and GetValues assumes 2.
			If mlShowMax <= 2 Then
				.Visible = False
				lblCount.Visible = False
			Else
                For i = 2 To mlShowMax
                    .Items.Add((i).ToString)
                Next i
                .SelectedIndex = mlShowMax - 2
				.Visible = True
				lblCount.Visible = True
			End If
			If mlShowMax > 2 Then
				' A passed count in range overrides the default: mlShowMax 4 and lShowUidCount 3
				' select index 1, the "3" item.
				If lShowUidCount >= 2 AndAlso lShowUidCount <= mlShowMax Then
                    .SelectedIndex = lShowUidCount - 2
				End If
			End If
		End With
	End If
	
	If l = 0 Then
		EnableColumns()
	End If
	
ErrExit: 
    On Error Resume Next
    SetupForm = l
	Exit Function
	
ErrHandler: 
    ErrorDescription = Err.Description
    l = -77
    Resume ErrExit

End Function
	
''' <summary>
''' Enables the first N combos and disables the rest, N being the number in cboCount; a value
''' outside 2 to 4 leaves every combo unchanged.
''' </summary>
Private Sub EnableColumns()
Dim iCount As Integer
Dim i As Integer
	On Error Resume Next
	
	iCount = Val(cboCount.Text)
	If iCount > 1 AndAlso iCount <= 4 Then
		For i = 0 To iCount - 1
			Select Case i
				Case 0
					cboColumn0.Enabled = True
				Case 1
					cboColumn1.Enabled = True
				Case 2
					cboColumn2.Enabled = True
				Case 3
					cboColumn3.Enabled = True
			End Select
		Next 
		For i = iCount To 3
			Select Case i
				Case 0
					cboColumn0.Enabled = False
				Case 1
					cboColumn1.Enabled = False
				Case 2
					cboColumn2.Enabled = False
				Case 3
					cboColumn3.Enabled = False
			End Select
		Next 
	End If
	
End Sub
	
''' <summary>
''' Writes the key and name of each selected combo into the caller's arrays, whose elements change
''' despite ByVal because arrays are reference types.
''' </summary>
Public Function GetValues(ByRef lShowUidCount As Integer, ByVal sShowUids() As String, ByVal sShowNames() As String) As Integer
Dim l As Integer
Dim i As Integer
Dim lb2 As AccListBoxItem

On Error GoTo ErrHandler
	
	lShowUidCount = 2
	If mlShowMax > 2 Then
		lShowUidCount = Val(cboCount.Text)
	End If
	For i = 0 To lShowUidCount - 1
		Select Case i
			Case 0
				' A combo with no selection leaves its array slots as they were.
				If cboColumn0.SelectedItem Is Nothing = False Then
                    lb2 = cboColumn0.SelectedItem
                    sShowUids(i) = lb2.ItemKey
                    sShowNames(i) = lb2.ItemString
                End If
			Case 1
				If cboColumn1.SelectedItem Is Nothing = False Then
                    lb2 = cboColumn1.SelectedItem
                    sShowUids(i) = lb2.ItemKey
                    sShowNames(i) = lb2.ItemString
                End If
			Case 2
				If cboColumn2.SelectedItem Is Nothing = False Then
                    lb2 = cboColumn2.SelectedItem
                    sShowUids(i) = lb2.ItemKey
                    sShowNames(i) = lb2.ItemString
                End If
			Case 3
                If cboColumn3.SelectedItem Is Nothing = False Then
                    lb2 = cboColumn3.SelectedItem
                    sShowUids(i) = lb2.ItemKey
                    sShowNames(i) = lb2.ItemString
                End If
		End Select
    Next i

ErrExit: 
    On Error Resume Next
    GetValues = l
	Exit Function
	
ErrHandler: 
    ErrorDescription = Err.Description
    l = -77
    Resume ErrExit

End Function
	
''' <summary>
''' Both change events re-run EnableColumns, so typing or picking a count updates the combos at
''' once.
''' </summary>
Private Sub cboCount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCount.TextChanged
    On Error Resume Next
    EnableColumns()
End Sub

Private Sub cboCount_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCount.SelectedIndexChanged
    On Error Resume Next
    EnableColumns()
End Sub

''' <summary>
''' Hides rather than closes so the caller can still read the flags.
''' </summary>
Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    On Error Resume Next
    GotoColumnView = False
    GotoDayView = False
    Me.Hide()
End Sub

Private Sub cmdDayView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDayView.Click
    On Error Resume Next
    GotoColumnView = False
    GotoDayView = True
    Me.Hide()
End Sub

''' <summary>
''' Accepts only when every used column has a distinct key; otherwise shows the reason and keeps the
''' form open.
''' </summary>
Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
Dim l As Integer
Dim lShowUidCount As Integer
Dim sShowUids(mcShowUidMax - 1) As String
Dim sShowNames(mcShowUidMax - 1) As String
Dim sErr As String
Dim i As Integer
Dim j As Integer
	
	On Error GoTo ErrHandler
	
	sErr = ""
	ErrorDescription = ""
	
	l = GetValues(lShowUidCount, sShowUids, sShowNames)
    If l <> 0 Then
        sErr = "Unexpected result from GetValues." & vbNewLine & ErrorDescription
    End If
	If l = 0 Then
        ' Compares each pair once: keys A, B, A match at pair (0,2), giving "Columns 1 and 3" and
        ' result -14.
        For i = 0 To lShowUidCount - 2
            For j = i + 1 To lShowUidCount - 1
                If sShowUids(i) = sShowUids(j) Then
                    sErr = "Columns " & (i + 1).ToString & " and " & (j + 1).ToString & " have the same selection." & vbNewLine & "Each column must have a different selection."
                    l = -14
                    Exit For
                End If
            Next j
            If l <> 0 Then Exit For
        Next i
	End If
	
ErrExit: 
    On Error Resume Next
	If sErr.Length > 0 Then
        oaMsgBox(Me, sErr)
    End If
    ' Only a clean result selects column view and hides; failures leave the dialog up.
    If l = 0 Then
        GotoColumnView = True
        GotoDayView = False
        Me.Hide()
    End If
    Exit Sub

ErrHandler:
    ErrorDescription = Err.Description
    l = -77
    Resume ErrExit

End Sub
End Class
End Namespace
