' Shows two contact descriptions side by side so the user can pick which one to keep when merging
' duplicates. SetupForm must run first: it stores the model, clears both result flags and fills
' the two text boxes. The keep buttons, or F3 and F5, ask for a yes/no confirmation, then set
' exactly one flag and hide the form. Cancel hides the form with both flags still False. The
' caller reads the choice from the model.
Namespace QUAVABEX
Public Class MergeTwoContactsForm
    '    used to implement Duplicate Contact Merge
    Public ErrorDescription As String


    Private mModel As FormModels.DupMergeContacts

    ''' <summary>
    ''' Returns -102 with ErrorDescription set when the model is Nothing or any step throws.
    ''' Otherwise it falls off the end, so the Integer result is 0.
    ''' </summary>
    Public Function SetupForm(model As FormModels.DupMergeContacts) As Integer
        Try
            ErrorDescription = ""
            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -102
            End If

            Icon = My.Resources.ico101
            mModel = model
            ' Both flags start False so that Cancel, or leaving without choosing, reports that
            ' neither contact was kept.
            mModel.Result_KeepContact1 = False
            mModel.Result_KeepContact2 = False

            txtContact1.Text = mModel.ContactText1
            txtContact2.Text = mModel.ContactText2
        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -102
        End Try
    End Function

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        Hide()
    End Sub

    Private Sub cmdKeep1_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdKeep1.Click
        DoKeep1()
    End Sub

    Private Sub cmdKeep2_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdKeep2.Click
        DoKeep2()
    End Sub

    Private Sub DupMergeContactsForm_KeyUp(Sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        On Error Resume Next
        ' F3 acts like the left keep button and F5 like the right one.
        If e.KeyCode = Keys.F3 Then
            DoKeep1()
        ElseIf e.KeyCode = Keys.F5 Then
            DoKeep2()
        End If

    End Sub

    Private Function MyMsg(onLeft As Boolean) As String
        Dim side = "RIGHT"
        ' True gives LEFT, which matches DoKeep1. False gives RIGHT for DoKeep2.
        If onLeft Then side = "LEFT"
        Return Environment.NewLine &
            String.Format("Are you sure you want to 'Keep' the contact on the {0}?", side) &
            Environment.NewLine &
            Environment.NewLine &
            "IMPORTANT: The 'unkept' contact will be permanently deleted."
    End Function

    Private Sub DoKeep1()
        '        on click for keepING  contact1

        Try
            '        check with user 
            If ShowMsgBoxYesNoSmall(Me, MyMsg(True), "Merge Contacts", False, False, False, False, False) = True Then
                ' The flags change only after the user answers yes. Answering no leaves the form
                ' open and the flags unchanged.
                mModel.Result_KeepContact1 = True
                mModel.Result_KeepContact2 = False

                Hide()
            End If


        Catch
        End Try
    End Sub
    Private Sub DoKeep2()
        '        on click for keepING  contact2

        Try
            '        check with user 
            If ShowMsgBoxYesNoSmall(Me, MyMsg(False), "Merge Contacts", False, False, False, False, False) = True Then
                mModel.Result_KeepContact1 = False
                mModel.Result_KeepContact2 = True

                Hide()
            End If

        Catch
        End Try

    End Sub

End Class
End Namespace
