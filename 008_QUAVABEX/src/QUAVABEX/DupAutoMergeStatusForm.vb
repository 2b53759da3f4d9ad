' Shows the progress of an automatic duplicate-contact merge. The caller opens it with ShowForm,
' reports counts through SetProgress, lists each success or failure as it goes, and calls Done at
' the end. The Stop button only sets the public bStop flag, which the merging code has to check.
' The user cannot close the window until Done has been called. After that, Close hides the form so
' ShowForm can reuse it.
Namespace QUAVABEX
Public Class DupAutoMergeStatusForm
    Public bStop As Boolean
    Private mShowing As Boolean
    Private mbDone As Boolean

    Public Sub ShowForm(ByVal fParent As Form)
        ' Repeat calls while showing do nothing; mShowing is cleared when the Close button hides the form.
        If mShowing = True Then
            Exit Sub
        End If

        Me.Icon = My.Resources.ico101
        mShowing = True
        bStop = False
        mbDone = False
        lblStopping.Visible = False
        btnStop.Visible = True
        btnClose.Visible = False
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        If Not fParent Is Nothing Then
            Me.Show(fParent)
        Else
            Me.Show()
        End If
        ' Paints the cleared lists and buttons straight away instead of waiting for the message
        ' loop.
        Me.Refresh()
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        bStop = True
        lblStopping.Visible = True
    End Sub

    ''' <summary>
    ''' Clamps the inputs so the text stays consistent; for example, (5, 3, 0) raises iMax to 1 and
    ''' then to 5, and iProcessed to 5, showing "5 of 5 ... 0 failed".
    ''' </summary>
    Public Sub SetProgress(iSuccess As Integer, iProcessed As Integer, iMax As Integer)
        If iSuccess < 0 Then
            iSuccess = 0
        End If
        If iMax < 1 Then
            iMax = 1
        End If
        If iSuccess > iMax Then
            iMax = iSuccess
        End If
        If iProcessed < iSuccess Then
            iProcessed = iSuccess
        End If

        lblStatus.Text = String.Format("{0} of {1} contacts successfully merged, {2} failed", iSuccess, iMax, iProcessed - iSuccess)
    End Sub

    Public Sub AddSuccess(ByVal name As String)
        If (String.IsNullOrWhiteSpace(name)) Then
            Exit Sub
        End If

        ListBox1.Items.Add(name)
    End Sub

    Public Sub AddFail(ByVal name As String, ByVal reason As String)
        If (String.IsNullOrWhiteSpace(name)) Then
            Exit Sub
        End If

        ' The item's position in the list becomes both its numeric id and its text key.
        Dim index As Integer = ListBox2.Items.Count

        ListBox2.Items.Add(New AccListBoxItem(name, index, index.ToString(), reason))
    End Sub

    Public Sub Done()
        mbDone = True
        btnStop.Visible = False
        lblStopping.Visible = False
        btnClose.Visible = True
    End Sub

    Private Sub DupAutoMergeStatusForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The comparison sets Cancel to True while mbDone is False; closes for other reasons pass
        ' through.
        If e.CloseReason = CloseReason.UserClosing Then
            'don't allow user to close window directly.  Stop button or wait for
            'finished.  Only Close button should close it.
            e.Cancel = mbDone = False
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The form is hidden rather than closed, so the same instance can be shown again.
        Me.Hide()
        mShowing = False
    End Sub

    Private Sub btnShowFailReason_Click(sender As Object, e As EventArgs) Handles btnShowFailReason.Click
        ' Any exception, such as a failed cast of the selected item, is swallowed silently.
        Try
            If Not ListBox2.SelectedItem Is Nothing Then
                Dim obj As AccListBoxItem = DirectCast(ListBox2.SelectedItem, AccListBoxItem)
                Dim msg As String

                ' Shows the stored name, a blank line, then the reason passed to AddFail.
                msg = Environment.NewLine + obj.ItemString + Environment.NewLine + Environment.NewLine + obj.ItemDescription
                modMsgBox.ShowMsgBoxSmall(Me, msg, "Fail Reason", False, False)
            Else
                modMsgBox.ShowMsgBoxSmall(Me, Environment.NewLine + "Please select a contact in the list.", "Fail Reason", False, True)
            End If
        Catch
        End Try
    End Sub
End Class
End Namespace
