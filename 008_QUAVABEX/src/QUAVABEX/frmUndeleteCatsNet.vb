' Lets the user list categories deleted within a chosen number of days and restore one, optionally
' with its subcategories. The search handler stores the result in mCats and fills the tree,
' enabling Restore only when categories came back. The restore handler maps the selected node's
' name to an entry in mCats, asks for confirmation and calls the undelete API. Restored becomes
' True only after a successful undelete, so the caller can read it once the form hides.
Imports DorvaZa
Namespace QUAVABEX
Public Class frmUndeleteCatsNet
    ''' <summary>
    ''' ValidSelection matches tree node names against CatID values here, so the tree and this list
    ''' must come from the same search.
    ''' </summary>
    Private mCats As CatCache.DeletedListResult

    Public Sub SetupForm()

        On Error Resume Next

        Me.Icon = My.Resources.ico101

        Me.Restored = False

        ' Clearing the list means nothing can be restored until a new search runs.
        mCats = Nothing

    End Sub

    Private Sub cmdCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Restored = False

        Me.Hide()

    End Sub

    Private Sub cmdRestore_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdRestore.Click

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tvCat.Focus()

            Me.Restored = False

            ' Get the selected node's ID string.
            Dim nID As String = SelectedID()
            Dim oItem As CatCache.DeletedItem = ValidSelection(nID)

            If oItem IsNot Nothing Then

                ' A category that is not itself deleted can only be restored through its
                ' subcategories, so the checkbox is required in that case.
                If oItem.IsDeleted = False AndAlso chkRestoreSub.Checked = False Then

                    oaMsgBox(Me, $"The selected category is not deleted. You must check '{chkRestoreSub.Text}' to restore the sub categories.", "")

                ElseIf oaMsgBoxYesNo(Me, "Are you sure you want to restore the selected category?", "", False, False) Then

                    Dim apiError As String = ""
                    Dim oRes As Cat.UndeleteResult = ApiCatUndelete.Undelete(nID, chkRestoreSub.Checked, apiError)

                    If oRes Is Nothing Then

                        oaMsgBox(Me, apiError, "")

                    ElseIf oRes.PermissionDenied Then

                        oaMsgBox(Me, "You don't have permission to restore the category.", "")

                        Me.Hide()

                    Else

                        oaMsgBox(Me, "Done", "")

                        Me.Restored = True

                        Me.Hide()

                    End If

                End If

            End If

            System.Windows.Forms.Cursor.Current = Cursors.Default

            Exit Sub

        Catch ex As Exception

            oaMsgBox(Me, ex.ToString(), "")

        End Try

    End Sub

    ''' <summary>
    ''' An empty string when nothing is selected makes ValidSelection fail and show its message.
    ''' </summary>
    Private Function SelectedID() As String

        If Me.tvCat.SelectedNode Is Nothing Then
            Return ""
        End If

        Return Me.tvCat.SelectedNode.Name()

    End Function

    Private Function ValidSelection(ByVal sCid As String) As CatCache.DeletedItem

        ' When mCats or CatList is Nothing the comparison yields Nothing, which If treats as
        ' False.
        If mCats?.CatList?.Count() > 0 Then

            Dim oItem As CatCache.DeletedItem = mCats.CatList.Find(Function(p) p.CatID = sCid)

            If oItem IsNot Nothing Then

                Return oItem

            End If

        End If

        oaMsgBox(Me, "You must select a category.", "")

        Return Nothing

    End Function

    Private Sub cmdSearch_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSearch.Click

        On Error GoTo ErrHandler

        Dim sError As String = ""

        cmdRestore.Enabled = False

        Dim nDeletedInLastDays As Integer = System.Convert.ToInt32(rbsDays.Value)

        mCats = ApiCatCacheDeletedList.DeletedList(nDeletedInLastDays, sError)

        If mCats IsNot Nothing Then

            If mCats?.CatList?.Count() > 0 Then

                AccPBTreeViewCatDeleted.LoadTreeviewCatDeletedNet(mCats, Me.tvCat)

                cmdRestore.Enabled = True

            Else

                ' Clearing the tree removes results from an earlier search, while Restore stays
                ' disabled.
                Me.tvCat.Nodes.Clear()

                sError = "No deleted categories found."

            End If

        ElseIf String.IsNullOrWhiteSpace(sError) Then

            sError = "Error getting the deleted categories"

        End If

Cleanup:

        On Error Resume Next

        ' An empty sError means the tree was loaded and there is nothing to report.
        If sError.Length() > 0 Then oaMsgBox(Me, sError, "")

        Exit Sub

ErrHandler:

        ' Hex$ shows the error number in hexadecimal, so error 53 appears as "(35)".
        sError = "Unable to search the database." & vbNewLine _
            & Err.Description & " (" & Hex$(Err.Number) & ")"

        Resume Cleanup

    End Sub

    Public Property Restored As Boolean


End Class
End Namespace
