' Edits one calendar task held in a model object and reports the outcome back through that model's
' Result flags rather than a dialog result. SetupForm clears the flags, and SetupFormModel fills
' the controls and builds working lists of categories, contacts and reminders, which the sub-forms
' edit and the Load routines summarise on their tabs. OK and Reassign run SaveForm, which compares
' each field and list with the model and writes back only what differs. Cancel and Delete set the
' flags directly. The form is hidden rather than closed so the caller can read the model
' afterwards.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Public Class CalEditTaskForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by SetupForm and written back by SaveForm; the caller keeps the same instance and reads
    ''' its Result flags after the form is hidden.
    ''' </summary>
    Private mModel As QUAVABEX.FormModels.CalEditTask
	Private mActiveCatList As List(Of QUAVABEX.FormModels.CalCatItem)
    Private miDefaultDuration As Integer
	''' <summary>
	''' Working copy of the model's categories, rebuilt in SetupFormModel and passed to the category
	''' picker; it is written to the model only when CatsChanged finds a difference.
	''' </summary>
	Private mCatList As List(Of QUAVABEX.FormModels.CalCatItem)
    ''' <summary>
    ''' Working copy of the model's contacts; handled the same way as mCatList, with ContactsChanged
    ''' deciding whether it replaces the model's list.
    ''' </summary>
    Private mContactList As List(Of QUAVABEX.FormModels.CalContactItem)
    ''' <summary>
    ''' Working copy of the model's reminders; RemindersChanged also compares alarm fields, not only
    ''' IDs.
    ''' </summary>
    Private mReminderList As List(Of QUAVABEX.FormModels.CalReminderItem)
    ''' <summary>
    ''' Filled by SetupForm on failure so the caller can show why a non-zero code came back.
    ''' </summary>
    Public ErrorDescription As String
    ''' <summary>
    ''' False while SetupFormModel assigns control values, so the change and click handlers that
    ''' those assignments fire return early instead of acting on a half-loaded form.
    ''' </summary>
    Private mbIsModelSetup As Boolean

    '=================================================================
    'mActiveCatList - cats that can still be used.
    '=================================================================
    Public Function SetupForm(ByVal Model As QUAVABEX.FormModels.CalEditTask, ByVal ActiveCatList As List(Of QUAVABEX.FormModels.CalCatItem)) As Integer
        Try
            Me.ErrorDescription = ""

            If Model Is Nothing Then
                ErrorDescription = "Task Model is not set"
                Return -102
            End If

            Me.Icon = My.Resources.ico101

            mModel = Model
            mActiveCatList = ActiveCatList
            mModel.Result_Save = False
            mModel.Result_Reassign = False
            mModel.Result_Delete = False
            mModel.Result_IsChangedTask = False
            mModel.Result_IsChangedCats = False
            mModel.Result_IsChangedContacts = False
            mModel.Result_IsChangedReminders = False

            Call SetupFormModel()

        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -102
        End Try
    End Function

    ''' <summary>
    ''' Opens the date picker on the current start date and copies the choice back only when the
    ''' picker reports a valid selection, so cancelling leaves the value alone.
    ''' </summary>
    Private Sub btnStartDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartDate.Click
        If Not mbIsModelSetup Then Return
        Using oForm As New CalDatePickerForm
            Call oForm.SetupForm(dtpStartDate.Value, "Start Date", #1/1/1799#)
            oForm.ShowDialog(Me)
            If oForm.IsSelectedValid Then
                dtpStartDate.Value = oForm.SelectedDate
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same as the start date button, but it passes the current start date where the other pickers
    ''' pass a fixed early date.
    ''' </summary>
    Private Sub btnDueDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDueDate.Click
        If Not mbIsModelSetup Then Return
        Using oForm As New CalDatePickerForm
            Call oForm.SetupForm(dtpDueDate.Value, "Due Date", dtpStartDate.Value)
            oForm.ShowDialog(Me)
            If oForm.IsSelectedValid Then
                dtpDueDate.Value = oForm.SelectedDate
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Hides the due date picker when the box is cleared; SaveForm still stores the start date as
    ''' DueDate in that case, because GetDueDate falls back to it.
    ''' </summary>
    Private Sub chkDueDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDueDate.CheckedChanged
        If Not mbIsModelSetup Then Return
        Call ShowDueDate(chkDueDate.Checked)
    End Sub

    Private Sub btnCompleteDate_Click(sender As Object, e As EventArgs) Handles btnCompleteDate.Click
        If Not mbIsModelSetup Then Return
        Using oForm As New CalDatePickerForm
            Call oForm.SetupForm(dtpCompleteDate.Value, "Completed Date", #1/1/1799#)
            oForm.ShowDialog(Me)
            If oForm.IsSelectedValid Then
                dtpCompleteDate.Value = oForm.SelectedDate
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The completion date is shown only when the selected status code is 1 ("Complete/Done"); any
    ''' other status hides it, and SaveForm then leaves CompleteDate untouched.
    ''' </summary>
    Private Sub cboStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStatus.SelectedIndexChanged
        Dim oItem As AccListBoxItem
        If Not mbIsModelSetup Then Return
        If cboStatus.SelectedItem Is Nothing Then
            Return
        End If
        oItem = CType(cboStatus.SelectedItem, AccListBoxItem)
        Call ShowCompleteDate(oItem.ItemData.Equals(1))
    End Sub

    ''' <summary>
    ''' Reassigning first saves the edits, so the user must confirm. If SaveForm returns non-zero,
    ''' for example -101 for an empty subject, the form stays open and Result_Reassign stays False.
    ''' </summary>
    Private Sub cmdAssign_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdAssign.Click
        Try
            If Not ShowMsgBoxOkCancelSmall(Me, Environment.NewLine & "Any changes to the task will be saved now.", "Reassign", False, False, False) Then Return
            If SaveForm() <> 0 Then Return
            mModel.Result_Reassign = True
            Me.Hide()
        Catch ex As System.Exception
            oaMsgBox(Me, "Unable to save the selections." & Environment.NewLine & Environment.NewLine & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Declining the confirmation returns focus to the subject and keeps the form open. Confirming
    ''' sets only Result_Delete, and every save and change flag is cleared so the caller does not
    ''' also save.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Try
            If Not ShowMsgBoxYesNoSmall(Me, Environment.NewLine & "Are you sure you want to DELETE this task?", "Delete", True, False, False, False) Then
                Me.txtSubject.Focus()
                Return
            End If
            mModel.Result_Delete = True
            mModel.Result_Reassign = False
            mModel.Result_Save = False
            mModel.Result_IsChangedTask = False
            mModel.Result_IsChangedContacts = False
            mModel.Result_IsChangedCats = False
            mModel.Result_IsChangedReminders = False
            Me.Hide()    'DO NOT Unload - form is used later
        Catch ex As System.Exception
            oaMsgBox(Me, "Unable to delete" & Environment.NewLine & Environment.NewLine & ex.ToString)
        End Try
    End Sub

	''' <summary>
	''' Runs only when there are active categories. The VB conversion of a null or zero Count to
	''' False skips both the null and the empty case. The picker receives the working list, and the
	''' tab text is rebuilt only when it reports a change.
	''' </summary>
	Private Sub cmdEditCats_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditCats.Click
		Try
            If mActiveCatList?.Count Then
                Using oForm As New CalCatSelectForm
                    If oForm.SetupForm(mActiveCatList, mCatList) = 0 Then
                        oForm.ShowDialog(Me)
                        If oForm.IsChanged Then
                            Call Me.LoadCats()
                        End If
                    Else
                        oaMsgBox(Me, oForm.ErrorDescription)
                    End If
                End Using
            End If
		Catch ex As System.Exception
			oaMsgBox(Me, "Unable to edit cats" & Environment.NewLine & Environment.NewLine & ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' The contact picker works on mContactList; the tab summary is refreshed only when it reports
	''' a change, and setup failures are shown using its ErrorDescription.
	''' </summary>
	Private Sub cmdEditContacts_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditContacts.Click
		Try
            Using oForm As New CalContactSelectForm
                If oForm.SetupForm(mContactList) = 0 Then
                    oForm.ShowDialog(Me)
                    If oForm.IsChanged Then
                        Call Me.LoadContacts()
                    End If
                Else
                    oaMsgBox(Me, oForm.ErrorDescription)
                End If
            End Using
        Catch ex As System.Exception
			oaMsgBox(Me, "Unable to edit contacts" & Environment.NewLine & Environment.NewLine & ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' Builds a template for new reminders: a task reminder for today, owned by the assigned user,
	''' with the alarm at noon (midnight plus 12 hours) shown as an absolute time. The list form
	''' edits mReminderList, and the tab is refreshed when it reports a change.
	''' </summary>
	Private Sub btnReminders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReminders.Click
        Try
            Dim oDefaultItem As New QUAVABEX.FormModels.CalReminderItem
            oDefaultItem.IsNew = True
            oDefaultItem.ReminderID = ""
            oDefaultItem.IsTask = True
            oDefaultItem.IsAllDay = False
            oDefaultItem.IsAppt = False
            With oDefaultItem
                .ApptStartDate = Date.Now.Date
                .MyUid = ApiCredentials.gApiUid
                .OwnerUid = mModel.AssignedToUid
                .OwnerName = mModel.AssignedToName
                .AlarmDate = .ApptStartDate.AddHours(12)
                .IsDisplayRelative = False
            End With

            Using oForm As New CalReminderListForm

                Call oForm.SetupForm(mReminderList, oDefaultItem)
                oForm.ShowDialog(Me)
                If oForm.IsChanged Then
                    LoadReminders()
                End If
            End Using

        Catch ex As System.Exception
            oaMsgBox(Me, "Unable to edit reminders" & Environment.NewLine & Environment.NewLine & ex.ToString)
        End Try
	End Sub

	''' <summary>
	''' Cancel discards the edits by clearing every Result flag. The working lists are never copied
	''' to the model here, so the model's own lists stay as they were.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		mModel.Result_Delete = False
		mModel.Result_Reassign = False
		mModel.Result_Save = False
		mModel.Result_IsChangedTask = False
		mModel.Result_IsChangedContacts = False
		mModel.Result_IsChangedCats = False
		mModel.Result_IsChangedReminders = False
		Me.Hide()    'DO NOT Unload - form is used later
	End Sub

	''' <summary>
	''' Hides only on a 0 return code. SaveForm has already shown any error, so a validation failure
	''' leaves the form open for correction.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Try
            If SaveForm() = 0 Then
                Me.Hide()
            End If
        Catch ex As System.Exception
            oaMsgBox(Me, "Unable to save the selections." & Environment.NewLine & Environment.NewLine & ex.ToString)
        End Try
	End Sub

    '=====================================================================================
    'PURPOSE:       Save the changes back to the Model
    '=====================================================================================
    Private Function SaveForm() As Integer
        Dim iRC As Integer
        Dim sErrorDescription As String
        Dim bIsChangedStatus As Boolean
        Dim dCompleteDate As Date
        Dim sSubject As String
        Dim sComment As String
        Dim dStartDate As Date
        Dim bIsDueDate As Boolean
        Dim dDueDate As Date
        Dim iPriority As Integer
        Dim iSubPriority As Integer
        Dim bIsPrivate As Boolean
        Dim iStatus As Integer
        Dim bIsChangedTask As Boolean

        sErrorDescription = ""
        Try
            mModel.Result_Save = False

            'Get form values
            sSubject = Me.txtSubject.Text.Replace(vbTab, " ").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Trim

            If sSubject.Length = 0 Then
                iRC = -101
                sErrorDescription = "You must enter a subject."
            End If

            ' Later fields are read only when the subject is valid, so an empty subject skips all
            ' model updates and returns -101.
            If iRC = 0 Then
                sComment = Me.txtComment.Text.Replace(vbTab, " ").Trim
                dStartDate = GetStartDate()
                bIsDueDate = Me.chkDueDate.Checked
                dDueDate = GetDueDate()
                iPriority = GetPriority()
                iSubPriority = GetSubPriority()
                bIsPrivate = Me.chkIsPrivate.Checked
                iStatus = GetStatus()
                ' The completion date is read and compared only for status 1; for other statuses
                ' the model's CompleteDate is left as it was.
                If iStatus = 1 Then
                    bIsChangedStatus = True
                    dCompleteDate = GetCompleteDate()
                End If

                With mModel
                    'Determine if the fields saved have changed
                    bIsChangedTask = True
                    If sSubject.Equals(.Subject) AndAlso sComment.Equals(.Comment) _
                    AndAlso dStartDate = .StartDate _
                    AndAlso bIsDueDate = .IsDueDateValid Then
                        If Not bIsDueDate OrElse dDueDate = .DueDate Then
                            If iPriority = .Priority AndAlso iSubPriority = .SubPriority _
                            AndAlso bIsPrivate = .IsPrivate _
                            AndAlso iStatus = .Status Then
                                If bIsChangedStatus Then
                                    bIsChangedTask = dCompleteDate <> .CompleteDate
                                Else
                                    bIsChangedTask = False
                                End If
                            End If
                        End If
                    End If
                    If bIsChangedTask Then

                        'Update saved Model
                        .Subject = sSubject
                        .Comment = sComment
                        .StartDate = dStartDate
                        .IsDueDateValid = bIsDueDate
                        ' DueDate is written even when no due date is set; GetDueDate then returns
                        ' the start date.
                        .DueDate = dDueDate
                        .Priority = iPriority
                        .SubPriority = iSubPriority
                        .IsPrivate = bIsPrivate
                        .Status = iStatus
                        If bIsChangedStatus Then .CompleteDate = dCompleteDate

                        'set that there are changes
                        .Result_IsChangedTask = True
                        .Result_Save = True
                    End If

                    'Determine if the Cats are changed
                    If CatsChanged() Then
                        .Result_IsChangedCats = True
                        .Result_Save = True

                        ' The model takes the working list object itself, so later edits to
                        ' mCatList in this form also reach the model.
                        .CatList = mCatList 'Save the List in the model
                    End If

                    'Determine if the contacts are changed
                    If ContactsChanged() Then
                        .Result_IsChangedContacts = True
                        .Result_Save = True

                        .ContactList = mContactList 'Save the List in the model
                    End If

                    'Determine if the reminders are changed
                    If RemindersChanged() Then
                        .Result_IsChangedReminders = True
                        .Result_Save = True

                        .ReminderList = mReminderList 'Save the List in the model
                    End If
                End With
            End If
        Catch ex As System.Exception
            sErrorDescription = "Unable to save the selections." & Environment.NewLine & Environment.NewLine & ex.ToString
            iRC = -102
        End Try

        If Not String.IsNullOrWhiteSpace(sErrorDescription) Then
            Call oaMsgBox(Me, sErrorDescription)
        End If

        Return iRC
    End Function

    ''' <summary>
    ''' The time part is dropped, so the picker's time of day never makes the start date look
    ''' changed.
    ''' </summary>
    Private Function GetStartDate() As Date
        Return Me.dtpStartDate.Value.Date
    End Function

    Private Function GetDueDate() As Date
        If chkDueDate.Checked Then
            Return Me.dtpDueDate.Value.Date
        Else
            Return Me.dtpStartDate.Value.Date
        End If
    End Function

    Private Function GetCompleteDate() As Date
        Return Me.dtpCompleteDate.Value.Date
    End Function

    ''' <summary>
    ''' Maps the three list positions back to model values: High at index 0 becomes 1, Low at index
    ''' 2 becomes -1, and Medium or no selection becomes 0. A stored priority of 5 loads as High and
    ''' saves as 1, so SaveForm counts it as a change.
    ''' </summary>
    Private Function GetPriority() As Integer
        Dim iPriority As Integer

        If Me.cboPriority.SelectedIndex = 0 Then
            iPriority = 1
        ElseIf Me.cboPriority.SelectedIndex = 2 Then
            iPriority = -1
        Else
            iPriority = 0
        End If
        Return iPriority
    End Function

    ''' <summary>
    ''' The list index is the sub-priority itself, from 0 to 99, because LoadSubPriority adds
    ''' exactly one entry per value in order.
    ''' </summary>
    Private Function GetSubPriority() As Integer
        If Me.cboSubPriority.SelectedIndex < 0 Then
            Return 0
        End If
        Return Me.cboSubPriority.SelectedIndex
    End Function

    ''' <summary>
    ''' Returns the status code kept in the item's ItemData; with no selection it returns 0, "Not
    ''' Started".
    ''' </summary>
    Private Function GetStatus() As Integer
        If cboStatus.SelectedItem Is Nothing Then Return 0
        Dim oItem As AccListBoxItem = CType(cboStatus.SelectedItem, AccListBoxItem)
        Return oItem.ItemData
    End Function

    ''' <summary>
    ''' A null list counts as empty, through the null-conditional Count in an If. Different counts
    ''' mean changed. With equal counts the result is changed only if some working ID is missing
    ''' from the model. For example, old {A,B} and new {B,C} both count 2, but C is not found, so it
    ''' returns True. Inactive items are counted here even though LoadCats hides them.
    ''' </summary>
    Private Function CatsChanged() As Boolean
        'Returns True if the cats have changed

        Dim iNewCount As Integer
        Dim iOldCount As Integer
        If Me.mCatList?.Count Then
            iNewCount = Me.mCatList.Count
        End If
        If mModel.CatList?.Count Then
            iOldCount = Me.mModel.CatList.Count
        End If

        If iNewCount <> iOldCount Then Return True

        'Check each by shortening each list by 1 for each ID that is added from the big list
        If iNewCount > 0 Then
            For Each Item In mCatList
                If mModel.CatList.Find(Function(p) p.CalCatID.Equals(Item.CalCatID)) Is Nothing Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' Same count-then-lookup test as CatsChanged, matching contacts on EntryID.
    ''' </summary>
    Private Function ContactsChanged() As Boolean
        'Returns True if the contacts have changed

        Dim iNewCount As Integer
        Dim iOldCount As Integer
        If Me.mContactList?.Count Then
            iNewCount = Me.mContactList.Count
        End If
        If mModel.ContactList?.Count Then
            iOldCount = Me.mModel.ContactList.Count
        End If

        If iNewCount <> iOldCount Then Return True

        'Check each by shortening each list by 1 for each ID that is added from the big list
        If iNewCount > 0 Then
            For Each Item In mContactList
                If mModel.ContactList.Find(Function(p) p.EntryID.Equals(Item.EntryID)) Is Nothing Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' Besides the count and ID test, any reminder flagged IsNew, or one whose alarm date or
    ''' relative-display setting differs from the model's copy with the same ReminderID, counts as a
    ''' change.
    ''' </summary>
    Private Function RemindersChanged() As Boolean
        'Returns True if the Reminders have changed

        Dim iNewCount As Integer
        Dim iOldCount As Integer
        If Me.mReminderList?.Count Then
            iNewCount = Me.mReminderList.Count
        End If
        If mModel.ReminderList?.Count Then
            iOldCount = Me.mModel.ReminderList.Count
        End If

        If iNewCount <> iOldCount Then Return True

        'Check each by shortening each list by 1 for each ID that is added from the big list
        If iNewCount > 0 Then
            For Each Item In mReminderList
                If Item.IsNew Then Return True
                Dim bFound As QUAVABEX.FormModels.CalReminderItem = mModel.ReminderList.Find(Function(p) p.ReminderID.Equals(Item.ReminderID))
                If bFound Is Nothing OrElse bFound.AlarmDate <> Item.AlarmDate OrElse bFound.IsDisplayRelative <> Item.IsDisplayRelative Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' The order matters. The picker ranges are set before any Value, because a DateTimePicker
    ''' throws when given a value outside MinDate and MaxDate. Dates outside 1900-2099, such as an
    ''' unset Date, fall back to today.
    ''' </summary>
    Private Sub SetupFormModel()

        mbIsModelSetup = False
        With mModel

            Me.txtSubject.Text = .Subject
            Me.txtComment.Text = .Comment

            Me.dtpStartDate.MaxDate = DateSerial(2099, 12, 31)
            Me.dtpDueDate.MaxDate = DateSerial(2099, 12, 31)
            Me.dtpStartDate.MinDate = DateSerial(1900, 1, 1)
            Me.dtpDueDate.MinDate = DateSerial(1900, 1, 1)

            Dim dStart As Date = .StartDate.Date
            Dim dDue As Date = .DueDate.Date
            Dim dNow As Date = Date.Now.Date

            'SET DEFAULTS
            If dStart.Year < 1900 OrElse dStart.Year > 2099 OrElse dStart.Year < 1900 OrElse dStart.Year > 2099 Then
                dStart = dNow
            End If
            ' With no due date the hidden picker still needs a value: the later of the start date
            ' and today. A start three days ago gives today, and a start next week gives that
            ' start date.
            If .IsDueDateValid = False Then
                If dStart < dNow Then
                    dDue = dNow
                Else
                    dDue = dStart
                End If
            Else
                If dDue.Year < 1900 OrElse dDue.Year > 2099 OrElse dDue.Year < 1900 OrElse dDue.Year > 2099 Then
                    dDue = dNow
                End If
            End If

            Me.dtpStartDate.Value = dStart
            Me.dtpDueDate.Value = dDue
            ' Setting Checked fires chkDueDate_CheckedChanged, which returns early here, so
            ' ShowDueDate is called directly.
            Me.chkDueDate.Checked = .IsDueDateValid
            Call ShowDueDate(.IsDueDateValid)
            Call LoadPriority()
            Call LoadSubPriority()
            Call SetupStatus()
            Call SetupCompleteDate()
            Me.chkIsPrivate.Checked = .IsPrivate
            Me.chkIsPrivate.Enabled = .CanSetIsPrivate
            ' The creation time uses a fixed day, month-abbreviation and year pattern with a
            ' 12-hour clock and AM/PM, whatever the culture's date order.
            Dim sAssign As String = "Assigned To: " & .AssignedToName & Environment.NewLine &
                "Assigned By: " & .AssignedByName & Environment.NewLine &
                "Created By: " & .CreatedByName & " on " & .CreatedByDate.ToString("dd-MMM-yyyy h:mmtt")
            Me.txtAssign.Text = sAssign
            ' Reassign is offered only when the model both enables the option and allows this user
            ' to reassign.
            Me.cmdAssign.Visible = (.EnableReassignOption AndAlso .CanReassign)


            'Set the Cats
            Dim oNewItem As QUAVABEX.FormModels.CalCatItem
            ' New list objects are built so that adding or removing items in the sub-forms does
            ' not alter the model's own lists until SaveForm assigns them. Each item goes through
            ' Copy into a fresh instance.
            mCatList = New List(Of QUAVABEX.FormModels.CalCatItem)
            If .CatList IsNot Nothing Then
                For Each pItem In .CatList
                    oNewItem = pItem.Copy(New QUAVABEX.FormModels.CalCatItem)
                    mCatList.Add(oNewItem)
                Next pItem
            End If

            'Set the Contacts
            Dim oNewContactItem As QUAVABEX.FormModels.CalContactItem
            mContactList = New List(Of QUAVABEX.FormModels.CalContactItem)
            If .ContactList IsNot Nothing Then
                For Each pItem In .ContactList
                    oNewContactItem = pItem.Copy(New QUAVABEX.FormModels.CalContactItem)
                    mContactList.Add(oNewContactItem)
                Next pItem
            End If

            'Set the Reminders
            Dim oNewReminderItem As QUAVABEX.FormModels.CalReminderItem
            mReminderList = New List(Of QUAVABEX.FormModels.CalReminderItem)
            If .ReminderList IsNot Nothing Then
                For Each pItem In .ReminderList
                    oNewReminderItem = pItem.Copy(New QUAVABEX.FormModels.CalReminderItem)
                    mReminderList.Add(oNewReminderItem)
                Next pItem
            End If
        End With

        ' The summaries are built after all three lists exist, and the setup flag is raised only
        ' afterwards, so the handlers stay inert for the whole load.
        Call LoadCats()
        Call LoadContacts()
        Call LoadReminders()

        mbIsModelSetup = True
    End Sub

	''' <summary>
	''' The displayed order is High, Medium, Low. Any positive priority selects High, any negative
	''' one selects Low, and zero selects Medium, mirroring GetPriority.
	''' </summary>
	Private Sub LoadPriority()
		With cboPriority
			.Items.Clear()

			.Items.Add("A High")
			.Items.Add("B Medium")
			.Items.Add("C Low")

			If mModel.Priority < 0 Then
				.SelectedIndex = 2
			ElseIf mModel.Priority > 0 Then
				.SelectedIndex = 0
			Else
				.SelectedIndex = 1
			End If
		End With
	End Sub

	''' <summary>
	''' Adds 100 entries, with labels only on 0, 50 and 99, so that each index equals its value. A
	''' stored value outside 0-99 selects 50.
	''' </summary>
	Private Sub LoadSubPriority()
		With cboSubPriority
			.Items.Clear()

			.Items.Add("00 Low")
			For i As Integer = 1 To 49
				.Items.Add(i.ToString("00"))
			Next
			.Items.Add("50 Med.")
			For i As Integer = 51 To 98
				.Items.Add(i.ToString("00"))
			Next
			.Items.Add("99 High")

			If mModel.SubPriority < 0 OrElse mModel.SubPriority > 99 Then
				.SelectedIndex = 50
			Else
				.SelectedIndex = mModel.SubPriority
			End If
		End With
	End Sub

    ''' <summary>
    ''' With no due date, the text box is moved over the space of the picker and its button (their
    ''' combined width) so it takes their place in the layout.
    ''' </summary>
    Private Sub ShowDueDate(ByVal isVisible As Boolean)
        If isVisible Then
            Me.dtpDueDate.Visible = True
            Me.btnDueDate.Visible = True
            Me.txtNoDueDate.Visible = False
        Else
            Me.txtNoDueDate.Left = Me.dtpDueDate.Left
            Me.txtNoDueDate.Top = Me.dtpDueDate.Top
            Me.txtNoDueDate.Width = Me.dtpDueDate.Width + Me.btnDueDate.Width
            Me.dtpDueDate.Visible = False
            Me.btnDueDate.Visible = False
            Me.txtNoDueDate.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Codes 0-4 are stored in each item's ItemData, and the list order is not the code order. The
    ''' selection starts at "Not Started" and moves to the item matching the model's status; an
    ''' unknown code stays on "Not Started".
    ''' </summary>
    Private Sub SetupStatus()
        With Me.cboStatus
            Dim sDesc As String
            Dim iCode As Integer
            Dim oItem As AccListBoxItem
            Dim i As Integer
            .Items.Clear()

            sDesc = "Not Started"
            iCode = 0
            oItem = New AccListBoxItem(sDesc, iCode)
            .Items.Add(oItem)

            sDesc = "Complete/Done"
            iCode = 1
            oItem = New AccListBoxItem(sDesc, iCode)
            .Items.Add(oItem)

            sDesc = "In Progress"
            iCode = 2
            oItem = New AccListBoxItem(sDesc, iCode)
            .Items.Add(oItem)

            sDesc = "Waiting"
            iCode = 3
            oItem = New AccListBoxItem(sDesc, iCode)
            .Items.Add(oItem)

            sDesc = "Deferred"
            iCode = 4
            oItem = New AccListBoxItem(sDesc, iCode)
            .Items.Add(oItem)

            .SelectedIndex = 0

            For i = 0 To Me.cboStatus.Items.Count - 1
                oItem = CType(Me.cboStatus.Items(i), AccListBoxItem)
                If mModel.Status = oItem.ItemData Then
                    Me.cboStatus.SelectedIndex = i
                    Exit For
                End If
            Next i
        End With

    End Sub

    ''' <summary>
    ''' A completed task shows its stored date, but today is used when that date lies outside the
    ''' picker's own range. For other statuses the picker is preset to today, so switching to
    ''' Complete shows a sensible default.
    ''' </summary>
    Private Sub SetupCompleteDate()
        If mModel.Status = 1 Then
            Dim dComplete As Date = mModel.CompleteDate.Date
            If dComplete < Me.dtpCompleteDate.MinDate OrElse dComplete > Me.dtpCompleteDate.MaxDate Then
                dComplete = Date.Now.Date
            End If
            Me.dtpCompleteDate.Value = dComplete
            ShowCompleteDate(True)
        Else
            Me.dtpCompleteDate.Value = Date.Now.Date
            ShowCompleteDate(False)
        End If
    End Sub

    Private Sub ShowCompleteDate(ByVal isVisible As Boolean)
        If isVisible Then
            Me.dtpCompleteDate.Visible = True
            Me.btnCompleteDate.Visible = True
        Else
            Me.dtpCompleteDate.Visible = False
            Me.btnCompleteDate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' When reminders are disabled the tab is removed and the text is not built. The tab caption is
    ''' singular for exactly one item, for example "1 Reminder" but "3 Reminders".
    ''' </summary>
    Private Sub LoadReminders()
    'Load the list of Reminders in this task

        If mModel.IsReminderDisabled Then
            Me.TabControl1.TabPages.Remove(TabReminders)
            Exit Sub
        End If

        Dim sList As String = ""
        Dim iCount As Integer
        For Each Item In mReminderList
            If sList.Length = 0 Then
                sList = Item.ToString
            Else
                sList = sList & Environment.NewLine & Item.ToString
            End If
            iCount += 1
        Next Item

        If iCount = 0 Then
            Me.txtReminders.Text = "This task has no reminders."
            Me.TabReminders.Text = "0 Reminders"
        Else
            Me.txtReminders.Text = "The task has the following reminders:" & Environment.NewLine & Environment.NewLine & sList
            If iCount = 1 Then
                Me.TabReminders.Text = "1 Reminder"
            Else
                Me.TabReminders.Text = iCount.ToString & " Reminders"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Contacts tab: removed when contact links are disabled, otherwise it lists each contact on
    ''' its own line and counts them with the same singular and plural caption as reminders.
    ''' </summary>
    Private Sub LoadContacts()
    'Load the list of Contacts in this appointment

        If mModel.IsContactLinkDisabled Then
            Me.TabControl1.TabPages.Remove(TabContacts)
            Exit Sub
        End If

        Dim sList As String = ""
        Dim iCount As Integer
        For Each pItem In mContactList
            If sList.Length = 0 Then
                sList = pItem.ToString
            Else
                sList = sList & Environment.NewLine & pItem.ToString
            End If
            iCount += 1
        Next pItem

        If iCount = 0 Then
            Me.txtContacts.Text = "The appointment is not linked to any contacts."
            Me.TabContacts.Text = "0 Contacts"
        Else
            Me.txtContacts.Text = "The appointment is linked to the following contacts:" & Environment.NewLine & Environment.NewLine & sList
            If iCount = 1 Then
                Me.TabContacts.Text = "1 Contact"
            Else
                Me.TabContacts.Text = iCount.ToString & " Contacts"
            End If
        End If
    End Sub

	''' <summary>
	''' The tab is removed when category links are disabled or no active categories exist, which
	''' matches cmdEditCats_Click doing nothing in that case.
	''' </summary>
	Private Sub LoadCats()
        'Load the list of Categories in this appointment

        If mModel.IsCatLinkDisabled Then
            Me.TabControl1.TabPages.Remove(TabCats)
            Exit Sub
        End If

        If If(Me.mActiveCatList?.Count, 0) = 0 Then
            'no cats to process - so must remove the tab
            If Me.TabControl1.TabPages.Contains(TabCats) Then
                Me.TabControl1.TabPages.Remove(TabCats)
            End If
            Exit Sub
        End If

        Dim sList As String

        sList = ""
		Dim iCount As Integer = 0
        For Each pItem As QUAVABEX.FormModels.CalCatItem In mCatList
            ' Inactive categories stay in mCatList but are left out of the text and the count, so
            ' the caption can show fewer items than the list holds.
            If pItem.IsInactive Then Continue For
            If sList.Length = 0 Then
                sList = pItem.ToString
            Else
                sList = sList & Environment.NewLine & pItem.ToString
            End If
            iCount += 1
        Next pItem

        If iCount = 0 Then
            Me.txtCats.Text = "The appointment is not on any categories."
            Me.TabCats.Text = "0 Categories"
        Else
            Me.txtCats.Text = "The appointment is in the following categories:" & Environment.NewLine & Environment.NewLine & sList
            If iCount = 1 Then
                Me.TabCats.Text = "1 Category"
            Else
                Me.TabCats.Text = iCount.ToString & " Categories"
            End If
        End If
    End Sub

End Class
End Namespace
