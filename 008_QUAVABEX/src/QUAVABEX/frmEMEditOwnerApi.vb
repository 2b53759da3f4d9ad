' Lets the user pick an owner from a caller-supplied user list. The caller must call SetupForm
' first. It stores the list and fills the list box, preselecting the given owner. OK records the
' chosen row's key and display text, and sets Saved only when that key passes the "B" GUID check.
' Cancel hides the form with Saved false. Failures come back as integer codes with text in
' ErrorDescription rather than as exceptions.
Imports System
Imports System.Windows.Forms
Imports DorvaZa.UserName

Namespace QUAVABEX
Public Class frmEMEditOwnerApi

  Private msErrorDescription As String
  Private mbSaved As Boolean
  Private msSavedOwnerUid As String
  Private msSavedOwnerUserName As String
  Private mbShowOnlyActiveUsers As Boolean
  Dim mUsers As List(Of UserNameItem)

  Public ReadOnly Property ErrorDescription As String
    Get
      ' Replaces an unset value with an empty string, so callers never receive Nothing.
      If msErrorDescription Is Nothing Then msErrorDescription = ""
      Return msErrorDescription
    End Get
  End Property

  Public ReadOnly Property Saved As Boolean
    Get
      Return mbSaved
    End Get
  End Property

  Public ReadOnly Property SavedOwnerUid As String
    Get
      Return msSavedOwnerUid
    End Get
  End Property

  Public ReadOnly Property SavedOwnerUserName As String
    Get
      Return msSavedOwnerUserName
    End Get
  End Property

  ''' <summary>
  ''' Returns 0 on success, -100 for a Nothing list, -101 for an empty list and -166 on any
  ''' exception. Because result starts at 0, myLoadUsers runs only when the list was accepted.
  ''' </summary>
  Public Function SetupForm(ByVal sOwnerUid As String,
                            ByVal uUsers As List(Of UserNameItem),
                            Optional bShowOnlyActiveUsers As Boolean = False) As Integer
    Try
      Dim result As Integer

      msErrorDescription = ""
      mbSaved = False
      msSavedOwnerUid = ""
      mbShowOnlyActiveUsers = bShowOnlyActiveUsers

      Me.Icon = My.Resources.ico101

      If uUsers Is Nothing Then
        result = -100
        msErrorDescription = "uUsers is not set."

      ElseIf uUsers.Count = 0 Then
        result = -101
        msErrorDescription = "uUsers is not loaded."

      Else
        ' Keeps the list so later reloads from the checkbox can rebuild the box from it.
        mUsers = uUsers
      End If

      If result = 0 Then result = myLoadUsers(sOwnerUid)

      Return result

    Catch ex As Exception
      msErrorDescription = "Error in myEditOwner: " & ex.ToString
      Return -166


    End Try
  End Function

  Private Function myLoadUsers(ByVal sDefaultOwnerUid As String) As Integer
    Try
      Dim bAdd As Boolean
      Dim bShowDisabledUsers As Boolean
      Dim bFoundDefault As Boolean
      Dim i As Integer

      msErrorDescription = ""

      ' An invalid or empty uid falls back to the selected row's key, so a reload keeps the
      ' current selection.
      If Not AccGuidHelper.IsValidGuid(sDefaultOwnerUid, "B") Then
        If lstUsers.SelectedItem IsNot Nothing Then
          sDefaultOwnerUid = CType(lstUsers.SelectedItem, AccListBoxItem).ItemKey
        End If
      End If

      chkDisabled.Visible = Not mbShowOnlyActiveUsers
      bShowDisabledUsers = Not mbShowOnlyActiveUsers AndAlso chkDisabled.Checked
      bFoundDefault = False
      lstUsers.Items.Clear()
      For Each userItem As UserNameItem In mUsers
        bAdd = False
        ' The default owner is listed even when disabled. For example, a disabled current owner
        ' still appears with the checkbox unticked.
        If userItem.UserID = sDefaultOwnerUid Then
          bAdd = True
          bFoundDefault = True
        ElseIf bShowDisabledUsers OrElse Not userItem.IsDisabled Then
          bAdd = True
        End If
        If bAdd Then
          lstUsers.Items.Add(New AccListBoxItem(ApiUserNameItem.FormatName(userItem), userItem.UserID))
        End If
      Next

      If lstUsers.Items.Count > 0 Then
        ' Selects the default owner's row when it was found, otherwise row 0.
        If bFoundDefault Then
          For i = 0 To lstUsers.Items.Count - 1
            If CType(lstUsers.Items(i), AccListBoxItem).ItemKey = sDefaultOwnerUid Then
              lstUsers.SelectedIndex = i
              Exit For
            End If
          Next
        Else
          lstUsers.SelectedIndex = 0
        End If
      End If

      Return 0

    Catch ex As Exception
      msErrorDescription = "Error in myLoadUsers: " & ex.ToString
      Return -166

    End Try
  End Function

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    mbSaved = False
    Me.Hide()
  End Sub

  Private Sub chkDisabled_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisabled.CheckedChanged
    ' Passing an empty uid makes myLoadUsers reuse the current selection as the default.
    If myLoadUsers("") <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
  End Sub

  Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
    Try
      mbSaved = False
      If lstUsers.SelectedItem IsNot Nothing Then

        With CType(lstUsers.SelectedItem, AccListBoxItem)
          msSavedOwnerUid = .ItemKey
          msSavedOwnerUserName = .ItemString
        End With

        ' A row whose key fails the GUID check leaves Saved false and keeps the dialog open.
        If AccGuidHelper.IsValidGuid(msSavedOwnerUid, "B") Then
          mbSaved = True
          Me.Close()

        Else
          MAIN1.oaMsgBox(Me, "Please select an item from the list.", "")
        End If
      End If

    Catch ex As Exception
      MAIN1.oaMsgBox(Me, ex.ToString, "")
    End Try
  End Sub

End Class
End Namespace
