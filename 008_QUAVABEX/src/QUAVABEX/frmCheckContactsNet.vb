' Runs a dialog that asks whether to process all contacts, none, or a numbered range, with an
' option to highlight the contact. The caller calls SetupForm with the contact count and any
' previous range, then shows the form. OK and Cancel only hide the form, so the caller reads the
' public result fields afterwards. The two ValueChanged handlers keep the start of the range no
' greater than its end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace QUAVABEX
Public Class frmCheckContactsNet
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Result fields. bOK stays False unless OK was pressed, and only one of SelectAll, SelectNone
	''' or SelectRange is set.
	''' </summary>
	Public bOK As Boolean
	Public SelectAll As Boolean
	Public SelectNone As Boolean
	Public SelectRange As Boolean
	Public SelectStart As Integer
	Public SelectEnd As Integer
	Public HighlightContact As Boolean
	
	''' <summary>
	''' The contact count, raised to at least 1, used as the upper limit for both range spinners.
	''' </summary>
	Dim mlContactCount As Integer

    ''' <summary>
    ''' Resets only the result fields. Control values are left alone, so a Load after SetupForm does
    ''' not undo the setup.
    ''' </summary>
    Private Sub ClearVars()
        On Error Resume Next

        bOK = False
        SelectAll = False
        SelectNone = False
        SelectRange = False
        SelectStart = 0
        SelectEnd = 0
        HighlightContact = False

    End Sub
    Public Sub SetupForm(ByVal lContactCount As Integer, Optional ByVal lLastSelectStart As Integer = 0, Optional ByVal lLastSelectEnd As Integer = 0, Optional ByVal bHighlightContact As Boolean = False)
        On Error Resume Next

        ClearVars()

        mlContactCount = lContactCount
        ' A count of 0 or less is treated as 1, which disables range selection below.
        If mlContactCount < 1 Then mlContactCount = 1
        spinStart.Maximum = mlContactCount
        spinEnd.Maximum = mlContactCount

        If mlContactCount = 1 Then
            optSelect0.Text = "&Select All (1 Contact)"
            optSelect2.Enabled = False
            spinStart.Enabled = False
            spinEnd.Enabled = False
        Else
            optSelect0.Text = "&Select All (" & mlContactCount.ToString & " Contacts)"
            optSelect2.Enabled = True
            spinStart.Enabled = True
            spinEnd.Enabled = True
        End If

        If mlContactCount <= 100 Then
            cmdStart100.Visible = False
            cmdEnd100.Visible = False
        Else
            cmdStart100.Visible = True
            cmdEnd100.Visible = True
        End If

        'set Last Select range (minimum 0, maximum contacts count)
        If lLastSelectStart > 0 And lLastSelectEnd > 0 And lLastSelectStart <= lLastSelectEnd Then
            spinEnd.Value = lLastSelectEnd
            spinStart.Value = lLastSelectStart
        Else
            ' With 250 contacts the default range is 1 to 100. With 40 contacts it is 1 to 40.
            If 100 < spinEnd.Maximum Then
                spinEnd.Value = 100
            Else
                spinEnd.Value = spinEnd.Maximum
            End If
            spinStart.Value = 1
        End If

        ' Keeps both values within the contact count.
        If spinEnd.Value > mlContactCount Then spinEnd.Value = mlContactCount
        If spinStart.Value > mlContactCount Then spinStart.Value = mlContactCount

        chkHighlightContact.Checked = bHighlightContact

    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        ' bOK stays False, which lets the caller tell a cancel from an OK.
        ClearVars()

        Me.Hide()

    End Sub

    Private Sub cmdEnd100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnd100.Click
        On Error Resume Next

        ' Moves the end 100 higher, capped at the count. With 250 contacts, an end of 200 becomes
        ' 250.
        If (spinEnd.Value + 100) > mlContactCount Then
            spinEnd.Value = mlContactCount
        Else
            spinEnd.Value = spinEnd.Value + 100
        End If
        optSelect2.Checked = True

    End Sub

    Private Sub cmdStart100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart100.Click
        On Error Resume Next

        ' Shifts the whole window by 100. End moves first so start never passes it. With 250
        ' contacts, 1–100 becomes 101–200, and 151–250 becomes 250–250.
        If (spinEnd.Value + 100) > mlContactCount Then
            spinEnd.Value = mlContactCount
        Else
            spinEnd.Value = spinEnd.Value + 100
        End If
        If (spinStart.Value + 100) > mlContactCount Then
            spinStart.Value = mlContactCount
        Else
            spinStart.Value = spinStart.Value + 100
        End If
        optSelect2.Checked = True

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next

        ClearVars()

        HighlightContact = chkHighlightContact.Checked

        ' Any state other than the range or "none" options, including nothing checked, counts as
        ' Select All.
        If optSelect2.Checked Then
            SelectRange = True
            SelectStart = spinStart.Value
            SelectEnd = spinEnd.Value
        ElseIf optSelect1.Checked Then
            SelectNone = True
        Else
            SelectAll = True
        End If

        bOK = True

        Me.Hide()

    End Sub

    Private Sub frmCheckContacts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ClearVars()

        Me.Icon = My.Resources.ico101

    End Sub

    Private Sub spinEnd_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles spinEnd.GotFocus
        On Error Resume Next

        ' Focusing either spinner selects the range option, so an edited range is the one that
        ' gets used.
        optSelect2.Checked = True

    End Sub

    Private Sub spinStart_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles spinStart.GotFocus
        On Error Resume Next

        optSelect2.Checked = True

    End Sub

    Private Sub spinEnd_ValueChange(ByVal Sender As Object, ByVal e As EventArgs) Handles spinEnd.ValueChanged
        On Error Resume Next

        ' Lowers start so the range never inverts.
        If spinEnd.Value < spinStart.Value Then spinStart.Value = spinEnd.Value
    End Sub

    Private Sub spinStart_ValueChange(ByVal Sender As Object, ByVal e As EventArgs) Handles spinStart.ValueChanged
        On Error Resume Next

        If spinEnd.Value < spinStart.Value Then spinEnd.Value = spinStart.Value

    End Sub

End Class
End Namespace
