Namespace QUAVABEX
''' <summary>
''' Modal dialog that is hidden, not closed, so the caller can still read bOK and Description after
''' it returns. bOK is True only when Done accepted a non-blank description.
''' </summary>
Public Class frmInterRel2
    Public bOK As Boolean
    Public Description As String
	
	Private Sub cboRel_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboRel.KeyPress
        'This code crashes on a laptop with a German keyboard.  I assume it's the .StartsWith hack
        'So, maybe this code will fix it...
        On Error Resume Next
        Dim nKeyAscii As Integer = AscW(eventArgs.KeyChar)
        If nKeyAscii = System.Windows.Forms.Keys.Back Then
            'BACKSPACE pressed - allow
        ElseIf True Then
            Dim nSelStart As Integer = cboRel.SelectionStart
            Dim nSelLength As Integer = cboRel.SelectionLength
            Dim nStartTextLength As Integer
            Dim sT As String

            sT = cboRel.Text

            ' A leading space is never accepted, so the text cannot start with a blank.
            If nSelStart = 0 AndAlso nKeyAscii = System.Windows.Forms.Keys.Space Then
                'No need to evaluate the string for other characters - just block the space
                nKeyAscii = 0
            ElseIf sT.Length = 0 OrElse sT.Length = nSelStart + nSelLength Then  'Add to the start or end of the string
                'Get the start of the text, and append the new character
                Dim sNew As String = Convert.ToChar(nKeyAscii).ToString.ToUpper
                If nSelStart > 0 Then
                    If sT.Length > nSelStart Then
                        sNew = sT.Substring(0, nSelStart).ToUpper & sNew
                    Else
                        sNew = sT.ToUpper & sNew
                    End If
                End If

                ' Length of the typed prefix including the new character. For text "BRO" with the
                ' caret at 3 and "T" typed, sNew is "BROT". Matching "Brother" then selects the 3
                ' characters "her" starting at 4.
                nStartTextLength = sNew.Length

                For i As Integer = 0 To cboRel.Items.Count - 1
                    ' The match ignores case because both sides are uppercased. Since the list is
                    ' sorted, the first item in alphabetical order wins.
                    If cboRel.Items.Item(i).ToString.ToUpper.StartsWith(sNew) Then
                        'Inhibit the new character entry - we will do it explicitly
                        nKeyAscii = 0

                        'Add back everything prior to the new character
                        cboRel.SelectedIndex = -1
                        ' Clearing to -1 first forces the edit text to be rewritten even when the
                        ' same item was already selected.
                        cboRel.SelectedIndex = i    'This puts the selection at the pass-back item and blanks the edit box
                        cboRel.SelectionStart = nStartTextLength
                        cboRel.SelectionLength = cboRel.Items.Item(i).ToString.Length - nStartTextLength
                        Exit For
                    End If
                Next
            End If
        End If
        ' A zero key code marks the key as handled, so the control does not insert the character
        ' itself.
        eventArgs.KeyChar = Convert.ToChar(nKeyAscii)
        If nKeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'Canel the relationship
        On Error Resume Next
        bOK = False
        Me.Hide()
    End Sub
	
	Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        'A relationship has been described
        On Error Resume Next
        ' Whitespace-only input counts as empty and is rejected.
        Description = cboRel.Text.Trim
        If Description.Length = 0 Then
            oaMsgBox(Me, "You must enter a description.", "")
            cboRel.Focus()
        Else
            bOK = True
            Me.Hide()
        End If
    End Sub

    Public Sub SetupFormNet(ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        'We are presenting a list of relationships
        'First drop our flag to prevent our response to change events
        On Error Resume Next
        ' Reset on every setup so a reused instance does not report an earlier acceptance.
        bOK = False

        'for use with error messages
        Me.Icon = My.Resources.ico101

        'fill in the relationship descriptions
        LoadDropdownNet(uFields)
    End Sub

    Private Sub LoadDropdownNet(ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        ' Cleared first so repeated setup calls do not duplicate entries.
        cboRel.Items.Clear()
        ' When any list is missing, the comparison is not True, so the dropdown stays empty and
        ' the user must type.
        If uFields?.StandardFields?.Count > 0 Then
            Dim uRelDD As DorvaZa.FieldList.ContactEditStandardItem = uFields.StandardFields.Find(Function(p) p.FieldID = "{00000000-0000-0000-0000-205100000000}")
            If Not uRelDD Is Nothing Then
                If uRelDD.Dropdowns?.Count > 0 Then
                    For Each Item As DorvaZa.Fields.DropdownItem In uRelDD.Dropdowns
                        cboRel.Items.Add(Item.ListValue)
                    Next
                End If
            End If
        End If
    End Sub
End Class
End Namespace
