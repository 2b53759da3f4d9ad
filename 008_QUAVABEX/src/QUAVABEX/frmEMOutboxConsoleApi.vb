' Shows outbox groups in a list view and lets users of the QUAVABEXWelnoza type abort a group or
' resume its sending. SetupForm fetches the groups into mOutboxGroupList with myLoadItems, then
' myLoadList rebuilds the columns and rows from that cached list. Refresh, Abort and Resume each
' fetch again and rebuild the rows, keeping the chosen group selected through its OutboxGroupID
' row key. Each click handler shows msErrorDescription in a message box when its worker returns
' non-zero, then returns focus to the list.
Imports QUAVABEX.ApiEmailService
Imports DorvaZa.EOutboxGroup

Namespace QUAVABEX
''' <summary>
''' Lists outbox groups and lets users with the QUAVABEXWelnoza user type abort a group or resume
''' its sending. Methods return 0 on success or a negative code, with the reason left in
''' ErrorDescription.
''' </summary>
Public Class frmEMOutboxConsoleApi

#Region "Declarations"
    ''' <summary>
    ''' Holds the message of the most recent failure and is shared by every method. SetupForm and
    ''' myLoadList clear it first; the Abort and Resume paths overwrite it only when a check fails.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Cached result of the last fetch. Abort and Resume look up the selected row here by
    ''' OutboxGroupID, so it must be loaded before either runs.
    ''' </summary>
    Private mOutboxGroupList As List(Of ConsoleItem)
    ''' <summary>
    ''' Year-first, zero-padded fields make the text order match the date order, which the sort on
    ''' the creation column relies on.
    ''' </summary>
    Private Const mSortableDateFormat As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>
    ''' Used as the upper bound when declaring the row and column arrays and as the count passed to
    ''' SetColumns. Cells 0 through 10 are filled in the same order as the headers in
    ''' mySetListColumns.
    ''' </summary>
    Private Const mcColumnCount As Integer = 11

    Public ReadOnly Property ErrorDescription() As String
        Get
            ' Turns Nothing into an empty string, so callers never receive Nothing.
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property
#End Region

    Public Function SetupForm() As Integer
        msErrorDescription = ""
        Try
            Icon = My.Resources.ico101

            ' Users without this type lose the Abort and Resume buttons and their separators. Each
            ' Contains check guards its own removal, so the block can run when some items are
            ' already gone.
            If Not AccLogin4.gCurrentUser.IsUserType_QUAVABEXWelnoza Then
                If Me.ToolStripEdit.Items.Contains(sepAbort) Then ToolStripEdit.Items.Remove(sepAbort)
                If Me.ToolStripEdit.Items.Contains(tsbAbort) Then ToolStripEdit.Items.Remove(tsbAbort)
                If Me.ToolStripEdit.Items.Contains(sepResume) Then ToolStripEdit.Items.Remove(sepResume)
                If Me.ToolStripEdit.Items.Contains(tsbResume) Then ToolStripEdit.Items.Remove(tsbResume)
            End If

            ' The list is built only after a successful fetch. A failed fetch returns its own code
            ' without touching the rows.
            Dim iReturn As Integer = myLoadItems()
            If iReturn = 0 Then iReturn = myLoadList()
            Return iReturn
        Catch ex As Exception
            msErrorDescription = "Unable to setup form part 2: " & ex.ToString
            Return -211
        End Try
    End Function

    Private Function myLoadItems() As Integer
        Try
            ' The whole cache is replaced. A Nothing result is reported as -101, with whatever
            ' text msErrorDescription holds after the call.
            mOutboxGroupList = ApiEOutboxGroupConsole.GetOutboxGroupConsoleAllAsList(msErrorDescription)
            If mOutboxGroupList Is Nothing Then Return -101
            Return 0
        Catch ex As Exception
            msErrorDescription = "Unable load items: " & ex.ToString
            Return -211
        End Try
    End Function

    ''' <summary>
    ''' Converts a stored UTC value to local time for display, or returns blank when the flag is
    ''' False. For example, 14:30 UTC shown at UTC+2 becomes "… 16:30:00".
    ''' </summary>
    Private Function myFormatUTCDate(d As Date, bIsDateValid As Boolean) As String
        If bIsDateValid Then
            Return d.ToLocalTime.ToString(mSortableDateFormat)
        Else
            Return ""
        End If
    End Function

    Private Function myLoadList(Optional sSelectKey As String = "") As Integer
        msErrorDescription = ""
        Try
            Dim bAnyItems As Boolean = False
            Dim bSelectedKeyFound As Boolean = False
            Dim iReturn As Integer = mySetListColumns()
            If iReturn = 0 Then
                ' The null-conditional gives Nothing for a missing list, and the If treats that as
                ' false. So a null or empty list adds no rows, and the buttons below end up
                ' disabled.
                If mOutboxGroupList?.Count > 0 Then
                    ' One buffer is reused for every row. Cells 0 through 10 are written for each
                    ' item before AddRow is called.
                    Dim aRowItems(mcColumnCount) As String
                    lvwItems.BeginLoading()
                    For Each item As ConsoleItem In mOutboxGroupList
                        ' Rows for deleted campaigns are flagged in the first cell so they stay
                        ' visible but stand out.
                        If item.IsDeletedCampaign Then
                            aRowItems(0) = "DELETED: " & item.CampaignName
                        Else
                            aRowItems(0) = item.CampaignName
                        End If

                        ' The creation date is always formatted, while the other dates are shown
                        ' only when their validity flag is set.
                        aRowItems(1) = myFormatUTCDate(item.CreateUTCDate, True)
                        aRowItems(2) = item.Status
                        aRowItems(3) = myFormatUTCDate(item.ReadyUTCDate, item.IsReadyUTCDateValid)
                        aRowItems(4) = myFormatUTCDate(item.SendStartUTCDate, item.IsSendStartUTCDateValid)    'SendStartUTCDate
                        aRowItems(5) = myFormatUTCDate(item.SendRefreshUTCDate, item.IsSendRefreshUTCDateValid)     'SendRefreshUTCDate
                        aRowItems(6) = myFormatUTCDate(item.SendCompleteUTCDate, item.IsSendCompleteUTCDateValid)
                        ' The abort column uses IsAborted as its validity flag, so a group that
                        ' was never aborted shows a blank cell.
                        aRowItems(7) = myFormatUTCDate(item.AbortUTCDate, item.IsAborted)
                        aRowItems(8) = item.CountOutbox.ToString
                        aRowItems(9) = item.CountSent.ToString
                        aRowItems(10) = item.CountFailed.ToString

                        ' Notes whether the group selected before the reload is still present, so
                        ' the selection can be restored after sorting.
                        If item.OutboxGroupID = sSelectKey Then bSelectedKeyFound = True
                        bAnyItems = True

                        ' The row key is the OutboxGroupID. SelectedKey and SelectRow use the same
                        ' key later.
                        iReturn = lvwItems.AddRow(item.OutboxGroupID, aRowItems)
                        ' Stops at the first row that fails. EndLoading still runs after Exit For,
                        ' but the sort, selection and button updates below are skipped.
                        If iReturn <> 0 Then
                            msErrorDescription = "Unable to add the item to the list. " & item.OutboxGroupID
                            Exit For
                        End If
                    Next item
                    lvwItems.EndLoading()
                End If
            End If

            If iReturn = 0 Then
                If bAnyItems Then
                    ' Sorts on column 1, the creation date, which orders correctly only because of
                    ' the sortable text format.
                    lvwItems.SortBy(1, False)
                    ' Restores the previous selection by key. If that group has gone, the first
                    ' row is selected instead.
                    If bSelectedKeyFound Then
                        lvwItems.SelectRow(sSelectKey)
                    Else
                        lvwItems.SelectRow(0)
                    End If
                End If
                ' Abort, Resume and Properties are enabled only when at least one row was added.
                tsbAbort.Enabled = bAnyItems
                tsbResume.Enabled = bAnyItems
                tsbProperties.Enabled = bAnyItems
            End If

            Return iReturn
        Catch ex As Exception
            msErrorDescription = "Unable to load the list: " & ex.ToString
            Return -212
        End Try

    End Function

    ''' <summary>
    ''' Defines the eleven headers and their widths. Every column starts at 130 pixels, then the
    ''' campaign, status and count columns are overridden.
    ''' </summary>
    Private Function mySetListColumns() As Integer
        Try
            Dim sColumns(mcColumnCount) As String
            Dim aiColumnWidths(mcColumnCount) As Integer

            sColumns(0) = "Campaign"
            sColumns(1) = "Outbox Created"
            sColumns(2) = "Status"
            sColumns(3) = "Ready Date"
            sColumns(4) = "Start Date"
            sColumns(5) = "Refresh Date"
            sColumns(6) = "Complete Date"
            sColumns(7) = "Abort Date"
            sColumns(8) = "Count"
            sColumns(9) = "Sent"
            sColumns(10) = "Failed"

            For ii As Integer = 0 To 10
                aiColumnWidths(ii) = 130
            Next ii
            aiColumnWidths(0) = 300
            aiColumnWidths(2) = 80
            aiColumnWidths(8) = 65 'count
            aiColumnWidths(9) = 65 'sent
            aiColumnWidths(10) = 65 'failed

            With lvwItems
                ' Clear runs before the columns are set on every rebuild, including each refresh.
                ' The result of SetColumns becomes the return code.
                .Clear()
                Return .SetColumns(mcColumnCount, sColumns, aiColumnWidths, True)
            End With
        Catch ex As Exception
            msErrorDescription = "Unable to set the list columns: " & ex.ToString
            Return -213
        End Try
    End Function

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        If myRefresh() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub

    Private Function myRefresh() As Integer
        Try
            Dim iReturn As Integer = myLoadItems()
            ' Passes the current selected key so the same group stays selected after the reload.
            If iReturn = 0 Then iReturn = myLoadList(lvwItems.SelectedKey())
            Return iReturn
        Catch ex As Exception
            msErrorDescription = "Error in myRefresh: " & ex.ToString
            Return -632
        End Try
    End Function

    Private Sub tsbAbort_Click(sender As Object, e As EventArgs) Handles tsbAbort.Click
        If myAbort() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Aborts the selected group after a confirmation and a fresh recheck of its state. Returns
    ''' -101 for no permission, -123 for no selection, -124 to -126 for a missing, aborted or
    ''' completed group, or the service or refresh code. Declining any prompt returns 0 with no
    ''' message shown.
    ''' </summary>
    Private Function myAbort() As Integer
        Dim iReturn As Integer = 0
        Try
            Dim bConfirmed As Boolean = False
            If Not AccLogin4.gCurrentUser.IsUserType_QUAVABEXWelnoza Then
                iReturn = -101
                msErrorDescription = "You do not have permission for this feature."
            End If

            Dim sSelectOutboxGroupID As String = ""

            If iReturn = 0 Then
                ' Looks up the selection in the cached list, which may be stale; the fresh checks
                ' come after the reload.
                Dim selItem As ConsoleItem = mOutboxGroupList.Find(Function(p) p.OutboxGroupID = lvwItems.SelectedKey())
                If selItem Is Nothing Then
                    iReturn = -123
                    msErrorDescription = "Please select an item to Abort."
                ElseIf oaMsgBoxYesNo(Me, "Are you sure you want to ABORT the item below?" & Environment.NewLine & Environment.NewLine &
                                    selItem.CampaignName, "ABORT Outbox Group", True, False) Then
                    bConfirmed = True
                    sSelectOutboxGroupID = selItem.OutboxGroupID
                End If
            End If

            ' Declining the first prompt leaves bConfirmed False, so every later step is skipped.
            If iReturn = 0 And bConfirmed Then
                ' Fetches again before judging the group's state. The list is redrawn with the
                ' chosen group selected, so the user sees current values when asked again.
                iReturn = myLoadItems()
                If iReturn = 0 Then iReturn = myLoadList(sSelectOutboxGroupID)
                If iReturn = 0 Then
                    Dim selItem As ConsoleItem = mOutboxGroupList.Find(Function(p) p.OutboxGroupID = sSelectOutboxGroupID)
                    If selItem Is Nothing Then
                        iReturn = -124
                        msErrorDescription = "The Outbox Group no longer exists."
                    ElseIf selItem.IsAborted Then
                        iReturn = -125
                        msErrorDescription = "The Outbox Group has already been aborted."
                    ElseIf selItem.IsSendComplete Then
                        iReturn = -126
                        msErrorDescription = "The Outbox Group is already completed."
                    Else
                        ' A recent refresh suggests sending is in progress. Example: refreshed at
                        ' 12:00 UTC and now 12:07 gives 7 minutes, which asks a second time; at
                        ' 12:15 it would not ask. Saying No here returns 0 silently.
                        Dim ts As TimeSpan = Date.UtcNow.Subtract(selItem.SendRefreshUTCDate)
                        If ts.TotalMinutes < 10 Then
                            bConfirmed = False
                            If oaMsgBoxYesNo(Me, "The Outbox Group appears to be active: the Refresh Date is less than 10 minutes old." & Environment.NewLine & Environment.NewLine &
                                            "Are you sure you want to ABORT the item below?" & Environment.NewLine & Environment.NewLine &
                                            selItem.CampaignName, "ABORT Outbox Group", True, False) Then
                                bConfirmed = True
                            End If
                        End If
                    End If
                End If
            End If

            If iReturn = 0 And bConfirmed Then
                Dim oSendToOutbox As ApiSendToOutbox = New ApiSendToOutbox
                ' Only this call changes the group. On failure its own message replaces the
                ' form's.
                iReturn = oSendToOutbox.AbortOutboxGroup(sSelectOutboxGroupID)
                If iReturn <> 0 Then msErrorDescription = oSendToOutbox.ErrorDescription
            End If

            If iReturn = 0 And bConfirmed Then
                ' Redraws the list to show the new state. A refresh failure becomes the result
                ' even though the abort succeeded.
                iReturn = myRefresh()
            End If
        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myDelete: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub tsbResume_Click(sender As Object, e As EventArgs) Handles tsbResume.Click
        If myResume() <> 0 Then
            oaMsgBox(Me, msErrorDescription, "")
        End If
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Follows the same steps as myAbort but calls ResumeSendEmails, and adds -127 for a group
    ''' still being filled. A refresh less than 10 minutes old is a hard refusal (-128) with no
    ''' override prompt.
    ''' </summary>
    Private Function myResume() As Integer
        Dim iReturn As Integer = 0
        Try
            Dim bConfirmed As Boolean = False
            If Not AccLogin4.gCurrentUser.IsUserType_QUAVABEXWelnoza Then
                iReturn = -101
                msErrorDescription = "You do not have permission for this feature."
            End If

            Dim sSelectOutboxGroupID As String = ""

            If iReturn = 0 Then
                Dim selItem As ConsoleItem = mOutboxGroupList.Find(Function(p) p.OutboxGroupID = lvwItems.SelectedKey())
                If selItem Is Nothing Then
                    iReturn = -123
                    msErrorDescription = "Please select an item."
                ElseIf oaMsgBoxYesNo(Me, "Are you sure you want to Resume Sending for the item below?" & Environment.NewLine & Environment.NewLine &
                                    selItem.CampaignName, "Resume Sending Outbox Group", True, False) Then
                    bConfirmed = True
                    sSelectOutboxGroupID = selItem.OutboxGroupID
                End If
            End If

            If iReturn = 0 And bConfirmed Then
                iReturn = myLoadItems()
                If iReturn = 0 Then iReturn = myLoadList(sSelectOutboxGroupID)
                If iReturn = 0 Then
                    Dim selItem As ConsoleItem = mOutboxGroupList.Find(Function(p) p.OutboxGroupID = sSelectOutboxGroupID)
                    ' Checks run in a fixed order, and only the first failing one is reported.
                    ' Each message suggests Refresh because the list shown may already differ from
                    ' the server.
                    If selItem Is Nothing Then
                        iReturn = -124
                        msErrorDescription = "The Outbox Group does not exist." & Environment.NewLine & Environment.NewLine &
                            "Use 'Refresh' to update the list."
                    ElseIf selItem.IsAborted Then
                        iReturn = -125
                        msErrorDescription = "The Outbox Group has already been aborted." & Environment.NewLine & Environment.NewLine &
                            "Use 'Refresh' to update the list."
                    ElseIf selItem.IsSendComplete Then
                        iReturn = -126
                        msErrorDescription = "The Outbox Group is empty. The send is complete." & Environment.NewLine & Environment.NewLine &
                            "Use 'Refresh' to update the list."
                    ElseIf selItem.IsAddingToOutbox Then
                        iReturn = -127
                        msErrorDescription = "The Outbox Group is still being added to (Status=AddingToInbox)." & Environment.NewLine & Environment.NewLine &
                            "Use 'Refresh' to update the list."
                    Else
                        ' Example: refreshed at 09:55 UTC and now 10:02 gives 7 minutes, so the
                        ' result is -128. At 10:06, 11 minutes have passed and the resume goes
                        ' ahead.
                        Dim ts As TimeSpan = Date.UtcNow.Subtract(selItem.SendRefreshUTCDate)
                        If ts.TotalMinutes < 10 Then
                            iReturn = -128
                            msErrorDescription = "The Outbox Group can't resume sending." & Environment.NewLine & Environment.NewLine &
                                "The Outbox Group appears to be active: the Refresh Date is less than 10 minutes old." & Environment.NewLine & Environment.NewLine &
                                "Use 'Refresh' to update the list."
                        End If
                    End If
                End If
            End If

            If iReturn = 0 And bConfirmed Then
                Dim oSendToOutbox As ApiSendToOutbox = New ApiSendToOutbox
                ' On failure the service's message replaces the form's, and no refresh follows.
                iReturn = oSendToOutbox.ResumeSendEmails(sSelectOutboxGroupID)
                If iReturn <> 0 Then msErrorDescription = oSendToOutbox.ErrorDescription
            End If

            If iReturn = 0 And bConfirmed Then
                iReturn = myRefresh()
            End If
        Catch ex As Exception
            iReturn = -634
            msErrorDescription = "Error in myDelete: " & ex.ToString
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Resizes the form to at most 1400×800, or to fill the working area, when the form first
    ''' loads. Any exception is swallowed, so sizing is best-effort and never blocks loading.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'GetScreenDimensions
            Dim szWorkingArea As Size = My.Computer.Screen.WorkingArea.Size

            ' Adjusts only when the working area is at least as large as the current form in both
            ' dimensions; otherwise the designer size and location are kept.
            If szWorkingArea.Width >= Me.Size.Width Then
                If szWorkingArea.Height >= Me.Size.Height Then
                    Dim szForm As Size = My.Computer.Screen.WorkingArea.Size
                    Dim ptForm As Point = Me.Location

                    ' The wide branch shifts X left by half the growth so the form widens around
                    ' its centre. Example: a 1000-wide form at X=300 moves to X=100 and becomes
                    ' 1400 wide. CInt rounds half to even, so growth of 401 shifts by 200.
                    If szWorkingArea.Width > 1400 Then
                        'screen wide enough.
                        'set width
                        ptForm.X -= CInt((1400 - Me.Size.Width) / 2)
                        szForm.Width = 1400
                    ElseIf szWorkingArea.Width < Me.MinimumSize.Width Then
                        'screen less than minimum
                        'set width
                        ptForm.X = 0
                        szForm.Width = MinimumSize.Width
                    Else
                        'form width not specified
                        'set border at 0
                        ptForm.X = 0
                        szForm.Width = szWorkingArea.Width
                    End If

                    ' Height uses the same rules with an 800 cap: centred growth on tall screens,
                    ' otherwise pinned to the top.
                    If szWorkingArea.Height > 800 Then
                        ptForm.Y -= CInt((800 - Me.Size.Height) / 2)
                        szForm.Height = 800
                    ElseIf szWorkingArea.Height < Me.MinimumSize.Height Then
                        ptForm.Y = 0
                        szForm.Height = MinimumSize.Height
                    Else
                        ptForm.Y = 0
                        szForm.Height = szWorkingArea.Height
                    End If

                    Me.Size = szForm
                    Me.Location = ptForm
                End If
            End If
        Catch ex As Exception
            'no error
        End Try
    End Sub
End Class
End Namespace
