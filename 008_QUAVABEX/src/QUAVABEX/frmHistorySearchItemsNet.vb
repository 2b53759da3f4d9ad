' Shows a list of saved history search entries in two list boxes, one in reverse of the supplied
' order and one in the supplied order, and lets the user pick one entry, remove one, or remove
' all. SetupForm stores the caller's list and calls LoadLists, which builds the display text and a
' key array that each list entry points into through its ItemData. The buttons read the current
' choice through SelectedKey, put the chosen key in sSelectedKey and hide the form. An empty
' sSelectedKey means nothing was chosen. Removals change the caller's own list object, so they
' last after the form closes.
Namespace QUAVABEX
Public Class frmHistorySearchItemsNet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Next free slot in msKey, and the upper bound SelectedKey checks an ItemData value against.
    ''' </summary>
    Dim mlCount As Integer
    ''' <summary>
    ''' Keys of the search items, indexed by the ItemData value in the list entries. Both list boxes
    ''' use the same index for an item.
    ''' </summary>
    Dim msKey() As String

    ''' <summary>
    ''' Result the caller reads after the form hides. It is empty after Cancel, after Clear All, or
    ''' after the last item is removed.
    ''' </summary>
    Public sSelectedKey As String

    Private mHistorySearchItems As List(Of AccPBHistorySearchItem)

    Public Sub SetupForm(ByRef uHistorySearchItems As List(Of AccPBHistorySearchItem))

        On Error Resume Next

        Me.Icon = My.Resources.ico101

        mHistorySearchItems = uHistorySearchItems

        LoadLists()

    End Sub

    Private Sub LoadLists()

        On Error Resume Next

        Dim sData As String

        lstByDate.Items.Clear()
        lstByName.Items.Clear()

        For Each oSearchItem As AccPBHistorySearchItem In mHistorySearchItems
            With oSearchItem
                sData = .FolderName & ": " & .Description
                ' With an 80-character folder and description, only the first 60 characters are
                ' kept, and the date is still appended in full.
                If sData.Length > 60 Then
                    ' avoid problem with long lines in list
                    sData = sData.Substring(0, 60)
                End If
                sData = sData & " (" & .SearchDate.ToString & ")"
                ReDim Preserve msKey(mlCount)
                msKey(mlCount) = .Key
                ' Inserting at the top reverses the order in lstByDate. lstByName keeps the
                ' supplied order, and both lists carry the same msKey index.
                lstByDate.Items.Insert(0, New AccListBoxItem(sData, mlCount))
                lstByName.Items.Add(New AccListBoxItem(sData, mlCount))
                mlCount = mlCount + 1
            End With
        Next

        ' When there are no items, these assignments raise errors, and On Error Resume Next
        ' continues with nothing selected.
        lstByDate.SelectedIndex = 0
        lstByName.SelectedIndex = 0

        ' Which list is visible decides which selection SelectedKey reads.
        If optSort0.Checked = True Then
            lstByDate.Visible = True
            lstByName.Visible = False
        Else
            lstByDate.Visible = False
            lstByName.Visible = True
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error Resume Next

        sSelectedKey = ""
        Me.Hide()

    End Sub

    Private Sub cmdSearch_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click

        On Error Resume Next

        Dim sKey As String

        If lstByDate.Visible Then
            lstByDate.Focus()
        Else
            lstByName.Focus()
        End If

        sKey = SelectedKey()

        If sKey <> "" Then

            sSelectedKey = sKey
            Me.Hide()

        Else
            MAIN1.oaMsgBox(Me, "You must select an item in the list.", "")
        End If

    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click

        On Error Resume Next

        Dim sKey As String

        If lstByDate.Visible Then
            lstByDate.Focus()
        Else
            lstByName.Focus()
        End If

        sKey = SelectedKey()

        If sKey <> "" Then

            ' When the removal leaves the list empty, the form hides with no key instead of
            ' showing empty lists.
            If MAIN1.oaMsgBoxYesNo(Me, "Remove the item from the list?", "", False, False) Then
                RemoveSearchItem(sKey)
                If mHistorySearchItems.Count > 0 Then
                    LoadLists()
                Else
                    sSelectedKey = ""
                    Me.Hide()
                End If
            End If

        Else
            MAIN1.oaMsgBox(Me, "You must select an item in the list.", "")
        End If

    End Sub

    Private Sub RemoveSearchItem(ByVal sKey As String)

        If String.IsNullOrWhiteSpace(sKey) = False Then

            ' Find returns the first item whose key matches, so a key that appears more than once
            ' loses one entry per click.
            Dim oItemToRemove As AccPBHistorySearchItem = mHistorySearchItems.Find(Function(p) p.Key = sKey)

            If oItemToRemove IsNot Nothing Then

                mHistorySearchItems.Remove(oItemToRemove)

            End If

        End If

    End Sub

    Private Sub cmdClearAll_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click

        On Error Resume Next

        If MAIN1.oaMsgBoxYesNo(Me, "Remove ALL items from the list?", "", False, False) Then
            ' This empties the caller's own list, not a copy of it.
            mHistorySearchItems.Clear()
            sSelectedKey = ""
            Me.Hide()
        Else
            If lstByDate.Visible Then
                lstByDate.Focus()
            Else
                lstByName.Focus()
            End If
        End If

    End Sub

    Private Function SelectedKey() As String

        On Error Resume Next

        Dim lP As Integer
        Dim oLBI As AccListBoxItem
        Dim oList As ListBox

        SelectedKey = ""

        If lstByDate.Visible = True Then
            oList = lstByDate
        Else
            oList = lstByName
        End If

        ' This rejects the case where nothing is selected (index -1).
        If oList.SelectedIndex >= 0 AndAlso oList.SelectedIndex < oList.Items.Count Then

            oLBI = CType(oList.SelectedItem, AccListBoxItem)
            lP = oLBI.ItemData
            ' With three items loaded, mlCount is 3, so only ItemData values 0 to 2 are mapped to
            ' a key.
            If lP >= 0 AndAlso lP < mlCount Then
                SelectedKey = msKey(lP)
            End If

        End If

    End Function

    Private Sub optSort0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSort0.CheckedChanged
        ' CheckedChanged fires both for the option that loses the check and for the one that gains
        ' it. Testing Checked makes DoOptSort run only once per switch.
        If optSort0.Checked Then
            DoOptSort()
        End If
    End Sub

    Private Sub optSort1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSort1.CheckedChanged
        If optSort1.Checked Then
            DoOptSort()
        End If
    End Sub

    Private Sub DoOptSort()

        On Error Resume Next

        If optSort0.Checked Then
            lstByDate.Visible = True
            lstByName.Visible = False
            lstByDate.Focus()
        Else
            lstByDate.Visible = False
            lstByName.Visible = True
            lstByName.Focus()
        End If

    End Sub

End Class
End Namespace
