' Lets the user find lists deleted within a chosen number of days and restore one of them. A
' search loads the deleted items into mLists and fills ListBox1 with entries keyed by list ID.
' Restore sends the selected ID to the undelete API after the user confirms, then hides the form.
' Call SetupForm before showing the form, then read Restored after it hides.
Option Explicit On

Imports DorvaZa.Lists

Namespace QUAVABEX
Public Class frmUndeleteList
    ''' <summary>
    ''' Holds the results of the latest search. Each search and SetupForm clear it.
    ''' </summary>
    Private mLists As List(Of DeletedItem)

    ''' <summary>
    ''' Becomes True only after a successful undelete. Cancel, a declined prompt, a permission
    ''' denial or a failure leave it False.
    ''' </summary>
    Public Property Restored As Boolean

    Public Sub SetupForm()
        On Error Resume Next

        Me.Icon = My.Resources.ico101

        Restored = False
        mLists = Nothing
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Restored = False
        Me.Hide()
    End Sub

    Private Sub cmdRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestore.Click
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ListBox1.Focus()

            Restored = False
            Dim listID = SelectedID()

            ' With no selection SelectedID returns "", which fails the GUID check, so nothing is
            ' restored and no prompt appears.
            If AccGuidHelper.IsValidGuidAndNotNullGuid(listID, "B") AndAlso
               MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to restore the selected list?", "", False, False) Then

                Dim errorMessage = ""
                Dim undelRes = ApiListsUndelete.Undelete(listID, True, errorMessage)
                ' A Nothing result means the call failed, and the user sees whatever text Undelete
                ' left in errorMessage.
                If undelRes Is Nothing Then
                    MAIN1.oaMsgBox(Me, errorMessage, "")
                ElseIf undelRes.PermissionDenied Then
                    MAIN1.oaMsgBox(Me, "You don't have permission to restore the list.", "")
                    Me.Hide()
                Else
                    MAIN1.oaMsgBox(Me, "Done", "")
                    Restored = True
                    Me.Hide()
                End If
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Private Function SelectedID() As String
        ' The cast relies on cmdSearch adding only AccListBoxItem entries.
        Return If(ListBox1.SelectedItem Is Nothing,
                "",
                CType(ListBox1.SelectedItem, AccListBoxItem).ItemKey)
    End Function

    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo L1

        Dim ErrStr As String = ""

        ' Disabling the form blocks clicks while the request runs. L0 re-enables it on both the
        ' normal and the error path.
        Me.Enabled = False

        mLists = Nothing

        ListBox1.Items.Clear()
        cmdRestore.Enabled = False

        Dim days = Convert.ToInt32(rbsDays.Value)

        Dim delItems = ApiListsDeletedItems.DeletedItems(days, ErrStr)

        If delItems IsNot Nothing Then
            If delItems.PermissionDenied Then
                ErrStr = "Permission denied"
            Else
                mLists = delItems.Lists

                ' If mLists is Nothing, ?. yields Nothing, the condition is not True, and the "No
                ' deleted lists found." branch runs.
                If mLists?.Count > 0 Then
                    For Each item In mLists
                        ListBox1.Items.Add(New AccListBoxItem(DisplayName(item), item.ListID))
                    Next
                    cmdRestore.Enabled = True
                Else
                    ErrStr = "No deleted lists found."
                End If
            End If
        ElseIf String.IsNullOrWhiteSpace(ErrStr) Then
            ErrStr = "Error getting the deleted lists"
        End If

L0:
        On Error Resume Next
        If ErrStr.Length > 0 Then MAIN1.oaMsgBox(Me, ErrStr, "")

        Me.Enabled = True
        Exit Sub
L1:
        ' For example, error number 13 appears as "(D)".
        ErrStr = "Unable to search the database." & System.Environment.NewLine & Err.Description & " (" & Hex(Err.Number) & ")"
        Resume L0
    End Sub

    Private Function DisplayName(item As DeletedItem) As String
        Dim name As String
        ' Sub-lists hide the folders in between, giving a name like Root\Folder\...\List.
        If item.IsSubList Then
            name = $"{item.RootName}\{item.FolderName}\...\{item.ListName}"
        Else
            name = $"{item.RootName}\{item.FolderName}\{item.ListName}"
        End If

        ' The deleter's name is left out when the current API user did the deleting.
        If item.DeleteUid = ApiCredentials.gApiUid Then
            name &= String.Format(" (deleted {0})", item.DeleteUTCDate.ToLocalTime.ToShortDateString)
        Else
            name &= String.Format(" (deleted {0} by {1})", item.DeleteUTCDate.ToLocalTime.ToShortDateString, item.DeleteUserName)
        End If

        Return name
    End Function
End Class
End Namespace
