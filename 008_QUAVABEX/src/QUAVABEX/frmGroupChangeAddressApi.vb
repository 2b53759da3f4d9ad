' Builds a dialog for changing many contact addresses at once, with ten rows (Type, Company, Dept,
' Street 1, Street 2, City, State, Zip, Country, County) that each pair a "match this value"
' checkbox and text box with a "change to" checkbox and text box. SetupForm must run first: it
' sets the default rows, stores the contact and loads its first address into the From boxes, and
' the TextChanged handlers copy each From value into the matching To box. The scroll bar lets the
' user load any other address of the contact. The two accept buttons run bCheckForValidChanges,
' record the choice in bOK and bDoAll, and hide the form. The caller then reads the values and row
' selections back through the four public Get methods.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace QUAVABEX
Partial Public Class frmGroupChangeAddressApi
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' True only after an accept button passes validation. SetupForm and Cancel set it False, so the
   ''' caller applies changes only when this is set.
   ''' </summary>
   Public bOK As Boolean
   ''' <summary>
   ''' True for "all", False for the current-item button. SetupForm does not reset it, so it only
   ''' means something when bOK is True.
   ''' </summary>
   Public bDoAll As Boolean

   ''' <summary>
   ''' The contact whose Addresses list the scroll bar pages through. SetupForm sets it, and
   ''' vscSelect_Change indexes into it by scroll position.
   ''' </summary>
   Dim myContact As DorvaZa.Contact.EditGetResult

   ''' <summary>
   ''' Highest row index. The validation loops run 0 to INDEX_MAX and rely on their Select Case
   ''' having a branch for every value. A larger value with no new branch would reuse the controls
   ''' from the last branch that matched.
   ''' </summary>
   Private Const INDEX_MAX As Integer = 9

   ''' <summary>
   ''' Must be called before the form is shown. Each later call resets the result and reloads the
   ''' first address, so one instance can be reused for another contact.
   ''' </summary>
   Sub SetupForm(uContact As DorvaZa.Contact.EditGetResult)
      ' Clears any acceptance left from an earlier use of the form, so a Cancel or close reads as
      ' "no change".
      bOK = False
      Me.Icon = My.Resources.ico101
      ' Default match fields are Company, Street 1, Street 2, City, State and Zip. Setting CheckState
      ' raises CheckStateChanged, which shows the text box that the designer created hidden. Type,
      ' Dept, Country and County are never set, so they keep "(any value)" and "(leave alone)".
      chkSelect1.CheckState = CheckState.Checked
      chkSelect3.CheckState = CheckState.Checked
      chkSelect4.CheckState = CheckState.Checked
      chkSelect5.CheckState = CheckState.Checked
      chkSelect6.CheckState = CheckState.Checked
      chkSelect7.CheckState = CheckState.Checked

      ' Turns on the same six rows on the Change To side, so those To boxes become visible and are
      ' pre-filled from the matching From boxes.
      chkTo1.CheckState = CheckState.Checked
      chkTo3.CheckState = CheckState.Checked
      chkTo4.CheckState = CheckState.Checked
      chkTo5.CheckState = CheckState.Checked
      chkTo6.CheckState = CheckState.Checked
      chkTo7.CheckState = CheckState.Checked

      myContact = uContact

      ' With no addresses there is nothing to load or page through. The From boxes keep their
      ' current text and the scroll bar is hidden.
      If (myContact.Addresses.Count = 0) Then
         vscSelect.Visible = False
         Exit Sub
      End If

      ' Fills the ten From boxes. Each TextChanged handler then copies its value into the To box,
      ' so every To value starts equal to its From value. This is why validation insists on at
      ' least one real difference.
      SetData(myContact.Addresses(0))

      ' A single address needs no paging, so the scroll bar is hidden.
      If (myContact.Addresses.Count = 1) Then
         vscSelect.Visible = False
         Exit Sub
      End If

      vscSelect.Visible = True
      vscSelect.Minimum = 0
      ' A scroll bar can only reach Maximum - LargeChange + 1. This first assignment uses the
      ' LargeChange set in the designer, and the next two lines switch to a step of 1 while
      ' keeping the last index reachable.
      vscSelect.Maximum = (myContact.Addresses.Count - 1) + vscSelect.LargeChange - 1
      vscSelect.SmallChange = 1
      Dim lLargeChange As Short = 1
      vscSelect.Maximum = vscSelect.Maximum + lLargeChange - vscSelect.LargeChange
      vscSelect.LargeChange = lLargeChange
      ' Position 0 matches the address already loaded. Setting Value in code does not raise
      ' Scroll, so SetData does not run a second time here.
      vscSelect.Value = 0
   End Sub
   ''' <summary>
   ''' Each chkSelect handler shows the row's From text box when its match box is checked, and
   ''' otherwise shows the "(any value)" label. Hiding the box keeps its text, and GetFromData still
   ''' returns it, so callers must pair it with GetSelectFrom.
   ''' </summary>
   Private Sub chkSelect0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect0.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      ' Checked shows the text box to match against; unchecked hides it and shows the label
      ' instead.
      txtFrom0.Visible = chkSelect0.Checked
      lblFromAny0.Visible = Not chkSelect0.Checked

   End Sub
   Private Sub chkSelect1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect1.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom1.Visible = chkSelect1.Checked
      lblFromAny1.Visible = Not chkSelect1.Checked

   End Sub
   Private Sub chkSelect2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect2.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom2.Visible = chkSelect2.Checked
      lblFromAny2.Visible = Not chkSelect2.Checked

   End Sub
   Private Sub chkSelect3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect3.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom3.Visible = chkSelect3.Checked
      lblFromAny3.Visible = Not chkSelect3.Checked

   End Sub
   Private Sub chkSelect4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect4.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom4.Visible = chkSelect4.Checked
      lblFromAny4.Visible = Not chkSelect4.Checked

   End Sub
   Private Sub chkSelect5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect5.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom5.Visible = chkSelect5.Checked
      lblFromAny5.Visible = Not chkSelect5.Checked

   End Sub
   Private Sub chkSelect6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect6.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom6.Visible = chkSelect6.Checked
      lblFromAny6.Visible = Not chkSelect6.Checked

   End Sub
   Private Sub chkSelect7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect7.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom7.Visible = chkSelect7.Checked
      lblFromAny7.Visible = Not chkSelect7.Checked

   End Sub
   Private Sub chkSelect8_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect8.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom8.Visible = chkSelect8.Checked
      lblFromAny8.Visible = Not chkSelect8.Checked

   End Sub
   Private Sub chkSelect9_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSelect9.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtFrom9.Visible = chkSelect9.Checked
      lblFromAny9.Visible = Not chkSelect9.Checked

   End Sub

   ''' <summary>
   ''' Each chkTo handler shows the row's To text box when the row is to be changed, and otherwise
   ''' shows the "(leave alone)" label. The hidden text is kept and still returned by GetToData.
   ''' </summary>
   Private Sub chkTo0_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo0.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      ' Checked shows the new-value box; unchecked hides it and shows the label.
      txtTo0.Visible = chkTo0.Checked
      lblToLeave0.Visible = Not chkTo0.Checked

   End Sub
   Private Sub chkTo1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo1.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo1.Visible = chkTo1.Checked
      lblToLeave1.Visible = Not chkTo1.Checked

   End Sub
   Private Sub chkTo2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo2.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo2.Visible = chkTo2.Checked
      lblToLeave2.Visible = Not chkTo2.Checked

   End Sub
   Private Sub chkTo3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo3.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo3.Visible = chkTo3.Checked
      lblToLeave3.Visible = Not chkTo3.Checked

   End Sub
   Private Sub chkTo4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo4.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo4.Visible = chkTo4.Checked
      lblToLeave4.Visible = Not chkTo4.Checked

   End Sub
   Private Sub chkTo5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo5.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo5.Visible = chkTo5.Checked
      lblToLeave5.Visible = Not chkTo5.Checked

   End Sub
   Private Sub chkTo6_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo6.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo6.Visible = chkTo6.Checked
      lblToLeave6.Visible = Not chkTo6.Checked

   End Sub
   Private Sub chkTo7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo7.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo7.Visible = chkTo7.Checked
      lblToLeave7.Visible = Not chkTo7.Checked

   End Sub
   Private Sub chkTo8_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo8.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo8.Visible = chkTo8.Checked
      lblToLeave8.Visible = Not chkTo8.Checked

   End Sub
   Private Sub chkTo9_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTo9.CheckStateChanged
      '        ---------------------------------------------------
      '        handle anything and everything for each checkbox
      '        ---------------------------------------------------
      On Error Resume Next

      txtTo9.Visible = chkTo9.Checked
      lblToLeave9.Visible = Not chkTo9.Checked

   End Sub
   ''' <summary>
   ''' Runs three checks in order, and each runs only if the one before it passed. First, some
   ''' Change To row must be checked. Second, the checked match rows must hold some text. Third, at
   ''' least one checked To row must really change something. The first check that fails shows its
   ''' message and makes the function return False. Text is read from the boxes whether or not they
   ''' are visible.
   ''' </summary>
   Private Function bCheckForValidChanges() As Boolean
      Dim bResult As Boolean
      Dim chkTo, chkSelect As System.Windows.Forms.CheckBox
      Dim lLen As Integer
      Dim txtFrom, txtTo As System.Windows.Forms.TextBox
      Dim i As Integer

      On Error Resume Next
      chkTo = Nothing : chkSelect = Nothing
      txtFrom = Nothing : txtTo = Nothing

      bResult = True
      If bResult Then

         ' Check 1 stops at the first checked To box. If none of the ten is checked, there is
         ' nothing to change.
         bResult = False
         For i = 0 To INDEX_MAX
            Select Case i
               Case Is = 0
                  chkTo = chkTo0
               Case Is = 1
                  chkTo = chkTo1
               Case Is = 2
                  chkTo = chkTo2
               Case Is = 3
                  chkTo = chkTo3
               Case Is = 4
                  chkTo = chkTo4
               Case Is = 5
                  chkTo = chkTo5
               Case Is = 6
                  chkTo = chkTo6
               Case Is = 7
                  chkTo = chkTo7
               Case Is = 8
                  chkTo = chkTo8
               Case Is = 9
                  chkTo = chkTo9
            End Select
            ' chkTo was just set by the Select Case to this row's To checkbox.
            If chkTo.Checked Then
               bResult = True
               Exit For
            End If
         Next i

         If Not bResult Then
            MAIN1.oaMsgBox(Me, "No 'Change To' values are given." & Environment.NewLine & Environment.NewLine & _
                           "You must select at least one 'Change To' field.", "")
         End If
      End If

      ' Check 2 adds up the From text lengths of the checked match rows only. For example, Company
      ' checked with "abc" and City checked but empty gives 3 and passes. If only the empty City
      ' is checked, the total is 0 and fails, because every criterion would match any value.
      If bResult Then
         lLen = 0
         For i = 0 To INDEX_MAX
            Select Case i
               Case 0
                  chkSelect = chkSelect0
                  txtFrom = txtFrom0
               Case 1
                  chkSelect = chkSelect1
                  txtFrom = txtFrom1
               Case 2
                  chkSelect = chkSelect2
                  txtFrom = txtFrom2
               Case 3
                  chkSelect = chkSelect3
                  txtFrom = txtFrom3
               Case 4
                  chkSelect = chkSelect4
                  txtFrom = txtFrom4
               Case 5
                  chkSelect = chkSelect5
                  txtFrom = txtFrom5
               Case 6
                  chkSelect = chkSelect6
                  txtFrom = txtFrom6
               Case 7
                  chkSelect = chkSelect7
                  txtFrom = txtFrom7
               Case 8
                  chkSelect = chkSelect8
                  txtFrom = txtFrom8
               Case 9
                  chkSelect = chkSelect9
                  txtFrom = txtFrom9
            End Select
            ' Unchecked match rows count as "any value", so their text is ignored even if the box
            ' is not empty.
            If chkSelect.Checked = True Then
               lLen = lLen + txtFrom.Text.Length
            End If
         Next i
         If lLen = 0 Then
            bResult = False
            MAIN1.oaMsgBox(Me, "The 'Change From' values are not valid." & Environment.NewLine & Environment.NewLine & _
                           "Not all can be 'any value'." & Environment.NewLine & Environment.NewLine & _
                           "You must select at least one field that contains a value to 'Change From'.", "")
         End If
      End If

      ' Check 3 passes on the first checked To row that either has no match checkbox, so it sets a
      ' value whatever the old one was, or has To text different from its From text.
      If bResult Then
         bResult = False
         For i = 0 To INDEX_MAX
            Select Case i
               Case Is = 0
                  chkTo = chkTo0
                  chkSelect = chkSelect0
                  txtTo = txtTo0
                  txtFrom = txtFrom0
               Case Is = 1
                  chkTo = chkTo1
                  chkSelect = chkSelect1
                  txtTo = txtTo1
                  txtFrom = txtFrom1
               Case Is = 2
                  chkTo = chkTo2
                  chkSelect = chkSelect2
                  txtTo = txtTo2
                  txtFrom = txtFrom2
               Case Is = 3
                  chkTo = chkTo3
                  chkSelect = chkSelect3
                  txtTo = txtTo3
                  txtFrom = txtFrom3
               Case Is = 4
                  chkTo = chkTo4
                  chkSelect = chkSelect4
                  txtTo = txtTo4
                  txtFrom = txtFrom4
               Case Is = 5
                  chkTo = chkTo5
                  chkSelect = chkSelect5
                  txtTo = txtTo5
                  txtFrom = txtFrom5
               Case Is = 6
                  chkTo = chkTo6
                  chkSelect = chkSelect6
                  txtTo = txtTo6
                  txtFrom = txtFrom6
               Case Is = 7
                  chkTo = chkTo7
                  chkSelect = chkSelect7
                  txtTo = txtTo7
                  txtFrom = txtFrom7
               Case Is = 8
                  chkTo = chkTo8
                  chkSelect = chkSelect8
                  txtTo = txtTo8
                  txtFrom = txtFrom8
               Case Is = 9
                  chkTo = chkTo9
                  chkSelect = chkSelect9
                  txtTo = txtTo9
                  txtFrom = txtFrom9
            End Select

            ' Example: City is checked on both sides with "abc" in both boxes, so it changes
            ' nothing and the loop moves on. Zip is checked only on the To side, so the loop
            ' passes at once.
            If chkTo.Checked = True Then
               If chkSelect.Checked = True Then
                  ' Texts are compared exactly as typed. Because the TextChanged handlers keep To
                  ' equal to From until the user edits To, an untouched row never passes here.
                  If txtFrom.Text <> txtTo.Text Then
                     bResult = True
                     Exit For
                  End If
               Else
                  bResult = True
                  Exit For
               End If
            End If

         Next i

         If Not bResult Then
            MAIN1.oaMsgBox(Me, "The 'Change From' values are the same as the 'Change To' values.", "")
         End If
      End If

      ' False means one message has already been shown and the dialog stays open for correction.
      bCheckForValidChanges = bResult

      Exit Function

   End Function
   ''' <summary>
   ''' Accepts the change for the current item only, and only after validation passes. On failure
   ''' the form stays visible with its values intact.
   ''' </summary>
   Private Sub cmdCurrentSR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCurrentSR.Click

      On Error Resume Next

      If bCheckForValidChanges() Then
         bOK = True
         bDoAll = False
         ' Hiding rather than closing keeps the instance and its controls alive, so the caller can
         ' still read the results through the Get methods.
         Me.Hide()
      End If

   End Sub
   ''' <summary>
   ''' Same as the current-item button, but sets bDoAll so the caller applies the change to all
   ''' items.
   ''' </summary>
   Private Sub cmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAll.Click

      On Error Resume Next

      If bCheckForValidChanges() Then
         bOK = True
         bDoAll = True
         Me.Hide()
      End If

   End Sub
   ''' <summary>
   ''' Cancel skips validation and only clears bOK. The text boxes and checkboxes keep their values.
   ''' </summary>
   Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

      On Error Resume Next

      bOK = False
      Me.Hide()

   End Sub
   ''' <summary>
   ''' Each TextChanged handler mirrors a From box into its To box on every edit. Changing a From
   ''' value therefore overwrites anything already typed in the matching To box, so users must set
   ''' From before To.
   ''' </summary>
   Private Sub txtFrom0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom0.TextChanged

      On Error Resume Next
      txtTo0.Text = txtFrom0.Text
   End Sub
   Private Sub txtFrom1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom1.TextChanged

      On Error Resume Next

      txtTo1.Text = txtFrom1.Text

   End Sub
   Private Sub txtFrom2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom2.TextChanged

      On Error Resume Next

      txtTo2.Text = txtFrom2.Text

   End Sub
   Private Sub txtFrom3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom3.TextChanged

      On Error Resume Next

      txtTo3.Text = txtFrom3.Text

   End Sub
   Private Sub txtFrom4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom4.TextChanged
      On Error Resume Next

      txtTo4.Text = txtFrom4.Text

   End Sub
   Private Sub txtFrom5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom5.TextChanged

      On Error Resume Next

      txtTo5.Text = txtFrom5.Text

   End Sub
   Private Sub txtFrom6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom6.TextChanged
      On Error Resume Next

      txtTo6.Text = txtFrom6.Text

   End Sub
   Private Sub txtFrom7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom7.TextChanged

      On Error Resume Next

      txtTo7.Text = txtFrom7.Text

   End Sub
   Private Sub txtFrom8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom8.TextChanged

      On Error Resume Next

      txtTo8.Text = txtFrom8.Text

   End Sub
   Private Sub txtFrom9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom9.TextChanged

      On Error Resume Next

      txtTo9.Text = txtFrom9.Text

   End Sub
   ''' <summary>
   ''' Each Enter handler selects the whole text when the box gets focus, so typing replaces the old
   ''' value instead of adding to it.
   ''' </summary>
   Private Sub txtFrom0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom0.Enter

      On Error Resume Next

      txtFrom0.SelectionStart = 0
      txtFrom0.SelectionLength = txtFrom0.Text.Length

   End Sub
   Private Sub txtFrom1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom1.Enter

      On Error Resume Next

      txtFrom1.SelectionStart = 0
      txtFrom1.SelectionLength = txtFrom1.Text.Length


   End Sub
   Private Sub txtFrom2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom2.Enter

      On Error Resume Next

      txtFrom2.SelectionStart = 0
      txtFrom2.SelectionLength = txtFrom2.Text.Length

   End Sub
   Private Sub txtFrom3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom3.Enter

      On Error Resume Next

      txtFrom3.SelectionStart = 0
      txtFrom3.SelectionLength = txtFrom3.Text.Length

   End Sub
   Private Sub txtFrom4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom4.Enter

      On Error Resume Next

      txtFrom4.SelectionStart = 0
      txtFrom4.SelectionLength = txtFrom4.Text.Length

   End Sub
   Private Sub txtFrom5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom5.Enter

      On Error Resume Next

      txtFrom5.SelectionStart = 0
      txtFrom5.SelectionLength = txtFrom5.Text.Length

   End Sub
   Private Sub txtFrom6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom6.Enter


      On Error Resume Next

      txtFrom6.SelectionStart = 0
      txtFrom6.SelectionLength = txtFrom6.Text.Length

   End Sub
   Private Sub txtFrom7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom7.Enter

      On Error Resume Next

      txtFrom7.SelectionStart = 0
      txtFrom7.SelectionLength = txtFrom7.Text.Length

   End Sub
   Private Sub txtFrom8_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom8.Enter

      On Error Resume Next

      txtFrom8.SelectionStart = 0
      txtFrom8.SelectionLength = txtFrom8.Text.Length

   End Sub
   Private Sub txtFrom9_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFrom9.Enter

      On Error Resume Next

      txtFrom9.SelectionStart = 0
      txtFrom9.SelectionLength = txtFrom9.Text.Length

   End Sub
   ''' <summary>
   ''' Same select-all behaviour for the To boxes, applied to the value being written.
   ''' </summary>
   Private Sub txtTo0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo0.Enter

      On Error Resume Next

      txtTo0.SelectionStart = 0
      txtTo0.SelectionLength = txtTo0.Text.Length

   End Sub
   Private Sub txtTo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo1.Enter

      On Error Resume Next

      txtTo1.SelectionStart = 0
      txtTo1.SelectionLength = txtTo1.Text.Length

   End Sub
   Private Sub txtTo2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo2.Enter

      On Error Resume Next

      txtTo2.SelectionStart = 0
      txtTo2.SelectionLength = txtTo2.Text.Length

   End Sub
   Private Sub txtTo3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo3.Enter

      On Error Resume Next

      txtTo3.SelectionStart = 0
      txtTo3.SelectionLength = txtTo3.Text.Length

   End Sub
   Private Sub txtTo4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo4.Enter

      On Error Resume Next

      txtTo4.SelectionStart = 0
      txtTo4.SelectionLength = txtTo4.Text.Length

   End Sub
   Private Sub txtTo5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo5.Enter

      On Error Resume Next

      txtTo5.SelectionStart = 0
      txtTo5.SelectionLength = txtTo5.Text.Length

   End Sub
   Private Sub txtTo6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo6.Enter

      On Error Resume Next

      txtTo6.SelectionStart = 0
      txtTo6.SelectionLength = txtTo6.Text.Length

   End Sub
   Private Sub txtTo7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo7.Enter

      On Error Resume Next

      txtTo7.SelectionStart = 0
      txtTo7.SelectionLength = txtTo7.Text.Length


   End Sub
   Private Sub txtTo8_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo8.Enter

      On Error Resume Next

      txtTo8.SelectionStart = 0
      txtTo8.SelectionLength = txtTo8.Text.Length

   End Sub
   Private Sub txtTo9_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo9.Enter

      On Error Resume Next

      txtTo9.SelectionStart = 0
      txtTo9.SelectionLength = txtTo9.Text.Length

   End Sub
   ''' <summary>
   ''' Loads one address into the From boxes, row 0 to 9 in the fixed field order that the Get
   ''' methods also use. Through the TextChanged handlers it also resets every To box to the same
   ''' values.
   ''' </summary>
   Private Sub SetData(ByVal uData As DorvaZa.Contact.AddressItem)
      On Error Resume Next

      txtFrom0.Text = uData.Type
      txtFrom1.Text = uData.Company
      txtFrom2.Text = uData.Dept
      txtFrom3.Text = uData.StreetA
      txtFrom4.Text = uData.StreetB
      txtFrom5.Text = uData.City
      txtFrom6.Text = uData.State
      txtFrom7.Text = uData.Zip
      txtFrom8.Text = uData.Country
      txtFrom9.Text = uData.County

   End Sub
   ''' <summary>
   ''' Writes all ten From texts into the passed item, whatever the checkbox states. Use
   ''' GetSelectFrom to learn which of them are real match criteria.
   ''' </summary>
   Sub GetFromData(ByVal uData As DorvaZa.Contact.AddressItem)
      On Error Resume Next

      uData.Type = txtFrom0.Text
      uData.Company = txtFrom1.Text
      uData.Dept = txtFrom2.Text
      uData.StreetA = txtFrom3.Text
      uData.StreetB = txtFrom4.Text
      uData.City = txtFrom5.Text
      uData.State = txtFrom6.Text
      uData.Zip = txtFrom7.Text
      uData.Country = txtFrom8.Text
      uData.County = txtFrom9.Text

   End Sub
   ''' <summary>
   ''' Writes all ten To texts into the passed item, including rows marked "leave alone". Use
   ''' GetSelectTo to learn which rows are to be applied.
   ''' </summary>
   Sub GetToData(ByVal uData As DorvaZa.Contact.AddressItem)
      On Error Resume Next

      uData.Type = txtTo0.Text
      uData.Company = txtTo1.Text
      uData.Dept = txtTo2.Text
      uData.StreetA = txtTo3.Text
      uData.StreetB = txtTo4.Text
      uData.City = txtTo5.Text
      uData.State = txtTo6.Text
      uData.Zip = txtTo7.Text
      uData.Country = txtTo8.Text
      uData.County = txtTo9.Text

   End Sub
   ''' <summary>
   ''' Reuses an address item as a set of row flags rather than as an address. Each field gets "x"
   ''' when that match row is checked and an empty string when it is not. For example, with only
   ''' Company and City checked, Company and City are "x" and the other eight fields are empty.
   ''' </summary>
   Sub GetSelectFrom(ByVal uData As DorvaZa.Contact.AddressItem)
      On Error Resume Next

      uData.Type = StringX(chkSelect0)
      uData.Company = StringX(chkSelect1)
      uData.Dept = StringX(chkSelect2)
      uData.StreetA = StringX(chkSelect3)
      uData.StreetB = StringX(chkSelect4)
      uData.City = StringX(chkSelect5)
      uData.State = StringX(chkSelect6)
      uData.Zip = StringX(chkSelect7)
      uData.Country = StringX(chkSelect8)
      uData.County = StringX(chkSelect9)

   End Sub
   ''' <summary>
   ''' Same flag encoding as GetSelectFrom, but taken from the Change To checkboxes, so "x" marks
   ''' each field that should be overwritten.
   ''' </summary>
   Sub GetSelectTo(ByRef uData As DorvaZa.Contact.AddressItem)
      On Error Resume Next

      uData.Type = StringX(chkTo0)
      uData.Company = StringX(chkTo1)
      uData.Dept = StringX(chkTo2)
      uData.StreetA = StringX(chkTo3)
      uData.StreetB = StringX(chkTo4)
      uData.City = StringX(chkTo5)
      uData.State = StringX(chkTo6)
      uData.Zip = StringX(chkTo7)
      uData.Country = StringX(chkTo8)
      uData.County = StringX(chkTo9)

   End Sub
   ''' <summary>
   ''' Turns a checkbox into the flag text used by the GetSelect methods: "x" when checked, an empty
   ''' string otherwise.
   ''' </summary>
   Private Function StringX(ByVal chk As System.Windows.Forms.CheckBox) As String
      On Error Resume Next

      If (chk.Checked) Then
         StringX = "x"
      Else
         StringX = ""
      End If
   End Function
   ''' <summary>
   ''' Loads the address at the scroll position into the From boxes, and through TextChanged into
   ''' the To boxes, discarding edits made in both. SetupForm's scroll range keeps the index within
   ''' 0 to Count - 1.
   ''' </summary>
   Private Sub vscSelect_Change(ByVal newScrollValue As Integer)
      On Error Resume Next

      SetData(myContact.Addresses(newScrollValue))

   End Sub
   ''' <summary>
   ''' Acts only on EndScroll, so dragging the thumb reloads the boxes once at the final position
   ''' instead of at every step. NewValue then holds that final index.
   ''' </summary>
   Private Sub vscSelect_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles vscSelect.Scroll
      Dim NewScrollValue As Short
      Select Case eventArgs.Type
         Case System.Windows.Forms.ScrollEventType.EndScroll
            NewScrollValue = eventArgs.NewValue
            vscSelect_Change(NewScrollValue)
      End Select
   End Sub
End Class
End Namespace
