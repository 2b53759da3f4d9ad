' Implements the main form's view and toolbar behaviour: context menus for the folder trees, the
' A-to-Z tab strip that starts searches, the scroll bar and two radio tabs that drive the shared
' search-result display mSRDisplay, fast-search and dashboard toggles, timed status text and
' message boxes, delayed shutdown and startup timers, and toolbar clicks that hand off to module
' routines. Many handlers read or change mSRDisplay, and the tab strip checks myIsSearching and
' myIsSearchingWithWait before it starts a search. Timers serve as one-shot delays: each Tick
' handler disables its timer first and re-arms it only where it polls. Most handlers swallow
' errors through empty Catch blocks or On Error Resume Next.
Imports QUAVABEX.CYVEVEXControls

Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits Form

#Region " FORM AND VIEW METHODS "

#Region " Context Menu Methods "

    ''' <summary>
    ''' Builds a flat context menu that mirrors the top level of uMainMenu's drop-down: separators
    ''' become new separators, menu items become entries with the same text and image that all route
    ''' to myContextMenuClicked, and other item types are skipped. The new strip reaches the caller
    ''' through the ByRef parameter. On an exception it returns -721 and leaves mContextMainMenu as
    ''' Nothing; on success it falls through and returns the Integer default of 0.
    ''' </summary>
    Private Function myCreateContextMenu(ByRef uContextMenu As ContextMenuStrip, _
                                        ByRef uMainMenu As ToolStripMenuItem) As Integer
        ' mContextMainMenu is cleared before the build and set only after it completes, so a
        ' failure part way through never leaves it pointing at a menu whose mirror was not
        ' finished.
        Try
            'Clear existing context menu
            mContextMainMenu = Nothing
            uContextMenu = New ContextMenuStrip
            With uContextMenu
                .Items.Clear()
                For Each oItem As ToolStripItem In uMainMenu.DropDownItems
                    If TypeOf oItem Is ToolStripSeparator Then
                        .Items.Add(New ToolStripSeparator)
                    ElseIf TypeOf oItem Is ToolStripMenuItem Then
                        ' Sub-items of each entry are not copied; only the first level of
                        ' DropDownItems appears in the context menu.
                        .Items.Add(oItem.Text, oItem.Image, AddressOf myContextMenuClicked)
                    End If
                Next
            End With
            'Set the reference to the main menu
            mContextMainMenu = uMainMenu
        Catch ex As System.Exception
            Return -721
        End Try
    End Function
    ''' <summary>
    ''' Clears the three context-menu folder fields that tvFolders_ShowContextMenu fills, whenever
    ''' the mouse is pressed on mnuFolders.
    ''' </summary>
    Private Sub mnuFolders_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuFolders.MouseDown
        msContentMenuFolderID = ""
        msContentMenuFolderName = ""
        msContentMenuFolderFullName = ""
    End Sub
    Private Sub tvFolders_ShowContextMenu(ByVal sender As Object, ByVal e As QUAVABEX.CYVEVEXControls.TreeViewSelectEventArgs) Handles tvFolders.ShowContextMenu
        Try
            ' The fields are blanked first, so if reading e.Node throws part way through, the
            ' fields that were not yet set stay empty instead of keeping the previous node's
            ' values.
            msContentMenuFolderID = ""
            msContentMenuFolderName = ""
            msContentMenuFolderFullName = ""
            msContentMenuFolderID = e.Node.Name
            msContentMenuFolderName = e.Node.Text
            msContentMenuFolderFullName = e.Node.FullPath
            ' Searches the whole tree, including child nodes, by the node's Name key, then scrolls
            ' to and selects the first match so the right-clicked node becomes the selected one
            ' before the menu opens.
            Dim oNodeArr As TreeNode() = Me.tvFolders.Nodes.Find(e.Node.Name, True)
            If oNodeArr IsNot Nothing AndAlso oNodeArr.Length > 0 Then
                oNodeArr(0).EnsureVisible()
                Me.tvFolders.SelectedNode = oNodeArr(0)
            End If
            myShowContextMenu(Me.mnuFolders, e.X, e.Y)
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the folder tree, this does not open a menu. It selects the right-clicked import node,
    ''' fetches that node's import logs by its Name, and shows the first entry's text in a message
    ''' box titled "Import Log". Nothing is shown when the result is Nothing, permission is denied,
    ''' no entries come back, or the text is blank, and any exception is swallowed.
    ''' </summary>
    Private Sub tvImportFolders_ShowContextMenu(ByVal sender As Object, ByVal e As QUAVABEX.CYVEVEXControls.TreeViewSelectEventArgs) Handles tvImportFolders.ShowContextMenu
        Try
            Dim oNodeArr As TreeNode() = Me.tvImportFolders.Nodes.Find(e.Node.Name, True)
            If oNodeArr IsNot Nothing AndAlso oNodeArr.Length > 0 Then
                oNodeArr(0).EnsureVisible()
                Me.tvImportFolders.SelectedNode = oNodeArr(0)
            End If
            Dim oRes As DorvaZa.BigHeader.GetImportListResult = ApiBigHeader.GetImportLogs(False, e.Node.Name, Nothing)
            If oRes IsNot Nothing Then
                If oRes.PermissionDenied Then
                    oRes = Nothing
                ElseIf oRes.BigHeaders?.Count > 0 Then
                    Dim sData As String = oRes.BigHeaders(0).ItemValue
                    If Not String.IsNullOrWhiteSpace(sData) Then
                        ' Only the text before the "<data>" marker is shown. For example "Imported
                        ' 12 rows <data>..." becomes "Imported 12 rows". When the marker is at
                        ' index 0 or absent, the full text is shown.
                        Dim i As Integer = sData.IndexOf("<data>")
                        If i > 0 Then
                            sData = sData.Substring(0, i).Trim
                        End If
                        modMsgBox.ShowMsgBox(Me, sData, "Import Log", False, False)
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Records where the press happened for TabPic0_MouseUp. While a search is running the Y value
    ''' is stored as 0, which fails MouseUp's TabDownY &gt; 2 test, so a click begun during a search
    ''' never starts another one.
    ''' </summary>
    Private Sub TabPic0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPic0.MouseDown
        Try
            TabPic0.TabDownX = e.X
            If myIsSearching() Then
                TabPic0.TabDownY = 0
            Else
                TabPic0.TabDownY = e.Y
            End If
        Catch
        End Try
    End Sub

    Private mbInTabSearch As Boolean
    ''' <summary>
    ''' A tab counts as clicked only when both press and release fall inside the tab strip's height
    ''' band, above 2 and below TabHeight, and both lie before the end of the same tab. The chosen
    ''' tab becomes active and SearchAtoZTab runs, with True passed for a left-button release.
    ''' </summary>
    Private Sub TabPic0_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPic0.MouseUp
        On Error Resume Next
        Dim lTabX As Integer
        Dim lTabY As Integer
        Dim I As Integer
        lTabX = e.X
        lTabY = e.Y

        With TabPic0
            If .TabDownY > 2 AndAlso .TabDownY < .TabHeight Then
                If lTabY > 2 AndAlso lTabY < .TabHeight Then
                    Dim lTabEnd As Integer
                    ' The loop takes the first tab whose end lies beyond the press X. For example,
                    ' with tabs starting at 0 and 30, each 30 wide: press 10 and release 20 picks
                    ' tab 0 because both are below 30; press 10 and release 40 leaves the loop
                    ' with no change; press 40 and release 10 also exits with no change, because
                    ' the release falls before tab 0's end.
                    For I = 0 To .TabCount - 1
                        lTabEnd = (.TabStart(I) + .TabWidth(I))
                        If .TabDownX < lTabEnd Then
                            If lTabX < lTabEnd Then
                                ' The active tab is switched and redrawn before the busy check
                                ' below, so when a search is refused the new tab still shows as
                                ' active.
                                .TabOld = .TabActive
                                .TabActive = I
                                'After x/y coordinates are checked
                                If .TabOld <> .TabActive Then
                                    .Refresh()
                                End If

                                ' mbInTabSearch guards against a second search starting while one is running.
                                ' The wait pumps messages for up to 500 ms, so other UI events can
                                ' run inside this handler.
                                If mbInTabSearch OrElse myIsSearchingWithWait(500) Then
                                    SetStatusBar("No search was done.  Try again. (3)")
                                    Exit Sub
                                Else
                                    SetStatusBar("")
                                End If
                                Cursor.Current = Cursors.WaitCursor

                                ' On Error Resume Next is in force, so if the search throws,
                                ' execution still reaches the lines that clear mbInTabSearch and restore the
                                ' cursor.
                                mbInTabSearch = True
                                SearchAtoZTab(Me, (e.Button = MouseButtons.Left))
                                mbInTabSearch = False
                                Cursor.Current = Cursors.Default
                                Exit Sub
                            Else
                                ' MOved to second tab
                            End If
                            Exit For
                        ElseIf lTabX < lTabEnd Then
                            Exit For
                        End If
                    Next
                End If
            Else
                'Do nothing
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Returns the entry IDs of the current search result, or a new empty list when the result has
    ''' zero or fewer contacts, so callers always receive a list.
    ''' </summary>
    Public Function CurrentSREidList() As List(Of String)
        If mSRDisplay.CurrentSearchResult.ContactCount <= 0 Then
            Return New List(Of String)
        Else
            Return mSRDisplay.CurrentSearchResult.GetEntryIDListCollection
        End If
    End Function

    Public ReadOnly Property SRDisplay() As AccPBSRDisplay
        Get
            Return mSRDisplay
        End Get
    End Property

#Region " VERTICAL SCROLL BAR "

    ''' <summary>
    ''' Only EndScroll is acted on, so dragging the thumb moves the display once, when the drag
    ''' ends, rather than at every intermediate position.
    ''' </summary>
    Private Sub ALVsb_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ALVsb.Scroll
        Select Case e.Type
            Case ScrollEventType.EndScroll
                ALVsb_Change(e.NewValue)
        End Select
    End Sub

    ''' <summary>
    ''' Moves the result display to the scrolled-to index. A non-empty ALVsb.Tag suppresses the
    ''' move, and a value equal to the current active entry index is ignored.
    ''' </summary>
    Private Sub ALVsb_Change(ByVal newScrollValue As Integer)
        On Error Resume Next
        Dim bWaiting As Boolean
        If ALVsb.Tag.ToString.Length = 0 Then
            Select Case newScrollValue
                Case mSRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                Case Else
                    ' If a caller already set the wait cursor, it is left in place afterwards. It
                    ' is reset to Default only when this method set it. This lets an outer busy
                    ' operation keep its cursor.
                    If Cursor.Current.Equals(Cursors.WaitCursor) Then
                        'DO nothing
                    Else
                        bWaiting = True
                    End If
                    Cursor.Current = Cursors.WaitCursor
                    mSRDisplay.MoveTo(newScrollValue)
                    If bWaiting Then
                        Cursor.Current = Cursors.Default
                    End If
            End Select
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Reports mSRDisplay.IsSearching without waiting. Any error, for example mSRDisplay not yet
    ''' created, is swallowed and the result stays False.
    ''' </summary>
    Public Function myIsSearching() As Boolean
        On Error Resume Next
        'having a wait in here was causing performance problems at listitems.add afterall.
        Dim bReturnValue As Boolean = False
        bReturnValue = mSRDisplay.IsSearching
        Return bReturnValue
    End Function

    ''' <summary>
    ''' Returns False as soon as no search is running. Otherwise it pumps messages with DoEvents and
    ''' polls again until the search ends or iMilliseconds pass, then returns True if a search is
    ''' still running. A value of 0 or less makes it a single immediate check.
    ''' </summary>
    Public Function myIsSearchingWithWait(Optional ByVal iMilliseconds As Integer = 500) As Boolean
        Dim bReturn As Boolean = myIsSearching()
        If bReturn AndAlso iMilliseconds > 0 Then
            Dim dEnd As Date = DateTime.Now.AddMilliseconds(iMilliseconds)
            Do While bReturn AndAlso dEnd > DateTime.Now
                Application.DoEvents()
                bReturn = myIsSearching()
            Loop
        End If
        Return bReturn
    End Function

#Region " SEARCH RESULTS "

    ''' <summary>
    ''' The two radio buttons act as result tabs: the current result's caption goes on whichever one
    ''' is checked, and SetSRPrevious writes the other one. Both do nothing while the form is
    ''' hidden.
    ''' </summary>
    Public Sub SetSRCurrent(ByVal sCaption As String)
        Try
            If Me.Visible Then
                If optSRTab0.Checked Then
                    optSRTab0.Text = sCaption
                Else
                    optSRTab1.Text = sCaption
                End If
            End If
        Catch
        End Try
    End Sub
    Public Sub SetSRPrevious(ByVal sCaption As String)
        Try
            If Me.Visible Then
                If optSRTab1.Checked Then
                    optSRTab0.Text = sCaption
                Else
                    optSRTab1.Text = sCaption
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Marks the checked result tab with normal text colour and a 2-pixel border, and the other
    ''' with grey text and a 1-pixel border.
    ''' </summary>
    Public Sub SetSRColors()
        Try
            If Me.Visible Then
                If optSRTab0.Checked Then
                    optSRTab0.ForeColor = SystemColors.ControlText
                    optSRTab1.ForeColor = SystemColors.GrayText
                    optSRTab0.FlatAppearance.BorderSize = 2
                    optSRTab1.FlatAppearance.BorderSize = 1
                Else
                    optSRTab1.ForeColor = SystemColors.ControlText
                    optSRTab0.ForeColor = SystemColors.GrayText
                    optSRTab1.FlatAppearance.BorderSize = 2
                    optSRTab0.FlatAppearance.BorderSize = 1
                End If
            End If
        Catch
        End Try
    End Sub

#Region " RADIO BUTTONS " 'SEARCH RESULT TABS

    ''' <summary>
    ''' Checking one radio button unchecks the other, so both CheckedChanged handlers fire on a
    ''' switch. Each acts only when its own button became checked, so a switch recolours the tabs,
    ''' activates the result display and focuses panelSR once.
    ''' </summary>
    Private Sub optSRTab0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSRTab0.CheckedChanged
        Try
            If Me.Visible Then
                If optSRTab0.Checked Then
                    SetSRColors()
                    mSRDisplay.ActivateSR2()
                    Me.ActiveControl = panelSR
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub optSRTab1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSRTab1.CheckedChanged
        Try
            If Me.Visible Then
                If optSRTab1.Checked Then
                    SetSRColors()
                    mSRDisplay.ActivateSR2()
                    Me.ActiveControl = panelSR
                End If
            End If
        Catch
        End Try
    End Sub
    Public Sub SetSRDescription(ByVal sNewCaption As String)
        Try
            '--Set the text
            If lblSRDescription.Text <> sNewCaption Then
                lblSRDescription.Text = sNewCaption
            End If
        Catch
        End Try
    End Sub
#End Region

#Region " FAST SEARCH TOGGLE "
    ''' <summary>
    ''' Inverts the stored fast-search setting. The same path is reached from the two toolbar
    ''' buttons, each of which switches to the opposite state.
    ''' </summary>
    Private Sub mnuToggleFastSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToggleFastSearch.Click
        SetFastSearchOption(Not gPBUserSettings.FastSearch)
    End Sub

    ''' <summary>
    ''' Stores the choice in the user settings, turns the result display's size limit on or off to
    ''' match, and shows exactly one of the two indicator buttons, so the visible button always
    ''' reflects the current state.
    ''' </summary>
    Public Sub SetFastSearchOption(ByVal bOn As Boolean)
        Try
            gPBUserSettings.FastSearch = bOn
            If bOn Then
                mSRDisplay.LimitSizeOn()
            Else
                mSRDisplay.LimitSizeOff()
            End If

            tsbFastSearchIsOn.Visible = bOn
            tsbFastSearchIsOff.Visible = Not bOn

        Catch
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' When the dashboard is closed, the reopen button is shown, the dashboard panel is hidden, and
    ''' the splitter's second panel is collapsed. When it is open, all three are reversed.
    ''' </summary>
    Public Sub PositionSR()
        Try
            cmdDashboard.Visible = mPBViewSettings.DashboardIsClosed
            panelDashboard.Visible = Not mPBViewSettings.DashboardIsClosed
            splitDashboardNew.Panel2Collapsed = mPBViewSettings.DashboardIsClosed

        Catch
        End Try
    End Sub

#End Region

#Region " GRACEFUL EXIT "

    'formerly exitMain_Click
    Public Sub SaveSettings()
        ' With Resume Next, each of the three saves is still attempted when an earlier one throws.
        On Error Resume Next
        If mSRDisplay IsNot Nothing Then mSRDisplay.SaveColumns()
        If gPBUserSettings IsNot Nothing Then gPBUserSettings.SaveSettings()
        If mPBViewSettings IsNot Nothing Then
            ' View settings are sent to the server only when they differ from the snapshot kept in
            ' mPBViewSettingsOld. The request carries the API credentials and the local time-zone
            ' ID along with the settings.
            If Not mPBViewSettings.IsEqual(mPBViewSettingsOld) Then
                Dim oReq As New DorvaZa.Options.PBViewSaveRequest
                oReq.aid = ApiCredentials.gApiAid
                oReq.sid = ApiCredentials.gApiSid
                oReq.tzid = TimeZoneInfo.Local.Id
                oReq.Settings = mPBViewSettings
                Dim oSave As New OaApiClient.Options.PBViewSave(ApiHttpClient.gApiHttpClient)
                oSave.DoAction(oReq)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows frmTimedMsg modally with its timerDone armed for lSeconds seconds. An empty caption is
    ''' replaced by the product name, and lSeconds is capped at 65, so 90 becomes an interval of
    ''' 65000 ms.
    ''' </summary>
    Public Sub TimerMsgBox(ByVal sMsg As String, ByVal sCaption As String, ByVal lSeconds As Integer)
        On Error Resume Next
        If sCaption = "" Then
            sCaption = My.Application.Info.ProductName
        End If
        Dim bWait As Boolean
        ' The wait cursor and the busy flag returned by gbBusyOn are captured before the dialog,
        ' the normal cursor is shown while it is open, and both are restored after it closes.
        If Cursor.Current.Equals(Cursors.WaitCursor) Then
            bWait = True
        End If
        Dim bBusy As Boolean = gbBusyOn()
        Using oFrm As New frmTimedMsg
            With oFrm
                .labMsg.Text = sMsg
                .Text = sCaption
                If lSeconds > 65 Then lSeconds = 65
                .timerDone.Interval = 1000 * lSeconds
                .timerDone.Enabled = True
                Cursor.Current = Cursors.Default
                .ShowDialog(Me)
            End With
            oFrm.Close()
        End Using
        If bWait Then
            Cursor.Current = Cursors.WaitCursor
        End If
        gBusyOff(bBusy)
    End Sub
    ''' <summary>
    ''' Schedules GracefulExit through timerShutdown. Disabling the timer first makes a repeated
    ''' call restart the countdown. lSeconds is clamped to 0..30, and 0 maps to 100 ms because a
    ''' WinForms timer needs a positive interval. For example, 45 gives 30000 ms, and 0 or -5 gives
    ''' 100 ms.
    ''' </summary>
    Public Sub ShutDown(Optional ByVal lSeconds As Integer = 10)
        On Error Resume Next
        timerShutdown.Enabled = False
        If lSeconds > 30 Then
            lSeconds = 30
        ElseIf lSeconds < 0 Then
            lSeconds = 0
        End If
        Dim iMS As Integer = lSeconds * 1000
        If iMS = 0 Then
            iMS = 100
        End If
        timerShutdown.Interval = iMS
        timerShutdown.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires once. A minimized window is restored before GracefulExit(True) runs.
    ''' </summary>
    Private Sub timerShutdown_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerShutdown.Tick
        On Error Resume Next
        timerShutdown.Enabled = False
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        GracefulExit(True)
    End Sub

#End Region

    ''' <summary>
    ''' Read by timerStartup_Tick once the form has become visible.
    ''' </summary>
    Public Property MinOnStartup() As Boolean

    Private Sub timerStartup_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerStartup.Tick
        On Error Resume Next
        timerStartup.Enabled = False
        ' This polls until the form is visible, re-arming itself at 10
        ' milliseconds, and only then applies MinOnStartup.
        If Me.Visible Then
            'done
            If MinOnStartup Then
                Me.WindowState = FormWindowState.Minimized
            End If
        Else
            timerStartup.Interval = 10
            timerStartup.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fires once after SetStatusBar's delay and clears the first status panel's text, tag and
    ''' image key.
    ''' </summary>
    Private Sub timerStatusBar_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerStatusBar.Tick
        On Error Resume Next
        timerStatusBar.Enabled = False
        StatusBar1.Items(0).Text = ""
        StatusBar1.Items(0).Tag = ""
        StatusBar1.Items(0).ImageKey = ""
    End Sub

    ''' <summary>
    ''' Puts sMsg in the first status panel and schedules timerStatusBar to clear it. The pending
    ''' clear is cancelled first, so a new message gets its full time. lSeconds is clamped to 1..30:
    ''' for example, 0 gives 1000 ms and 60 gives 30000 ms. An empty message clears the panel and
    ''' arms no timer.
    ''' </summary>
    Public Sub SetStatusBar(ByVal sMsg As String, Optional ByVal lSeconds As Integer = 4)
        On Error Resume Next
        timerStatusBar.Enabled = False
        StatusBar1.Items(0).ImageKey = ""
        StatusBar1.Items(0).Tag = ""
        StatusBar1.Items(0).Text = sMsg
        StatusBar1.Items(0).TextAlign = Drawing.ContentAlignment.MiddleLeft
        If sMsg.Length > 0 Then
            If lSeconds < 1 Then
                lSeconds = 1
            ElseIf lSeconds > 30 Then
                lSeconds = 30
            End If
            timerStatusBar.Interval = 1000 * lSeconds
            timerStatusBar.Enabled = True
        End If
        'done
        StatusBar1.Refresh()
    End Sub

#Region " TSB CLICKS "
    Private Sub tsbNewContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNewContact.Click
        NewContact(Me)
    End Sub
    Private Sub tstNewUseContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstNewUseContact.Click
        NewCopyContact(Me, Nothing)
    End Sub
    Private Sub tsbEditContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEditContact.Click
        DbMainModContactEdit.EditContact(Me, "")
    End Sub
    Private Sub tstReviewContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstReviewContact.Click
        ReviewContact(Me, "", False)
    End Sub
    Private Sub tstDeleteContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstDeleteContact.Click
        DeleteSelectedContactNew(Me, True)
    End Sub

    Private Sub tsbPrintContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintContact.Click
        ReviewContact(Me, "", True)
    End Sub

    Private Sub tsbPasteTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPasteTo.Click
        ' Copies the currently active entry of the result display, with False as the last
        ' argument.
        CopyContactToClipboard(Me, SRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current), False)
    End Sub

    Private Sub tsbSendEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSendEmail.Click
        myContactSendEmailNew(Me)
    End Sub

    Private Sub tsbSendMarketingEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSendMarketingEmail.Click
        myContactSendMarketingEmail(Me)
    End Sub

    Private Sub tsbMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMap.Click
        myWebMap(Me, 0, "", "")
    End Sub

    Private Sub tsbMyPB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMyPB.Click
        ' Targets the current user's own root folder, whose ID comes from AccFolderUniqueID for
        ' CurrentUserID, under the fixed name "My Phone Book".
        Dim sID As String = AccFolderUniqueID.MyPBRootUniqueID(CurrentUserID)
        Dim sName As String = "My Phone Book"
        AddSRToFolderOrListNet(Me, sID, sName, True, False)
    End Sub

    Private Sub tsbDial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDial.Click
        DialContact(Me, "", "")
    End Sub

    Private Sub tsbWordProcessor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbWordProcessor.Click
        myStartWordProcessor()
    End Sub

    ''' <summary>
    ''' Moves focus to rbComboSC0 and resets the DDE command status to NONE before
    ''' AccAppHelper.StartWordProcessor is called, so the status does not carry over from an earlier
    ''' command. Errors are ignored.
    ''' </summary>
    Private Sub myStartWordProcessor()
        On Error Resume Next
        rbComboSC0.Focus()
        ApiPhoneBookDDE.CommandDoneStatus = DDECommandStatus.NONE
        AccAppHelper.StartWordProcessor(Me)

    End Sub
    Private Sub tsbToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbToday.Click
        ShowActionsDay(Me)
    End Sub
    Private Sub tsbCalendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCalendar.Click
        AccAppHelper.StartCalendar(False)
    End Sub
    Private Sub tsbZipCodeLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbZipCodeLookup.Click
        ZipcodeUtility(Me)
    End Sub
    Private Sub tsbZipDistance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbZipDistance.Click
        ZipDistance(Me)
    End Sub
    Private Sub tsbOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbOptions.Click
        ' Opens the options menu just below the toolbar button: the toolstrip's position plus the
        ' button's left edge gives X, and its top plus its height gives Y.
        Dim lLeft As Integer = toolstripCrm.Location.X + tsbOptions.Bounds.Left
        Dim lTop As Integer = toolstripCrm.Location.Y + tsbOptions.Bounds.Top + tsbOptions.Bounds.Height
        myShowContextMenu(mnuFile_Options, lLeft, lTop)
    End Sub
    Private Sub tsbSwitchScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSwitchScreen.Click
        Try
            ' Focus is moved to the result panel before the screen switch is sent.
            mySetFocusToSR()
            KeyboardSend.SwitchScreens()
        Catch
        End Try
    End Sub
    Private Sub mySetFocusToSR()
        Try
            Me.panelSR.Focus()
        Catch
        End Try
    End Sub

    Private Sub mnuMarketing_SetupWizard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMarketing_SetupWizard.Click
        DbMainModEmailMarketing.myMMConsole(Me, DbMainModEmailMarketing.MMConsole_Enum.SetupWizard)
    End Sub

    Private Sub tsbMMHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMMHelp.Click
        DbMainModHelp.HelpOASupport()
    End Sub
    Private Sub tsbOa1mm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbOa1mm.Click
        DbMainModHelp.HelpOAMobile()
    End Sub

    Private Sub tsbMMConsole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMMConsole.Click
        DbMainModEmailMarketing.myMMConsole(Me, DbMainModEmailMarketing.MMConsole_Enum.Console)
    End Sub
    Private Sub mnuMarketing_EmailConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMarketing_EmailConsole.Click
        DbMainModEmailMarketing.myMMConsole(Me, DbMainModEmailMarketing.MMConsole_Enum.ForceConsole)
    End Sub

    ''' <summary>
    ''' Also handles the matching Marketing menu item; the same is true of the two handlers below.
    ''' </summary>
    Private Sub tsbMMEditDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMMEditDoc.Click, mnuMarketing_EditDoc.Click
        DbMainModEmailMarketing.myMMConsole(Me, DbMainModEmailMarketing.MMConsole_Enum.EditDoc)
    End Sub
    Private Sub tsbMMSendEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMMSendEmail.Click, mnuMarketing_SendEmail.Click
        DbMainModEmailMarketing.myMMConsole(Me, DbMainModEmailMarketing.MMConsole_Enum.SendEmail)
    End Sub

    Private Sub tsbMMAlerts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMMAlerts.Click, mnuMarketing_AlertConsole.Click
        DbMainModMarketing.myAlertConsole_oamobile(Me)
    End Sub

    Private Sub mnuMarketing_Options_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnuMarketing_Options.Click, tsbMarketingOptions.Click
        myShowMarketingOptions(Me)
    End Sub
    Private Sub tsmContactMarketingFolders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmContactMarketingFolders.Click
        myEditWebsiteContactLinks_default(Me)
    End Sub

    Private Sub tsmContactMailingLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmContactMailingLists.Click
        EditContactMailingListsNet(Me)
    End Sub

    Private Sub tsmContactSendMarketingEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmContactSendMarketingEmail.Click
        myContactSendMarketingEmail(Me)
    End Sub

    Private Sub tsbSearchSame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSearchSame.Click
        ' A plain click on the button always searches by exact company. Other match types come
        ' from the drop-down.
        SearchSameContactNet(Me, SearchSame_Enum.CompanyExact)
    End Sub
    ''' <summary>
    ''' With no contacts in the current result, only tsmNoContact is shown in the drop-down.
    ''' Otherwise every "same" option is shown and tsmNoContact is hidden.
    ''' </summary>
    Private Sub tddSearchSame_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tddSearchSame.DropDownOpening
        Dim bHasResults As Boolean = mSRDisplay.CurrentSearchResult.ContactCount > 0
        tsmNoContact.Visible = Not bHasResults
        tsmSameAreaCode.Visible = bHasResults
        tsmSameCity.Visible = bHasResults
        tsmSameEmailDomain.Visible = bHasResults
        tsmSameFirstName.Visible = bHasResults
        tsmSamePhone.Visible = bHasResults
        tsmSameState.Visible = bHasResults
        tsmSameStreetCityExact.Visible = bHasResults
        tsmSameZip.Visible = bHasResults
        tsmSameCompanyExact.Visible = bHasResults
        tsmSameCompanyFirstWord.Visible = bHasResults
        tsmSameLastName.Visible = bHasResults
        tsmSameStreetCity.Visible = bHasResults
    End Sub
    Private Sub tsbFastSearchIsOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFastSearchIsOn.Click
        SetFastSearchOption(False)
    End Sub
    Private Sub tsbFastSearchIsOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFastSearchIsOff.Click
        SetFastSearchOption(True)
    End Sub
    Private Sub tsbSRView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSRView.Click
        mSRDisplay.ToggleDisplayList()
    End Sub
    Private Sub tsbUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbUndo.Click
        ' RotateSR serves as this toolbar's undo.
        mSRDisplay.RotateSR()
    End Sub
    Private Sub tsbSaveToCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveToCat.Click
        mySaveSRtoCategory(Me)
    End Sub
    Private Sub tsbMergeAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbMergeAll.Click
        mySRMergeAll(Me)
    End Sub
    Private Sub tsbGroupCommon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGroupCommon.Click
        mySRGroupCommon(Me)
    End Sub
    Private Sub tsbRemoveCommon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRemoveCommon.Click
        mySRRemoveCommon(Me)
    End Sub
    Private Sub tsbCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCheck.Click
        mySRKeepChecked(Me)
    End Sub
    Private Sub tsbUnchecked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbUnchecked.Click
        mySRKeepUnchecked(Me)
    End Sub
    Private Sub tsbCheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCheckAll.Click
        mySRCheckRange(Me)
    End Sub
    Private Sub tsbClearSR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClearSR.Click
        myClearSR(Me)
    End Sub
    Private Sub tsbTextBigger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbTextBigger.Click
        mySelectSRTextSize()
    End Sub
    ''' <summary>
    ''' Holds at most one text-size panel at a time. It is set to Nothing by the FormClosed handler,
    ''' so the next click creates a fresh one.
    ''' </summary>
    Private WithEvents mTextSizeForm As frmTextSize

    Private Sub mySelectSRTextSize()
        Try
            ' A click while a live panel exists does nothing. A new panel is created only when
            ' none exists or the previous one is being or has been disposed.
            If mTextSizeForm Is Nothing OrElse mTextSizeForm.Disposing OrElse mTextSizeForm.IsDisposed Then
                mTextSizeForm = New frmTextSize
                ' TopLevel False lets the form be hosted as a child control of this form. It is
                ' centred in the form using integer division, starts from miSRTextSize, and
                ' focuses the track bar so arrow keys adjust the size at once.
                mTextSizeForm.TopLevel = False
                mTextSizeForm.SetupForm(miSRTextSize, 10)
                mTextSizeForm.Top = (Me.Height - mTextSizeForm.Height) \ 2
                mTextSizeForm.Left = (Me.Width - mTextSizeForm.Width) \ 2
                Me.Controls.Add(mTextSizeForm)
                mTextSizeForm.BringToFront()
                mTextSizeForm.Show()
                mTextSizeForm.Focus()
                mTextSizeForm.TrackBar1.Focus()
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Applies the chosen size only when it differs from miSRTextSize, so an unchanged OK triggers
    ''' no re-layout of the results.
    ''' </summary>
    Private Sub mTextSizeForm_OK(ByVal iTextSize As Integer) Handles mTextSizeForm.OK
        If miSRTextSize <> iTextSize Then
            miSRTextSize = iTextSize
            mySetSRTextSize(Me, True)
        End If
    End Sub
    'THIS WAS MY CLOSE METHOD
    Private Sub mTextSizeForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles mTextSizeForm.FormClosed
        ' Detaches the panel from this form's controls, disposes it unless already disposing, and
        ' clears the field so mySelectSRTextSize creates a new one next time.
        Try
            If Me.Controls.Contains(mTextSizeForm) Then
                Me.Controls.Remove(mTextSizeForm)
            End If
            If Not mTextSizeForm.Disposing AndAlso Not mTextSizeForm.IsDisposed Then
                mTextSizeForm.Dispose()
            End If
            mTextSizeForm = Nothing
        Catch
        End Try
    End Sub

#End Region

#Region " CATS "

    Private Sub tvCat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tvCat.KeyPress
        On Error Resume Next
        Dim cKeyPress As Char = e.KeyChar
        ' When the category tree shows check boxes, the space key is swallowed so it does not
        ' toggle the focused node's check box.
        If tvCat.CheckBoxes Then
            If cKeyPress = " " Then
                e.KeyChar = Convert.ToChar(0)
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the category tree hides both the tree and the reload button, unless focus moved to
    ''' cmdReloadCats or dropCat. That keeps the tree open while those two controls are used.
    ''' </summary>
    Private Sub tvCat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvCat.Leave
        On Error Resume Next
        If Me.ActiveControl Is cmdReloadCats Then
            Exit Sub
        ElseIf Me.ActiveControl Is dropCat Then
            Exit Sub
        End If

        tvCat.Visible = False
        cmdReloadCats.Visible = False
    End Sub
#End Region

#End Region

End Class
End Namespace
