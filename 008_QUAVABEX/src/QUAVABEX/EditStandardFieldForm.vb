' A dialog that loads one standard field's editable properties from the API, shows its default
' value, text format and dropdown list on whichever tabs the field allows, and sends back only the
' parts that changed. SetupForm must run first: it fetches the field into mField, which CopyToForm
' renders and CopyFromForm later compares against. Each dropdown entry lives in the list box as
' one string joining value and description with dropSep, and CopyDropdownsFromForm splits it back
' apart. Both buttons hide the form rather than close it, and results are reported through Saved
' and ErrorDescription.
Imports OaApiClient.Fields
Imports DorvaZa.Fields
Namespace QUAVABEX
Public Class EditStandardFieldForm

    ''' <summary>
    ''' Reset to an empty string at the start of SetupForm and SaveForm, then filled with a message
    ''' whenever either returns a nonzero code.
    ''' </summary>
    Public Property ErrorDescription As String
    ''' <summary>
    ''' True only when the save call reports that the default, dropdowns or text format was updated;
    ''' Cancel, a failed save and a save with no changes leave it False.
    ''' </summary>
    Public Property Saved As Boolean

    Private mField As StandardEditGetResult 'this is the field that was opened for editing
    Private Const dropSep As String = " " & vbTab 'must have a space + TAB between the list value and description in the UI. SPACE for wordwrap TAB to hide from user.

    ''' <summary>
    ''' Returns 0 on success, -1001 when the loaded field denies edit permission, and -1 when
    ''' loading or filling the form throws; each failure leaves a message in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(sFieldID As String) As Integer

        Try
            ErrorDescription = ""
            Saved = False
            Icon = My.Resources.ico101
            mField = GetField(sFieldID)
            If mField.PermissionToEdit Then
                CopyToForm()
            Else
                ErrorDescription = "Permission to edit the field is denied."
                Return -1001
            End If

        Catch ex As Exception
            ErrorDescription = "Unable to Edit Field Properties" & Environment.NewLine & Environment.NewLine & ex.ToString
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Dropdowns and the last editor's name are requested because CopyToForm shows both. Any
    ''' nonzero DoAction status becomes an exception carrying the HTTP message, which SetupForm
    ''' turns into code -1.
    ''' </summary>
    Private Function GetField(sFieldID As String) As StandardEditGetResult
        Dim req As New StandardEditGetRequest
        req.aid = ApiCredentials.gApiAid
        req.sid = ApiCredentials.gApiSid
        req.tzid = TimeZoneInfo.Local.Id
        req.FieldID = sFieldID
        req.IncludeDropdowns = True
        req.GetEditUserName = True
        Dim api As New StandardEditGet(ApiHttpClient.gApiHttpClient)
        If api.DoAction(req) <> 0 Then Throw New Exception(api.HttpError.Message)
        Return api.ResultObject
    End Function

    Private Sub CopyToForm()

        With mField
            ' Tabs for disallowed properties are removed, and the same Allow flags guard every
            ' later read of their controls, so CopyFromForm never reads a removed tab.
            If Not .AllowDefault Then TabControl1.TabPages.Remove(TabPageDefault)
            If Not .AllowTextFormat Then TabControl1.TabPages.Remove(TabPageTextFormat)
            If Not .AllowDropdown Then TabControl1.TabPages.Remove(TabPageDropdown)
            lblFieldName.Text = .FieldName
            ' The UTC edit time is shown in local time as the long date plus a 12-hour time. A
            ' "by" line is added only for a valid, nonblank editor name, and "Never" is shown when
            ' there is no valid date.
            If .IsEditUTCDateValid Then
                Dim dt As DateTime = .EditUTCDate.ToLocalTime
                If .IsEditUserNameValid AndAlso Not String.IsNullOrWhiteSpace(.EditUserName) Then
                    lblEditDate.Text = dt.ToString("D") & " at " & dt.ToString("h:mm tt") & Environment.NewLine & "by " & .EditUserName
                Else
                    lblEditDate.Text = dt.ToString("D") & " at " & dt.ToString("h:mm tt")
                End If
            Else
                lblEditDate.Text = "Never"
            End If
            If .AllowDefault Then
                txtDefault.Text = .DefaultValue
            End If
            If .AllowTextFormat Then
                ' Values 1 to 4 check the matching option; any other value, including 0, checks
                ' optTextFormat0, which CopyFromForm maps back to 0.
                Select Case .TextFormat
                    Case 1
                        optTextFormat1.Checked = True
                    Case 2
                        optTextFormat2.Checked = True
                    Case 3
                        optTextFormat3.Checked = True
                    Case 4
                        optTextFormat4.Checked = True
                    Case Else
                        optTextFormat0.Checked = True
                End Select
            End If
            If .AllowDropdown Then
                ' A missing Dropdowns list makes the null-conditional Count Nothing, which the If
                ' treats as false, so nothing is added.
                If .Dropdowns?.Count > 0 Then
                    For Each drop In .Dropdowns
                        Dim v As String = drop.ListValue
                        ' Value "A" with description "Apple" becomes "A", a space, a tab, then
                        ' "Apple"; a blank description leaves just "A".
                        If Not String.IsNullOrWhiteSpace(drop.Description) Then v &= dropSep & drop.Description
                        lstDropdown.Items.Add(v)
                    Next
                    If lstDropdown.Items.Count > 0 Then lstDropdown.SelectedIndex = 0
                End If
            End If
        End With

    End Sub

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        'On Error Resume Next
        Saved = False
        ' Hiding keeps the instance and its Saved and ErrorDescription values available after the
        ' dialog goes away.
        Me.Hide()
    End Sub

    Private Sub cmdDDAdd_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDDAdd.Click
        'On Error Resume Next
        Using frm As New AddFieldDropdownForm
            frm.SetupForm()
            frm.ShowDialog(Me) 'passing the parent form reference makes the child form modal to the parent
            ' An entry is added only when the child dialog reports Saved and returns a nonblank
            ' value; value and description are trimmed and joined the same way CopyToForm joins
            ' them. The list accepts duplicate entries.
            If frm.Saved AndAlso Not String.IsNullOrWhiteSpace(frm.DropdownValue) Then
                Dim v As String = frm.DropdownValue.Trim
                If Not String.IsNullOrWhiteSpace(frm.Description) Then v &= dropSep & frm.Description.Trim
                lstDropdown.Items.Add(v)
            End If
        End Using
        lstDropdown.Focus()
    End Sub

    Private Sub cmdDDDelete_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDDDelete.Click
        'On Error Resume Next
        Dim index As Integer = lstDropdown.SelectedIndex
        If index >= 0 AndAlso index < lstDropdown.Items.Count Then
            Dim v As String = lstDropdown.SelectedItem.ToString
            If oaMsgBoxYesNo(Me, $"Are you sure you want to remove '{v}'?", "", False, False) Then
                lstDropdown.Items.RemoveAt(index)
                ' The same index is reselected so the next item moves into place. Deleting index 2
                ' of 3 items leaves 2 items, so index 1 is selected; an emptied list selects
                ' nothing.
                If index >= lstDropdown.Items.Count Then index = lstDropdown.Items.Count - 1
                If index >= 0 Then
                    lstDropdown.SelectedIndex = index
                End If
            End If
        End If
        lstDropdown.Focus()
    End Sub

    Private Sub cmdDDDeleteAll_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdDDDeleteAll.Click
        'On Error Resume Next
        If lstDropdown.Items.Count > 0 Then
            If oaMsgBoxYesNo(Me, "Are you sure you want to delete the ALL of the dropdown list items?", "", False, False) Then
                lstDropdown.Items.Clear()
            End If
        End If
        lstDropdown.Focus()
    End Sub

    Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click
        'On Error Resume Next
        If SaveForm() <> 0 Then oaMsgBox(Me, ErrorDescription, "")
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Returns 0 when nothing changed or the save went through, -101 on an HTTP failure, -1002 when
    ''' the server denies permission and -1001 on any exception. No request is sent when
    ''' CopyFromForm set no Save flag.
    ''' </summary>
    Private Function SaveForm() As Integer
        Try
            ErrorDescription = ""
            Saved = False
            Dim req As StandardEditSaveRequest = CopyFromForm()
            If req.SaveDefault OrElse req.SaveDropdowns OrElse req.SaveTextFormat Then
                req.aid = ApiCredentials.gApiAid
                req.sid = ApiCredentials.gApiSid
                req.tzid = TimeZoneInfo.Local.Id
                Dim api As New StandardEditSave(ApiHttpClient.gApiHttpClient)
                If api.DoAction(req) <> 0 Then
                    ErrorDescription = api.HttpError.Message
                    Return -101
                Else
                    With api.ResultObject
                        If .PermissionDenied Then
                            ErrorDescription = "Permission to edit the field is denied."
                            Return -1002
                        ElseIf .UpdatedDefaultValue OrElse .UpdatedDropdowns OrElse .UpdatedTextFormat Then
                            Saved = True
                        End If
                    End With
                End If
            End If
        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -1001
        End Try
    End Function

    ''' <summary>
    ''' Each Save flag is set only when the form value differs from the loaded field. The field ID
    ''' comes from mField, so SetupForm must have succeeded.
    ''' </summary>
    Private Function CopyFromForm() As StandardEditSaveRequest
        Dim req As New StandardEditSaveRequest
        req.FieldID = mField.FieldID

        If mField.AllowDefault Then
            req.DefaultValue = txtDefault.Text.Trim
            ' The text is trimmed before comparing, so spaces typed around an unchanged default do
            ' not mark it for saving.
            req.SaveDefault = req.DefaultValue <> mField.DefaultValue
        End If
        If mField.AllowTextFormat Then
            If optTextFormat1.Checked Then
                req.TextFormat = 1
            ElseIf optTextFormat2.Checked Then
                req.TextFormat = 2
            ElseIf optTextFormat3.Checked Then
                req.TextFormat = 3
            ElseIf optTextFormat4.Checked Then
                req.TextFormat = 4
            Else
                req.TextFormat = 0
            End If
            req.SaveTextFormat = (req.TextFormat <> mField.TextFormat)
        End If
        If mField.AllowDropdown Then
            Dim List As List(Of DropdownItem) = CopyDropdownsFromForm()
            Dim ListCount As Integer 'Default to zero
            If mField.Dropdowns?.Count > 0 Then ListCount = mField.Dropdowns.Count
            ' A different count counts as a change without checking items, and the whole current
            ' list goes into the request.
            If List.Count <> ListCount Then
                req.SaveDropdowns = True
                req.Dropdowns = List
            ElseIf List.Count > 0 Then
                'check each dropdown item in the new list to see if it also exists in the original list
                'each original item can be matched only once, so duplicates are counted
                Dim Remaining As New List(Of DropdownItem)(mField.Dropdowns)
                For Each DropdownItem As DropdownItem In List
                    ' Matching uses value and description together and ignores order. Original [A,
                    ' B, A] and current [A, A, B] match fully, but current [A, B, B] fails on the
                    ' second B because the only B was already removed. VB string equality treats
                    ' Nothing and "" as equal, so an original item with no description matches a
                    ' parsed empty one.
                    Dim matchIndex As Integer = Remaining.FindIndex(Function(item) item.ListValue = DropdownItem.ListValue AndAlso item.Description = DropdownItem.Description)
                    If matchIndex < 0 Then
                        req.SaveDropdowns = True
                        req.Dropdowns = List
                        Exit For
                    End If
                    Remaining.RemoveAt(matchIndex)
                Next
            End If
        End If

        Return req
    End Function

    ''' <summary>
    ''' Checks the dropdowns loaded at setup, not the current list box contents. Returns False when
    ''' no field is loaded or the field has no dropdowns.
    ''' </summary>
    Public Function IsDropdownItemFound(DropdownItem As DropdownItem) As Boolean
        If mField?.Dropdowns?.Count > 0 Then
            For Each item As DropdownItem In mField.Dropdowns
                If item.ListValue = DropdownItem.ListValue AndAlso item.Description = DropdownItem.Description Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    Private Function CopyDropdownsFromForm() As List(Of DropdownItem)
        Dim List As New List(Of DropdownItem)
        For Each v In lstDropdown.Items
            Dim value As String = v.ToString.Trim
            Dim desc As String = ""
            ' The entry is trimmed first, which removes the separator and any leading whitespace.
            ' Splitting happens at the first space-tab pair: "A", space, tab, "Apple" gives value
            ' "A" and description "Apple", and text without the pair becomes the value with an
            ' empty description.
            Dim index As Integer = value.IndexOf(dropSep)
            If index > 0 Then
                desc = value.Substring(index + dropSep.Length).Trim
                value = value.Substring(0, index).Trim
            End If
            List.Add(New DropdownItem With {.ListValue = value, .Description = desc})
        Next
        Return List
    End Function

End Class
End Namespace
