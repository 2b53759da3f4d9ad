' Shows a folder's name, its creation and edit info, and per-user access in a dialog, and collects
' the user's changes into public properties. SetupForm must be called first with the folder model.
' It fills the labels and three checked user lists, and it keeps the model for later comparison.
' Save runs CopyFromForm, which reads the name and checked users back out and sets UpdatedName and
' UpdatedAccess by comparing them against the kept model. The three lists hold the same users at
' the same indexes, and the list handlers use this to uncheck a user in the other two lists.
Namespace QUAVABEX
Public Class frmFolderPrivatePropsNet
    Public Property UpdatedName As Boolean
    Public Property UpdatedAccess As Boolean
    Public Property FolderName As String
    Public Property AccessFullUserIDs As List(Of String)
    Public Property AccessEditLinksOnlyUserIDs As List(Of String)
    Public Property AccessReadOnlyUserIDs As List(Of String)

    Private mModel As DorvaZa.Folder.MyFolderEditGetResult

    Public Sub SetupForm(ByVal model As DorvaZa.Folder.MyFolderEditGetResult)
        ' Both change flags are reset so values from an earlier call do not carry over.
        UpdatedName = False
        UpdatedAccess = False
        Me.Icon = My.Resources.ico101

        mModel = model

        With mModel
            If Not .CanEdit Then
                ' Without edit rights the access tab is removed, so the access lists are never
                ' filled or shown.
                TabControl1.TabPages.Remove(TabPageAccessPrivate)
            End If

            lblName.Text = .Name
            cmdEditName.Visible = .CanEdit

            'CREATE INFO
            lblCreateDate.Text = ""
            lblEditDate.Text = ""
            ' Both labels start empty. A date in the year 2000 or earlier is treated as not set
            ' and its label stays empty, and the edit date is only shown when a creation date is.
            Dim dt As DateTime = .CreateUTCDate
            If dt.Year > 2000 Then
                dt = .CreateUTCDate
                dt = dt.ToLocalTime
                Dim timestr As String = dt.ToString("hh:mm tt")
                ' The 12-hour format pads the hour, so "09:05 PM" loses its leading zero and
                ' becomes "9:05 PM".
                If timestr.StartsWith("0") Then timestr = timestr.Substring(1)
                lblCreateDate.Text = dt.ToString("D") & " at " & timestr & Environment.NewLine & "by " & gUserCache.GetFirstLast(.CreateUid)

                'EDIT INFO
                dt = .EditUTCDate
                If dt.Year > 2000 Then
                    dt = .EditUTCDate
                    dt = dt.ToLocalTime
                    timestr = dt.ToString("hh:mm tt")
                    If timestr.StartsWith("0") Then timestr = timestr.Substring(1)
                    lblEditDate.Text = dt.ToString("D") & " at " & timestr & Environment.NewLine & "by " & gUserCache.GetFirstLast(.EditUid)
                End If
            End If
            ' The caption beside each date label is hidden when no date was written into that
            ' label.
            If lblCreateDate.Text.Length = 0 Then lblCreateDate2.Visible = False
            If lblEditDate.Text.Length = 0 Then lblEditDate2.Visible = False

            If .CanEdit Then

                'fill lists 'share access 
                lstFullAccessUsers.Items.Clear()
                lstEditOnlyUsers.Items.Clear()
                lstReadOnlyUsers.Items.Clear()

                ' Every enabled cached user is added to all three lists in the same order, so one
                ' index names the same user in each list; the selection handlers below rely on
                ' this.
                For Each item As AccNetCacheUser In gUserCache
                    If Not item.IsDisabled Then
                        Dim index As Integer = lstFullAccessUsers.Items.Add(New AccListBoxItem(item.GetFirstLast(False), item.UserID))
                        Dim index2 As Integer = lstEditOnlyUsers.Items.Add(New AccListBoxItem(item.GetFirstLast(False), item.UserID))
                        Dim index3 As Integer = lstReadOnlyUsers.Items.Add(New AccListBoxItem(item.GetFirstLast(False), item.UserID))
                        ' Precedence is full, then edit-links-only, then read-only, so a user
                        ' found in several of the model's lists is checked only in the first. The
                        ' ?. makes a Nothing list count as not found.
                        If .AccessFullUserIDs?.Find(Function(p) p = item.UserID) IsNot Nothing Then
                            lstFullAccessUsers.SetItemChecked(index, True)
                        ElseIf .AccessEditLinksOnlyUserIDs?.Find(Function(p) p = item.UserID) IsNot Nothing Then
                            lstEditOnlyUsers.SetItemChecked(index2, True)
                        Else
                            If .AccessReadOnlyUserIDs?.Find(Function(p) p = item.UserID) IsNot Nothing Then
                                lstReadOnlyUsers.SetItemChecked(index3, True)
                            End If
                        End If
                    End If
                Next

            End If

            ' In the read-only view Save is hidden and Cancel moves to Save's position.
            If Not .CanEdit Then
                cmdSave.Visible = False
                cmdCancel.Visible = True
                cmdCancel.Top = cmdSave.Top
            End If
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        ' Clearing the flags leaves the form reporting no change, even if the name label was
        ' edited.
        UpdatedName = False
        UpdatedAccess = False
        Me.Hide()
    End Sub

    Private Sub cmdEditName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditName.Click
        On Error Resume Next
        'EDIT NAME
        Dim origName = lblName.Text
        Dim newName As String = ""

        ' A name edit only changes the label, and nothing is stored until Save runs CopyFromForm.
        ' A blank entry after trimming is refused and the label keeps its old text, and a False
        ' result from the input box also leaves it unchanged.
        If InBoxNew("", "Enter a new name:", origName, 100, newName, Nothing, False) Then
            newName = newName.Trim
            If newName.Length = 0 Then
                oaMsgBox(Me, "You must enter a value to make the change.", "")
                Exit Sub
            Else
                lblName.Text = newName
            End If
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        ' The form hides only when CopyFromForm succeeds. On an exception CopyFromForm has already
        ' shown the message and the form stays open.
        If CopyFromForm() Then
            Me.Hide()
        End If
    End Sub

    Private Function CopyFromForm() As Boolean
        Try

            UpdatedName = False
            UpdatedAccess = False
            FolderName = lblName.Text.Trim
            ' The trimmed label text is compared with the model's name, so surrounding spaces
            ' alone do not count as a rename.
            If mModel.Name <> FolderName Then UpdatedName = True

            'ACCESS
            AccessFullUserIDs = Nothing
            ' Each output list is Nothing rather than empty when no user is checked, and
            ' CompareIDLists treats both alike.
            If lstFullAccessUsers.CheckedItems.Count > 0 Then
                AccessFullUserIDs = New List(Of String)
                For Each item In lstFullAccessUsers.CheckedItems
                    AccessFullUserIDs.Add(CType(item, AccListBoxItem).ItemKey)
                Next
            End If

            AccessEditLinksOnlyUserIDs = Nothing
            If lstEditOnlyUsers.CheckedItems.Count > 0 Then
                AccessEditLinksOnlyUserIDs = New List(Of String)
                For Each item In lstEditOnlyUsers.CheckedItems
                    AccessEditLinksOnlyUserIDs.Add(CType(item, AccListBoxItem).ItemKey)
                Next
            End If

            AccessReadOnlyUserIDs = Nothing
            If lstReadOnlyUsers.CheckedItems.Count > 0 Then
                AccessReadOnlyUserIDs = New List(Of String)
                For Each item In lstReadOnlyUsers.CheckedItems
                    AccessReadOnlyUserIDs.Add(CType(item, AccListBoxItem).ItemKey)
                Next
            End If

            ' CompareIDLists returns True when the lists differ, and each later comparison runs
            ' only while no difference has been found.
            UpdatedAccess = CompareIDLists(mModel.AccessFullUserIDs, AccessFullUserIDs)
            If Not UpdatedAccess Then UpdatedAccess = CompareIDLists(mModel.AccessEditLinksOnlyUserIDs, AccessEditLinksOnlyUserIDs)
            If Not UpdatedAccess Then UpdatedAccess = CompareIDLists(mModel.AccessReadOnlyUserIDs, AccessReadOnlyUserIDs)

            Return True
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the lists differ as collections of IDs and False when they match. Nothing
    ''' and an empty list both count as zero. With equal counts, each ids1 entry is looked up in
    ''' ids2, so order is ignored: {a,b} against {b,a} gives False, and {a,b} against {a,c} gives
    ''' True at b. Duplicates are not told apart, so {a,a} against {a,b} gives False.
    ''' </summary>
    Private Function CompareIDLists(ids1 As List(Of String), ids2 As List(Of String)) As Boolean
        Dim count1 As Integer
        Dim count2 As Integer

        ' For a Nothing list ids1?.Count > 0 yields Nothing, which If treats as False, so the
        ' count stays 0.
        If ids1?.Count > 0 Then count1 = ids1.Count
        If ids2?.Count > 0 Then count2 = ids2.Count

        If count1 > 0 Then
            If count1 = count2 Then

                For Each id In ids1
                    If ids2.Find(Function(p) p = id) Is Nothing Then
                        Return True
                    End If
                Next

            Else
                Return True
            End If
        ElseIf count2 > 0 Then
            Return True
        End If
        Return False
    End Function

    Private Sub lstFullAccessUsers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFullAccessUsers.SelectedIndexChanged
        On Error Resume Next
        With lstFullAccessUsers
            ' This runs on a selection change. When the selected user is checked here, the same
            ' index is unchecked in the edit-only and read-only lists, which works because all
            ' three lists share one user order.
            If .SelectedIndex >= 0 AndAlso .SelectedIndex < .Items.Count Then
                If .GetItemChecked(.SelectedIndex) Then
                    lstEditOnlyUsers.SetItemChecked(.SelectedIndex, False)
                    lstReadOnlyUsers.SetItemChecked(.SelectedIndex, False)
                End If
            End If
        End With
    End Sub

    Private Sub lstEditOnlyUsers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstEditOnlyUsers.SelectedIndexChanged
        On Error Resume Next
        With lstEditOnlyUsers
            If .SelectedIndex >= 0 AndAlso .SelectedIndex < .Items.Count Then
                ' When the selected user is checked here, that user's full and read-only checks
                ' are cleared; unchecking changes nothing else.
                If .GetItemChecked(.SelectedIndex) Then
                    lstFullAccessUsers.SetItemChecked(.SelectedIndex, False)
                    lstReadOnlyUsers.SetItemChecked(.SelectedIndex, False)
                End If
            End If
        End With
    End Sub

    Private Sub lstReadOnlyUsers_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstReadOnlyUsers.SelectedIndexChanged
        On Error Resume Next
        With lstReadOnlyUsers
            If .SelectedIndex >= 0 AndAlso .SelectedIndex < .Items.Count Then
                ' When the selected user is checked here, that user's full and edit-only checks
                ' are cleared, so read-only never coexists with another level set through the
                ' lists.
                If .GetItemChecked(.SelectedIndex) Then
                    lstFullAccessUsers.SetItemChecked(.SelectedIndex, False)
                    lstEditOnlyUsers.SetItemChecked(.SelectedIndex, False)
                End If
            End If
        End With
    End Sub

End Class
End Namespace
