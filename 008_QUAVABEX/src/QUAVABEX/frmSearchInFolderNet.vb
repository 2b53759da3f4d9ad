' Dialog for choosing a search context: SetupForm preselects a radio option from an index, and OK
' or Cancel hide the form, leaving bSaved and SavedIndex for the caller to read.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace QUAVABEX
Public Class frmSearchInFolderNet
	Inherits System.Windows.Forms.Form
	
	Public bSaved As Boolean
	Public SavedIndex As Integer
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		
		Me.Hide()
		' SavedIndex keeps its previous value here, so only bSaved tells the caller the choice was
		' dropped.
		bSaved = False
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error Resume Next
		
		If optSearchContext1.Checked = True Then
			SavedIndex = 1
		ElseIf optSearchContext2.Checked = True Then 
			SavedIndex = 2
		Else
			SavedIndex = 0
		End If
		
		bSaved = True
		Me.Hide()
		
	End Sub
	
	Public Overloads Sub SetupForm(ByVal index As Integer)
		On Error Resume Next
		
		Me.Icon = My.Resources.ico101
		Select Case index
			Case 1
				optSearchContext1.Checked = True
			Case 2
				optSearchContext2.Checked = True
			' Any index other than 1 or 2, such as 0 or 5, selects the default option, which cmdOK
			' maps back to 0.
			Case Else
				optSearchContext0.Checked = True
		End Select
		
	End Sub
End Class
End Namespace
