' A modal form edits one calendar task held in a CalNewTask model. SetupForm must run first: it
' stores the model, clears both result flags, and has SetupFormModel copy the model into the
' controls, clamping dates and filling the priority, sub-priority and assignee lists. OK and
' Save-Edit both call SaveForm, which checks the subject, copies every control back into the model
' and sets Result_Save. Save-Edit also sets Result_Edit. The form only hides itself, so the
' results stay on the shared model, and mbIsModelSetup keeps the date and checkbox handlers idle
' until loading is done.
Option Strict Off
Option Explicit On

Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class CalNewTaskForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the reason for a nonzero SetupForm result, and is emptied once the model is accepted.
    ''' </summary>
    Public ErrorDescription As String
    ''' <summary>
    ''' Every handler uses this without a Nothing check, so they rely on SetupForm having succeeded.
    ''' </summary>
    Private mModel As CalNewTask
    ''' <summary>
    ''' Stays False while SetupFormModel sets controls, so the CheckedChanged event raised by
    ''' filling chkDueDate does not run ShowDueDate early.
    ''' </summary>
    Private mbIsModelSetup As Boolean

    ''' <summary>
    ''' Returns 0 on success, -101 for a missing model, and -102 if any step throws, with the
    ''' exception text in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(model As CalNewTask) As Integer
        'initialize public results to false
        'init form
        Try

            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -101
            End If

            Me.Icon = My.Resources.ico101
            ErrorDescription = ""

            'wire up the model to the form
            mModel = model
            ' Both flags start False, so a form closed without OK or Save-Edit leaves them False.
            mModel.Result_Save = False
            mModel.Result_Edit = False

            SetupFormModel()

        Catch ex As Exception
            ErrorDescription = ex.ToString()
            Return -102
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Nothing is copied back here, so the model fields keep the values they had at setup.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        mModel.Result_Save = False
        mModel.Result_Edit = False
        Me.Hide()
    End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Try
            mModel.Result_Edit = False
            ' A nonzero result keeps the form open so the user can fix the subject, and SaveForm
            ' has already shown the message.
            If SaveForm() = 0 Then
                Me.Hide()
            End If
        Catch ex As Exception
            oaMsgBox(Me, "Unable to save the selections." + Environment.NewLine + Environment.NewLine + ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Same as OK, but Result_Edit becomes True only after the save succeeds.
    ''' </summary>
    Private Sub btnSaveEdit_Click(sender As Object, e As EventArgs) Handles btnSaveEdit.Click
        Try
            mModel.Result_Edit = False
            If SaveForm() = 0 Then
                mModel.Result_Edit = True
                Me.Hide()
            End If
        Catch ex As Exception
            oaMsgBox(Me, "Unable to save the selections." + Environment.NewLine + Environment.NewLine + ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 on success, -101 for an empty subject and -102 when reading a control or writing
    ''' the model throws. Any message is shown once, at the end.
    ''' </summary>
    Private Function SaveForm() As Integer
        Dim rc As Integer = 0
        Dim msg As String = ""

        Try


            ' Cleared first so that any failure below leaves Result_Save False.
            mModel.Result_Save = False

            ' The subject becomes one line. vbCrLf is replaced before vbCr and vbLf, so "Call" +
            ' vbCrLf + "Bob" becomes "Call Bob" with one space. Text that is only whitespace trims
            ' to empty and is rejected.
            Dim subject As String = Me.txtSubject.Text.Replace(vbTab, " ").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Trim()
            If subject.Length = 0 Then
                rc = -101
                msg = "You must enter a subject."
            End If

            If rc = 0 Then
                ' Only tabs are replaced here, so the comment keeps its line breaks.
                Dim comment As String = Me.txtComment.Text.Replace(vbTab, " ").Trim()
                Dim startDate As Date = GetStartDate()
                Dim isValidDueDate As Boolean = chkDueDate.Checked
                ' This is read even when the box is unchecked, and then it equals the start date.
                Dim dueDate As Date = GetDueDate()
                Dim priority As Integer = GetPriority()
                Dim subPriority As Integer = GetSubPriority()
                Dim isPrivate As Boolean = chkIsPrivate.Checked
                Dim isContactLinked As Boolean = GetContact()
                Dim assignToUid As String = GetAssignTo()

                'ok, save everything
                With mModel
                    .AssignedToUid = assignToUid
                    .Subject = subject
                    .Comment = comment
                    .StartDate = startDate
                    .IsDueDateValid = isValidDueDate
                    .DueDate = dueDate
                    .Priority = priority
                    .SubPriority = subPriority
                    .IsPrivate = isPrivate
                    .IsContactLinked = isContactLinked
                End With
                ' Set only after every field has been assigned.
                mModel.Result_Save = True
            End If

        Catch ex As Exception
            msg = "Unable to save the selections." + Environment.NewLine + Environment.NewLine + ex.ToString()
            rc = -102
        End Try
        If Not String.IsNullOrWhiteSpace(msg) Then
            oaMsgBox(Me, msg)
        End If

        Return rc
    End Function

    Private Function GetStartDate() As Date
        Return dtpStartDate.Value.Date
    End Function

    ''' <summary>
    ''' With no due date, the start date is used, so DueDate always holds a real date.
    ''' </summary>
    Private Function GetDueDate() As Date

        If chkDueDate.Checked = True Then
            Return dtpDueDate.Value.Date
        Else
            Return dtpStartDate.Value.Date
        End If

    End Function

    ''' <summary>
    ''' Turns list order High/Medium/Low into 1/0/-1, the reverse of LoadPriority. No selection (-1)
    ''' gives 0, the same as Medium.
    ''' </summary>
    Private Function GetPriority() As Integer
        Select Case cboPriority.SelectedIndex
            Case 0
                Return 1
            Case 1
                Return 0
            Case 2
                Return -1
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' The index is the value itself, because LoadSubPriority adds exactly 100 items in order, 0 to
    ''' 99.
    ''' </summary>
    Private Function GetSubPriority() As Integer
        If cboSubPriority.SelectedIndex < 0 Then
            Return 0
        End If

        Return cboSubPriority.SelectedIndex

    End Function

    ''' <summary>
    ''' The checkbox counts only when the model has a contact; otherwise it is hidden and ignored.
    ''' </summary>
    Private Function GetContact() As Boolean
        If mModel.IsContactValid = True Then
            Return Me.chkContact.Checked
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns the key stored on the chosen entry, which LoadAssignTo sets to the user's UserID.
    ''' </summary>
    Private Function GetAssignTo() As String
        'note: the SelectedItem is an AccListBoxItem (object). 
        Return CType(Me.cboAssign.SelectedItem, AccListBoxItem).ItemKey
    End Function

    Private Sub SetupFormModel()
        mbIsModelSetup = False

        With mModel
            txtSubject.Text = .Subject
            txtComment.Text = .Comment

            ' The range is set before any Value is assigned. A Value outside MinDate and MaxDate
            ' would be rejected, which is why the year checks below exist.
            dtpStartDate.MaxDate = New Date(2099, 12, 31)
            dtpDueDate.MaxDate = New Date(2099, 12, 31)

            dtpStartDate.MinDate = New Date(1900, 1, 1)
            dtpDueDate.MinDate = New Date(1900, 1, 1)

            Dim startDate As Date = .StartDate.Date
            Dim dueDate As Date = .DueDate.Date
            Dim today As Date = Date.Now.Date

            ' A year outside 1900–2099 is replaced by today; for example, a default Date (year 1)
            ' becomes today.
            If startDate.Year < 1900 OrElse startDate.Year > 2099 OrElse startDate.Year < 1900 OrElse startDate.Year > 2099 Then
                startDate = today
            End If

            ' With no due date, the hidden picker gets the later of start and today, so a start
            ' three days back gives today.
            If .IsDueDateValid = False Then
                If Date.Compare(startDate, today) < 0 Then
                    dueDate = today
                Else
                    dueDate = startDate
                End If
            Else
                If dueDate.Year < 1900 OrElse dueDate.Year > 2099 OrElse dueDate.Year < 1900 OrElse dueDate.Year > 2099 Then
                    dueDate = today
                End If
            End If


            dtpStartDate.Value = startDate
            dtpDueDate.Value = dueDate
            ' The setup flag is still False, so this does not run ShowDueDate; it is called
            ' directly on the next line.
            chkDueDate.Checked = .IsDueDateValid


            ShowDueDate(.IsDueDateValid)
            LoadPriority()
            LoadSubPriority()

            chkIsPrivate.Checked = .IsPrivate

            Me.chkContact.Visible = .IsContactValid
            If .IsContactValid = True Then
                Me.chkContact.Checked = .IsContactLinked
                ' The design-time text is used as a format string, and its placeholder gets
                ' ContactName.
                Me.chkContact.Text = String.Format(Me.chkContact.Text, .ContactName)
            End If


        End With


        LoadAssignTo()

        mbIsModelSetup = True


    End Sub

    Private Sub LoadPriority()
        With Me.cboPriority
            .Items.Clear()
            .Items.Add("A High")
            .Items.Add("B Medium")
            .Items.Add("C Low")

            ' Only the sign counts: Priority 5 selects "A High", -3 selects "C Low" and 0 selects
            ' Medium.
            If mModel.Priority < 0 Then
                .SelectedIndex = 2
            ElseIf mModel.Priority > 0 Then
                .SelectedIndex = 0
            Else
                .SelectedIndex = 1
            End If
        End With
    End Sub

    Private Sub LoadSubPriority()
        With Me.cboSubPriority
            .Items.Clear()
            .Items.Add("00 Low")
            ' Items 1–49 and 51–98 are plain two-digit labels between the three named ones, so
            ' each item's index equals its value.
            For i As Integer = 1 To 49
                .Items.Add(i.ToString("00"))
            Next
            .Items.Add("50 Med.")
            For i As Integer = 51 To 98
                .Items.Add(i.ToString("00"))
            Next
            .Items.Add("99 High")

            ' Values outside 0–99 select index 50, "50 Med.".
            If mModel.SubPriority < 0 OrElse mModel.SubPriority > 99 Then
                .SelectedIndex = 50
            Else
                .SelectedIndex = mModel.SubPriority
            End If
        End With
    End Sub

    Private Sub btnStartDate_Click(sender As Object, e As EventArgs) Handles btnStartDate.Click
        If mbIsModelSetup = False Then
            Exit Sub
        End If

        Using dp As New CalDatePickerForm

            ' A fixed 1799 date is passed as the third argument, where the due-date button passes
            ' the current start date. The value is written back only when the picker reports a
            ' valid selection.
            dp.SetupForm(dtpStartDate.Value, "Start Date", #1/1/1799#)
            dp.ShowDialog(Me)

            If dp.IsSelectedValid = True Then
                dtpStartDate.Value = dp.SelectedDate
            End If

        End Using

    End Sub

    Private Sub btnEndDate_Click(sender As Object, e As EventArgs) Handles btnDueDate.Click

        If mbIsModelSetup = False Then
            Exit Sub
        End If

        Using dp As New CalDatePickerForm

            ' The start picker's current value goes in as the third argument.
            dp.SetupForm(dtpDueDate.Value, "Due Date", dtpStartDate.Value)
            dp.ShowDialog(Me)

            If dp.IsSelectedValid = True Then
                dtpDueDate.Value = dp.SelectedDate
            End If

        End Using

    End Sub

    Private Sub chkDueDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkDueDate.CheckedChanged
        If mbIsModelSetup = False Then
            Exit Sub
        End If

        ShowDueDate(chkDueDate.Checked)

    End Sub

    Private Sub ShowDueDate(isVisible As Boolean)
        If isVisible = True Then
            dtpDueDate.Visible = True
            btnDueDate.Visible = True
            txtNoDueDate.Visible = False
        Else
            ' The placeholder box is moved onto the picker and made as wide as the picker plus its
            ' button, so it fills their space.
            txtNoDueDate.Left = dtpDueDate.Left
            txtNoDueDate.Top = dtpDueDate.Top
            txtNoDueDate.Width = dtpDueDate.Width + btnDueDate.Width

            dtpDueDate.Visible = False
            btnDueDate.Visible = False
            txtNoDueDate.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The first user whose UserID matches AssignedToUid is selected, and any later matches are
    ''' ignored. If none match, the first entry is chosen.
    ''' </summary>
    Private Sub LoadAssignTo()

        'init cbo asignto contents
        Dim defaultIndex As Integer = -1
        cboAssign.Items.Clear()

        For Each n As FormModels.UserNameItem In mModel.UserNames
            If defaultIndex < 0 AndAlso n.UserID.Equals(mModel.AssignedToUid) Then
                ' Read before the Add, so this equals the index the new item will get.
                defaultIndex = cboAssign.Items.Count
            End If

            cboAssign.Items.Add(New AccListBoxItem(n.FormatUserName(), n.UserID))
        Next

        If defaultIndex < 0 Then
            defaultIndex = 0
        End If

        'select the default index
        cboAssign.SelectedIndex = defaultIndex

    End Sub



End Class
End Namespace
