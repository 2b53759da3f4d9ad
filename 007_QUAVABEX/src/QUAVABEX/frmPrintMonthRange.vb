' Lets the user choose a range of months to print and returns it as a first-of-month StartDate
' plus a TotalMonths count. The caller runs SetupForm before showing the form; it fills the combos
' and selects This Month. Save fills the public fields, sets bSaved and hides the form, while
' Cancel clears bSaved and hides it, so the caller reads the fields afterward.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Namespace QUAVABEX
Friend Class frmPrintMonthRange
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' True only after a valid Save, so callers should check it before trusting StartDate and
	''' TotalMonths.
	''' </summary>
	Public bSaved As Boolean
	
	Public StartDate As Date
	Public TotalMonths As Integer
	
	''' <summary>
	''' The year combos hold one item per year in this span, so a combo index plus YearMin gives the
	''' year.
	''' </summary>
	Private Const YearMin As Integer = 2000
	Private Const YearMax As Integer = 2099
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		bSaved = False
		Me.Hide()
		
	End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		On Error Resume Next
		
		Dim sMsg As String
		Dim CurDM As Integer
		Dim CurDY As Integer
		
		bSaved = False
		sMsg = ""
		CurDM = Now.Month
		CurDY = Now.Year
		
		If optThisMonth.Checked = True Then
			StartDate = New Date(CurDY, CurDM, 1)
			TotalMonths = 1
			bSaved = True
		ElseIf optNextMonth.Checked = True Then 
			' Building the first of the current month before adding one rolls December into
			' January of the next year.
			StartDate = New Date(CurDY, CurDM, 1).AddMonths(1)
			TotalMonths = 1
			bSaved = True
		ElseIf optThisYear.Checked = True Then 
			StartDate = New Date(CurDY, 1, 1)
			TotalMonths = 12
			bSaved = True
		ElseIf optNextYear.Checked = True Then 
			StartDate = New Date(CurDY + 1, 1, 1)
			TotalMonths = 12
			bSaved = True
		ElseIf optSelectYear.Checked = True Then 
			If cboSelectYear.SelectedIndex < 0 Then
				sMsg = "You must make a valid year selection."
			Else
				TotalMonths = 12
				StartDate = New Date(cboSelectYear.SelectedIndex + YearMin, 1, 1)
				bSaved = True
			End If
		ElseIf optStarting.Checked = True Then 
			If (cboStartYear.SelectedIndex < 0) OrElse (cboStartMonth.SelectedIndex < 0) OrElse (cboForMonths.SelectedIndex < 0) Then
				sMsg = "You must make a valid selection."
			Else
				TotalMonths = cboForMonths.SelectedIndex + 1
				StartDate = New Date((cboStartYear.SelectedIndex + YearMin), (cboStartMonth.SelectedIndex + 1), 1)
				' This keeps the range inside YearMax. For example, a start of November 2099 for 4
				' months would end in February 2100, so its month 2 is subtracted, leaving
				' November and December 2099.
				If StartDate.AddMonths(TotalMonths - 1).Year > YearMax Then
					TotalMonths -= StartDate.AddMonths(TotalMonths - 1).Month
				End If
				bSaved = True
			End If
		Else
			sMsg = "You must make a valid selection."
		End If
		
		If bSaved = True Then
			Me.Hide()
		Else
			If sMsg.Length > 0 Then
				Call oaMsgBox(Me, sMsg)
			End If
		End If
		
	End Sub
	
	Public Sub SetupForm()
		Dim CurDM As Integer
		Dim CurDY As Integer
		Dim CurD As Date
		Dim I As Integer
		
		Me.Icon = My.Resources.ico101
		
		bSaved = False
		
		CurD = Now
		CurDY = CurD.Year
		CurDM = CurD.Month
		
		optThisMonth.Text = "This Month - " & CurD.ToString("MMMM yyyy")
		optNextMonth.Text = "Next Month - " & CurD.AddMonths(1).ToString("MMMM yyyy")
		optThisYear.Text = "This Year - " & CurD.ToString("yyyy")
		optNextYear.Text = "Next Year - " & CurD.AddYears(1).ToString("yyyy")
		
		cboStartMonth.Items.Clear()
		For I = 1 To 12
			' The year is fixed because only the abbreviated month name is kept.
			cboStartMonth.Items.Add((New Date(2005, I, 1).ToString("MMM")))
		Next I
		cboStartMonth.SelectedIndex = CurDM - 1
		
		cboSelectYear.Items.Clear()
		cboStartYear.Items.Clear()
		For I = YearMin To YearMax
			cboSelectYear.Items.Add((I.ToString))
			cboStartYear.Items.Add((I.ToString))
		Next I
		cboSelectYear.SelectedIndex = CurDY - YearMin
		cboStartYear.SelectedIndex = CurDY - YearMin
		
		cboForMonths.Items.Clear()
		For I = 1 To 12
			cboForMonths.Items.Add((I.ToString))
		Next I
		cboForMonths.SelectedIndex = 0
		
		optThisMonth.Checked = True
		
	End Sub
	
	Private Sub cboSelectYear_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSelectYear.SelectedIndexChanged
		' The Visible check stops SetupForm's own index changes from switching the option, so This
		' Month stays the default.
		If Me.Visible = True Then
			optSelectYear.Checked = True
		End If
	End Sub
	
	Private Sub cboStartMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartMonth.SelectedIndexChanged, cboStartYear.SelectedIndexChanged, cboForMonths.SelectedIndexChanged
		If Me.Visible = True Then
			optStarting.Checked = True
		End If
	End Sub

End Class
End Namespace
