' Edits a category's name, owner and access level through a CatEditProps model. SetupForm must be
' called first: it keeps the model and fills the labels, owner list and access options, and on
' failure it sets ErrorDescription and returns a negative code. The name button changes only the
' label text. Save runs CopyToModel, which writes differences back into the same model and sets
' Result_DoSave, then hides the form; Cancel only hides it, so the caller reads the model after
' the form is hidden.
Imports QUAVABEX.FormModels
Namespace QUAVABEX
Public Partial Class CatEditPropsForm
	Inherits Form

    Dim mModel As CatEditProps
    Public Property ErrorDescription As String

    'Fills all controls on the Form from the models properties.
    Public Function SetupForm(ByVal model As CatEditProps) As Integer
        ' Returns -101 for a null model and -102 for any exception, with ErrorDescription set; on
        ' success no Return runs, so the Integer default of 0 comes back.
        Try
            If model Is Nothing Then
                Me.ErrorDescription = $"Unable to edit category properties. Model is null."
                Return -101
            End If
            ' Kept in a field because CopyToModel later compares against these starting values and
            ' writes changes into this same object.
            mModel = model
            Me.Icon = My.Resources.ico101

            Me.lblName.Text = mModel.CatName


            Me.lblDetails.Text = "Owned by" & Environment.NewLine _
                & "   " & mModel.OwnerUserName & Environment.NewLine _
                & Environment.NewLine _
                & "Created by" & Environment.NewLine _
                & "   " & mModel.CreateUserName & " on " & mModel.CreateDate.ToShortDateString & " " & mModel.CreateDate.ToShortTimeString & Environment.NewLine _
                & Environment.NewLine _
                & "Edited by" & Environment.NewLine _
                & "   " & mModel.EditUserName & " on " & mModel.EditDate.ToShortDateString & " " & mModel.EditDate.ToShortTimeString

            Me.cmdEditName.Visible = mModel.CanEditCatName

            If mModel.CanEditAccess = False Then
                'This action will enforce the limited access of the "Type" stored in the model.
                'The idea is that you can change the Name without changing access.
                Me.TabControl1.TabPages.Remove(TabPageAccess)
            Else
                For Each nextUser As AccNetCacheUser In gUserCache
                    ' Disabled users are skipped unless they are the current owner, so an owner
                    ' who has since been disabled still appears and can stay selected.
                    If nextUser.IsDisabled = False OrElse nextUser.UserID.Equals(mModel.OwnerUid) = True Then
                        Me.cboOwner.Items.Add(New AccListBoxItem(nextUser.GetFirstLast(True), nextUser.UserID))
                    End If
                Next

                ' Matches on the user ID key, not the display text; if nothing matches, no owner
                ' is selected and CopyToModel keeps the original owner.
                For x = 0 To Me.cboOwner.Items.Count - 1
                    If CType(Me.cboOwner.Items.Item(x), AccListBoxItem).ItemKey.Equals(mModel.OwnerUid) Then
                        Me.cboOwner.SelectedIndex = x
                        Exit For
                    End If
                Next x

                ' The flags are tested in a fixed order, so the first true one wins; when none of
                ' the three is set, optAccess2 is checked, which CopyToModel treats as "everyone".
                If mModel.IsAccessOwner Then
                    optAccess0.Checked = True
                ElseIf mModel.IsAccessOwnerAndProxy Then
                    optAccess1.Checked = True
                ElseIf mModel.IsAccessReadOnly Then
                    optAccess3.Checked = True
                Else
                    optAccess2.Checked = True
                End If
            End If

            If mModel.CanEditCatName = False AndAlso mModel.CanEditAccess = False Then
                'Shift the cancel button up to where the save button is.
                Me.cmdSave.Visible = False
                Me.cmdCancel.Top = Me.cmdSave.Top
            End If

        Catch ex As Exception
            Me.ErrorDescription = $"Unable to setup CalEditPropsForm: {ex.ToString}"
            Return -102
        End Try
    End Function

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        ' Any error is ignored so the form always tries to hide.
        On Error Resume Next
        Me.Hide()
    End Sub

    Private Sub cmdEditName_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEditName.Click
        On Error Resume Next

        Dim myBoxReturn As String = ""
        Dim oldName As String = lblName.Text
        ' Only a True result with non-blank text changes the label; the model itself is not
        ' touched until Save.
        Dim result = InBoxNew("", "Enter a new name:", oldName, 100, myBoxReturn, Nothing, False)

        If result Then
            ' Trimmed before the length test, so input of only spaces counts as empty and is
            ' rejected.
            myBoxReturn = myBoxReturn.Trim
            If myBoxReturn.Length = 0 Then
                oaMsgBox(Me, "You must enter a value to make the change.", "")
            Else
                Me.lblName.Text = myBoxReturn
            End If
        End If

    End Sub

    Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click
        On Error Resume Next
        ' Must run before Hide so the caller sees the updated model and flag once the form is
        ' hidden.
        Me.CopyToModel()
        Me.Hide()
    End Sub

    Private Sub CopyToModel()
        On Error Resume Next

        ' Cleared first so a Save with nothing changed reports no save; each block below sets it
        ' only on a real difference.
        mModel.Result_DoSave = False

        ' Starts as a copy of the current values so that sections the user may not edit compare
        ' equal and stay unchanged.
        Dim newModel = New CatEditProps
        With newModel
            .CatName = mModel.CatName
            .OwnerUid = mModel.OwnerUid
            .IsAccessOwner = mModel.IsAccessOwner
            .IsAccessOwnerAndProxy = mModel.IsAccessOwnerAndProxy
            .IsAccessReadOnly = mModel.IsAccessReadOnly
            .IsAccessEveryone = mModel.IsAccessEveryone
        End With

        If mModel.CanEditCatName = True Then
            newModel.CatName = Me.lblName.Text.Trim
        End If

        If mModel.CanEditAccess = True Then
            If cboOwner.SelectedItem IsNot Nothing Then
                Dim item As AccListBoxItem = CType(cboOwner.SelectedItem, AccListBoxItem)
                newModel.OwnerUid = item.ItemKey
            End If
            ' All four flags are cleared and then exactly one is set by the radio chain, with
            ' "everyone" as the fallback when none of the other three is checked.
            newModel.IsAccessOwner = False
            newModel.IsAccessOwnerAndProxy = False
            newModel.IsAccessReadOnly = False
            newModel.IsAccessEveryone = False
            If optAccess0.Checked Then
                newModel.IsAccessOwner = True
            ElseIf optAccess1.Checked Then
                newModel.IsAccessOwnerAndProxy = True
            ElseIf optAccess3.Checked Then
                newModel.IsAccessReadOnly = True
            Else
                newModel.IsAccessEveryone = True
            End If
        End If

        ' Example: renaming "Work" to "Work " trims to "Work", which equals the old name, so the
        ' name causes no save.
        If Not mModel.CatName = newModel.CatName Then
            mModel.CatName = newModel.CatName
            mModel.Result_DoSave = True
        End If

        If Not mModel.OwnerUid = newModel.OwnerUid Then
            mModel.OwnerUid = newModel.OwnerUid
            mModel.Result_DoSave = True
        End If

        ' A difference in any single flag rewrites all four, so the model keeps one consistent
        ' access choice.
        If Not mModel.IsAccessOwner = newModel.IsAccessOwner OrElse
            Not mModel.IsAccessOwnerAndProxy = newModel.IsAccessOwnerAndProxy OrElse
            Not mModel.IsAccessReadOnly = newModel.IsAccessReadOnly OrElse
            Not mModel.IsAccessEveryone = newModel.IsAccessEveryone Then

            mModel.IsAccessOwner = newModel.IsAccessOwner
            mModel.IsAccessOwnerAndProxy = newModel.IsAccessOwnerAndProxy
            mModel.IsAccessReadOnly = newModel.IsAccessReadOnly
            mModel.IsAccessEveryone = newModel.IsAccessEveryone
            mModel.Result_DoSave = True
        End If

    End Sub
End Class
End Namespace
