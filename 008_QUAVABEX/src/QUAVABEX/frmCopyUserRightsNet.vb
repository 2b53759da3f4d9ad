' Shows a dialog for copying one user's rights to other users: the caller picks which groups of
' rights to copy and which users receive them. The caller calls SetupForm with the source user's
' ID and name, then shows the form. Copy or Cancel sets DoCopy and hides the form rather than
' closing it, so the caller can still read the Copy flags and call SaveForm to collect the target
' user IDs. Each user list item stores its index into gUserCache, so the cache must not change
' between SetupForm and SaveForm.
Namespace QUAVABEX
Partial Public Class frmCopyUserRightsNet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only after the user confirms in cmdCopy_Click; SetupForm and Cancel reset it to False.
    ''' </summary>
    Public DoCopy As Boolean
    Public CopyPhoneBook As Boolean
    Public CopyOutlook As Boolean
    Public CopyOwner As Boolean
    Public CopyMarketing As Boolean

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        DoCopy = False
        Me.Hide()

    End Sub

    Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click

        Dim lIndex As Integer

        On Error Resume Next

        If oaMsgBoxYesNo(Me, "Are you sure you want to clear all selections?", "", False, False) Then

            For lIndex = 0 To lstUsers.Items.Count - 1
                lstUsers.SetItemChecked(lIndex, False)
            Next lIndex

        End If

    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click

        On Error Resume Next

        If lstRights.CheckedIndices.Count = 0 Then

            oaMsgBox(Me, "You must select at least one 'Right' from the list.", "")

        ElseIf lstUsers.CheckedIndices.Count = 0 Then

            oaMsgBox(Me, "You must select at least one 'User' from the list.", "")

        Else

            ' These indices follow the order in which SetupForm adds the rights, so reordering the
            ' items there must be mirrored here.
            CopyPhoneBook = lstRights.GetItemChecked(0)
            CopyMarketing = lstRights.GetItemChecked(1)
            CopyOwner = lstRights.GetItemChecked(2)
            CopyOutlook = lstRights.GetItemChecked(3)

            If oaMsgBoxYesNo(Me, "Are you sure you want to replace the existing rights of the selected users?", "", False, False) Then

                DoCopy = True
                ' Hiding keeps the checked lists alive for SaveForm to read afterwards.
                Me.Hide()

            End If

        End If

    End Sub

    Public Sub SetupForm(ByVal sUserID As String, ByVal sUserName As String)

        Dim lIndex As Integer

        On Error Resume Next

        Icon = My.Resources.ico101

        DoCopy = False

        With lstRights
            .Items.Clear()

            .Items.Add("User Level/Phone Book Rights")
            .Items.Add("Marketing")
            .Items.Add("Advanced Owner")
            .Items.Add("Outlook Sync")

            For lIndex = 0 To .Items.Count - 1
                .SetItemChecked(lIndex, True)
            Next lIndex

        End With

        With lstUsers
            .Items.Clear()

            ' gUserCache is read from index 1. Disabled users and the source user are left out,
            ' and each item keeps its cache index as ItemData for SaveForm.
            For lIndex = 1 To gUserCache.Count
                If Not gUserCache(lIndex).IsDisabled Then

                    If gUserCache(lIndex).UserID <> sUserID Then
                        .Items.Add(New AccListBoxItem(gUserCache(lIndex).GetFirstLast(False), lIndex))
                    End If

                End If

            Next lIndex

            .SelectedIndex = 0
        End With

        lblUserName.Text = sUserName

    End Sub

    ''' <summary>
    ''' Grows sUserIDs by one slot per checked user, and lCount ends as the number filled. For
    ''' example, if items 0 and 2 are checked, the array is resized to one slot and then two, and
    ''' lCount becomes 2. If none are checked, lCount is 0 and the array is left as passed.
    ''' </summary>
    Public Sub SaveForm(ByRef sUserIDs() As String, ByRef lCount As Integer)

        Dim lIndex As Integer

        On Error Resume Next

        lCount = 0
        With lstUsers

            For lIndex = 0 To .Items.Count - 1
                If .GetItemChecked(lIndex) Then
                    Dim aListItem As AccListBoxItem = .Items.Item(lIndex)

                    ReDim Preserve sUserIDs(lCount)
                    sUserIDs(lCount) = gUserCache(aListItem.ItemData).UserID
                    lCount = lCount + 1

                End If

            Next lIndex

        End With

    End Sub

End Class
End Namespace
