' Sets up the main calendar form and loads what it displays. InitializeCal loads post-login user
' data, the user cache, phone book settings and calendar settings one after another, and each step
' runs only if the one before it returned 0. It then hides features that are switched off for the
' account. SetupFormFull reads the calendar settings that InitializeCal replaces, picks the
' starting view and calendar, configures the mini calendars and calls LoadData for today. LoadData
' decides whether anything needs loading and hands off to LoadData2, which fetches color keys,
' categories, mini-calendar colors and view data, then shows each one according to its force and
' if-modified flags. The arrays indexed 0 to 3 hold one slot per shown calendar column, and
' failures are reported as negative return codes plus a message box.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports DorvaZa

Namespace QUAVABEX
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers written with Handles on this field receive the server's
    ''' events. It stays Nothing until StartPipeServer assigns it.
    ''' </summary>
    Private WithEvents mPipeServer As AccPipeServer

    ' Handle: VB.Form.SetupFormBasics
    Public Sub SetupFormBasics()
        ' If any step fails, it is skipped and the rest of the reset still runs, so a partial
        ' reset never aborts setup.
        On Error Resume Next

        Dim dLoadDateTime As Date
        Dim lIndex As Integer

        ' The time is captured once so that the last-load stamp and the mini-calendar focus date
        ' refer to the same instant.
        dLoadDateTime = Date.Now

        Me.Text = "Office Accelerator Calendar"
        Me.Icon = My.Resources.ico101

        ' Slots 0 to 3 are the per-column slots used throughout the form. Clearing them drops
        ' results from any earlier setup, so SetupFormFull must allocate fresh holders before
        ' LoadData reads them.
        For lIndex = 0 To 3
            msShowUids(lIndex) = ""
            msShowCatID(lIndex) = ""
            mDayColorKeysApi(lIndex) = Nothing
            mCalendarNetCats(lIndex) = Nothing
            mMiniCalColors(lIndex) = Nothing
            mViewDay(lIndex) = Nothing
        Next lIndex
        mViewWeek = Nothing

        msPopupTaskID = ""
        msPopupApptID = ""
        msPopupContactEntryID = ""
        msPopupContactItemID = ""
        msPopupContactItemType = ""
        ' Starts the last-load stamp at setup time. LoadData2 moves it to Now after each
        ' successful view reload.
        mdLastLoadData_Date = dLoadDateTime
        mBackgroundQUAVABEXPrintDoc = Nothing

        ' Day view applies until SetupFormFull applies the user's default view.
        mShowMode = mcShow_Day
        With calTrio
            .MinYear = 1900
            .MaxYear = 2099
            .FocusDate = dLoadDateTime
        End With
        With SplitDayView
            ' Centers the splitter: both panel widths minus the splitter width, halved. For
            ' example, panels of 401 and 396 with a 4-pixel splitter give 396.5, which Integer
            ' conversion rounds to even as 396.
            .SplitterDistance = (.Panel1.Width + .Panel2.Width - .SplitterWidth) / 2
        End With
        RedisplayAll(True)

    End Sub

    ''' <summary>
    ''' Each call builds a new server named "oapipecal" and assigns it to the WithEvents field, so
    ''' the event wiring follows the newest instance.
    ''' </summary>
    Public Sub StartPipeServer()
        mPipeServer = New QUAVABEX.AccPipeServer("oapipecal")
        mPipeServer.StartServer()
    End Sub

    ' Handle: VB.Form.SetupFormFull
    Public Function SetupFormFull() As Integer
        ' Any run-time error jumps to L1, which sets -424 and resumes at L0, so the progress form
        ' is still hidden on failure.
        On Error GoTo L1

        ' Nothing for an Integer is 0, which is the success code the caller checks.
        Dim lRetVal As Integer = Nothing
        Dim lIndex As Integer

        ' display progress form if not already shown
        MessageShow("Loading data (1)")

        ' retrieve mini cal data
        For lIndex = 0 To 3
            ' Allocates empty holders for all four slots. LoadData reads StartDate from every
            ' shown slot and ShowMiniCalColors reads ColorDates, so these holders keep the first
            ' load from meeting Nothing.
            mMiniCalColors(lIndex) = New DorvaZa.CalColorDate.ColorDateListResult
            mMiniCalColors(lIndex).ColorDates = New List(Of CalColorDate.ColorDateItem)
            mViewDay(lIndex) = New DorvaZa.CalView.DayResult
        Next lIndex
        mViewWeek = New DorvaZa.CalView.DaysResult

        mShowMode = mcShow_Day
        mbHideDayAppts = False
        mbHideDayTasks = False

        With gCalUserSettings

            ' The first true flag wins, and explicit default views are checked before MRU ones.
            ' TaskOnly variants hide appointments and ApptOnly variants hide tasks. Any other
            ' case, including no flag set, falls to the day view.
            If .IsDefaultViewValue_Day Then
                mShowMode = mcShow_Day
            ElseIf .IsDefaultViewValue_Week Then
                mShowMode = mcShow_Week
            ElseIf .IsDefaultViewValue_Month Then
                mShowMode = mcShow_Month
            ElseIf .IsDefaultViewValue_Year Then
                mShowMode = mcShow_Year
            ElseIf .IsDefaultViewValue_DayTaskOnly Then
                mShowMode = mcShow_Day
                mbHideDayAppts = True
            ElseIf .IsDefaultViewValue_DayApptOnly Then
                mShowMode = mcShow_Day
                mbHideDayTasks = True
            ElseIf .IsDefaultViewMRU_Week Then
                mShowMode = mcShow_Week
            ElseIf .IsDefaultViewMRU_Month Then
                mShowMode = mcShow_Month
            ElseIf .IsDefaultViewMRU_Year Then
                mShowMode = mcShow_Year
            ElseIf .IsDefaultViewMRU_DayTaskOnly Then
                mShowMode = mcShow_Day
                mbHideDayAppts = True
            ElseIf .IsDefaultViewMRU_DayApptOnly Then
                mShowMode = mcShow_Day
                mbHideDayTasks = True
            Else
                mShowMode = mcShow_Day
            End If

        End With

        ' Starts with a single column that shows slot 0.
        mlShowUidCount = 1
        mlDefaultShowIndex = 0

        ' set users to calendar of currently logged in user
        msShowUids(0) = gApiUid

        ' if set to default to a user calendar, then set it
        With gCalUserSettings
            ' A fixed default calendar is used only when its uid passes the GUID check with format
            ' "B"; otherwise the logged-in user's calendar is shown. Without a fixed default, the
            ' MRU uid is taken as stored.
            If .IsDefaultCalValue_UseCalUid Then
                If AccGuidHelper.IsValidGuidAndNotNullGuid(.DefaultCalUid, "B") Then
                    msShowUids(0) = .DefaultCalUid
                Else
                    msShowUids(0) = gApiUid
                End If
            Else
                msShowUids(0) = .DefaultCalMRUUid
            End If
        End With

        ' clear the category filters
        For lIndex = 0 To 3
            msShowCatID(lIndex) = ""
        Next lIndex

        ' display progress form if not already shown

        MessageUpdate("Loading data (2)")

        ' Load users into combo box
        LoadProxies3(cboUsers, True, msShowUids(0), True)

        ' With no more than one entry, only the user's own calendar is available. Column mode
        ' falls back to day, and slot 0 is reset to the logged-in uid, overriding the settings
        ' choice above.
        If cboUsers.Items.Count <= 1 Then
            ' only one user and themself
            cboUsers.Visible = False
            cmdMultiCals.Visible = False
            If mShowMode = mcShow_Column Then mShowMode = mcShow_Day
            mlShowUidCount = 1
            mlDefaultShowIndex = 0
            msShowUids(0) = gApiUid
            lblUsers.Visible = False
        Else
            ' have user list
            cboUsers.Visible = True
            lblUsers.Visible = True
            cmdMultiCals.Visible = True
            ' Guarantees a valid selection. The selected item's key then becomes slot 0's uid, so
            ' the combo box selection, not the settings value, decides which calendar loads.
            If cboUsers.SelectedIndex < 0 OrElse cboUsers.SelectedIndex >= cboUsers.Items.Count Then
                cboUsers.SelectedIndex = 0
            End If
            Dim cItem As AccListBoxItem = CType(cboUsers.SelectedItem, AccListBoxItem)
            If cItem IsNot Nothing Then
                msShowUids(0) = cItem.ItemKey
            Else
                msShowUids(0) = gApiUid
            End If

        End If

        ' show days on the edge of month calendars
        calTrio.ShowCal1 = AccCalGlobalsNet.gCalUserSettings.ShowMiniCalPrev
        calTrio.ShowCal3 = AccCalGlobalsNet.gCalUserSettings.ShowMiniCalNext

        calTrio.StartOnMonday = AccCalGlobalsNet.gCalUserSettings.StartOnMonday
        With rbCalMonth1
            .StartOnMonday = AccCalGlobalsNet.gCalUserSettings.StartOnMonday
        End With
        With rbCalYear1
            .StartOnMonday = AccCalGlobalsNet.gCalUserSettings.StartOnMonday
        End With

        ' The screen-switch button appears only when more than one monitor is attached.
        tsbSwitchScreen.Visible = (Screen.AllScreens.Count() > 1)

        ' display progress form if not already shown
        MessageUpdate("Loading data (3)")

        RedisplayAll(True)

        mnuFile_LoginRecoverySetup.Visible = Not gCurrentUser.IsLoginRecoveryDisabled

        ' SystemEvents is static, so this registration keeps the form referenced until the handler
        ' is removed. mbHanderAdded records that the handler is registered.
        AddHandler SystemEvents.DisplaySettingsChanged,
            New EventHandler(AddressOf SystemEvents_DisplaySettingsChanged)
        mbHanderAdded = True


        ' display progress form if not already shown
        MessageUpdate("Loading data (4)")

        ' Forces reload of view data, color keys, mini calendars and categories for today. No show
        ' flag is passed, yet LoadData2 still shows every reloaded piece because each if-modified
        ' flag is False, which satisfies the reload-without-if-modified branch.
        lRetVal = LoadData(Date.Now, True, True, True, True, False, False, False, False, False, False, False, False)

L0:
        On Error Resume Next

        ' The form is flagged as set up only after a clean load. A failure leaves mbFormIsSetup
        ' unchanged.
        If lRetVal = 0 Then
            mbFormIsSetup = True
        End If

        MessageHide()

        ' The result is 0 on success, LoadData's nonzero code, or -424 after a run-time error.
        SetupFormFull = lRetVal

        Exit Function

L1:
        lRetVal = -424
        Resume L0

    End Function

    ' Handle: VB.Form.InitializeCal
    Public Function InitializeCal() As Integer

        ' added code to sets certain user settings to disable features

        On Error GoTo L1

        Dim lRetVal As Integer = Nothing
        Dim sError As String = ""
        Dim sMsg As String

        sMsg = "Initializing the Calendar" & Environment.NewLine & Environment.NewLine
        MessageUpdate(sMsg & "Loading user data")

        ' get post login user data
        lRetVal = AccLogin4.gCurrentUser.GetPostLoginData()
        If lRetVal <> 0 Then
            sError = "Unable to load the user data." & Environment.NewLine & Environment.NewLine _
                & "Contact your network administrator." & Environment.NewLine & Environment.NewLine _
                & gCurrentUser.ErrorDescription
        End If

        ' From here each step is guarded by lRetVal = 0, so the first failing step stops the rest
        ' and its sError is the one shown at L0.
        If lRetVal = 0 Then

            ' set the title bar
            MessageUpdate(sMsg & "Setting the title bar")
            SetTitleBar()

        End If


        ' get user names (inactive users)
        If lRetVal = 0 Then

            MessageUpdate(sMsg & "Loading user information")

            ' Replaces the global user cache with a fresh instance before filling it, so a failed
            ' load leaves an empty cache rather than the previous one.
            AccNetFunctionCore.gUserCache = New AccNetCacheUsersNet
            lRetVal = AccNetFunctionCore.gUserCache.GetAll(False)
            If lRetVal <> 0 Then
                sError = "The User List could not be loaded." & Environment.NewLine _
                    & "Contact your network administrator for more information." & Environment.NewLine _
                    & Environment.NewLine & AccNetFunctionCore.gUserCache.ErrorDescription
            End If

        End If

        ' get system settings
        If lRetVal = 0 Then

            MessageUpdate(sMsg & "Loading general settings")

            mMainCal.gPBUserSettings = New AccPBUserSettings
            mMainCal.gPBUserSettings.UserID = gApiUid
            lRetVal = mMainCal.gPBUserSettings.GetSettings()
            If lRetVal <> 0 Then
                sError = "Unable to Load the Phone Book User Settings." & Environment.NewLine & Environment.NewLine _
                    & gPBUserSettings.ErrorDescription
            End If
        End If

        ' get system settings
        If lRetVal = 0 Then

            MessageUpdate(sMsg & "Loading calendar settings")

            ' This new settings object is the global that SetupFormFull and LoadDay2 later read
            ' for views, schedule hours and task look-ahead.
            AccCalGlobalsNet.gCalUserSettings = New AccCalUserSettingsNet
            AccCalGlobalsNet.gCalUserSettings.UserID = gApiUid
            lRetVal = AccCalGlobalsNet.gCalUserSettings.GetSettings()
            If lRetVal <> 0 Then
                sError = "Unable to Load the Calendar User Settings." & Environment.NewLine & Environment.NewLine _
                    & gCalUserSettings.ErrorDescription
            End If

        End If

        If lRetVal = 0 Then
            ' Menu entries are only hidden, but toolbar items are removed. The Contains checks
            ' leave alone items that are already gone, for example when this runs a second time.
            With AccLogin4.gFeatureStatus
                If .IsReminderDisabled Then
                    mnuShowReminders.Visible = False
                    mnuShowRemindersSep.Visible = False
                End If
                If .IsCalCatDisabled Then
                    mnuNewCategory.Visible = False
                    If Toolbar1.Items.Contains(tsbCategory) Then
                        Toolbar1.Items.Remove(tsbCategory)
                    End If
                    If Toolbar1.Items.Contains(tslCategory) Then
                        Toolbar1.Items.Remove(tslCategory)
                    End If
                End If
                If .IsDisableStartPhoneBook Then
                    mnuToolsPB.Visible = False
                    If Toolbar1.Items.Contains(tsbPhoneBook) Then
                        Toolbar1.Items.Remove(tsbPhoneBook)
                    End If
                    If Toolbar1.Items.Contains(tsSepPhoneBook) Then
                        Toolbar1.Items.Remove(tsSepPhoneBook)
                    End If
                End If
            End With

        End If

        If lRetVal = 0 Then

            MessageUpdate(sMsg & "Finishing initialization")

        End If


L0:
        On Error Resume Next
        ' Shows a message only if some step or the error handler set sError. The message box
        ' appears before the progress form is hidden.
        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBoxOnTop(Nothing, sError)
        End If

        ' close the form after display message
        MessageHide()

        InitializeCal = lRetVal

        Exit Function

L1:
        ' Overwrites any earlier step's code with -144 and appends the run-time error text to the
        ' message.
        lRetVal = -144
        sError = "Error initializing the calendar: " & Err.Description
        Resume L0

    End Function

    ' Handle: VB.Form.LoadData
    ' reloads data - reloads from database and shows data (will act on form variables)
    '
    ' dData:            date to get
    '
    ' bForceReloadData: force reloading of data even if not needed
    '                    usually used to switch the computer to the new day (date changes or computer wakes up)
    ' bReloadColorKeys: reload day color keys only
    ' bReloadMiniCals:  reload mini-calendar data only
    ' bReloadCalCats:   reload calendar category names only
    ' 
    ' bForceShowData:       force showing of data
    ' bForceShowColorKeys:  force showing of color keys
    ' bForceShowMiniCals:   force showing of mini-calendars
    ' bForceShowCalCats:    force showing of calendar category names
    ' 
    ' bShowDataIfModified:         show data if it is different from what currently displaying. does not re-load data
    ' bShowColorKeysIfModified:    show color keys if it is different from what currently displaying. does not re-load data
    ' bShowMiniCalsIfModified:     show mini-calendars if it is different from what currently displaying. does not re-load data
    ' bShowCalCatsIfModified:      show calendar category names if it is different from what currently displaying. does not re-load data
    '
    Public Function LoadData(dDate As Date,
        Optional bForceReloadData As Boolean = False, Optional bReloadColorKeys As Boolean = False,
        Optional bReloadMiniCals As Boolean = False, Optional bReloadCalCats As Boolean = False,
        Optional bForceShowData As Boolean = False, Optional bForceShowColorKeys As Boolean = False,
        Optional bForceShowMiniCals As Boolean = False, Optional bForceShowCalCats As Boolean = False,
        Optional bShowDataIfModified As Boolean = False, Optional bShowColorKeysIfModified As Boolean = False,
        Optional bShowMiniCalsIfModified As Boolean = False, Optional bShowCalCatsIfModified As Boolean = False) As Integer

        ' added bShowDataIfModified
        ' added bShowColorKeysIfModified
        ' added bShowMiniCalsIfModified
        ' added bShowCalCatsIfModified

        On Error Resume Next

        ' lRetVal starts at 0, so the guard below always passes on entry.
        Dim lRetVal As Integer

        rbWebCat.Visible = False

        ' on mini-cal has a first date different from calendar
        If Not bReloadMiniCals Then
            ' Requests a mini-calendar reload when any shown column's stored start date differs
            ' from the mini calendar's first visible date. For example, when the user pages the
            ' mini calendars forward a month, FirstDate moves and a reload follows. This test
            ' needs an exact match, whereas LoadData2 tolerates up to 2 seconds of difference.
            For lIndex As Integer = 0 To ShowUidCount - 1
                If calTrio.FirstDate <> mMiniCalColors(lIndex).StartDate Then
                    bReloadMiniCals = True
                End If
            Next lIndex
        End If

        ' A caller's force flag is kept; otherwise bNeedToReload decides for this date.
        If Not bForceReloadData Then bForceReloadData = bNeedToReload(dDate)

        If lRetVal = 0 Then
            ' LoadData2 runs only when something must be reloaded or view data must be shown. A
            ' force-show flag for color keys, mini calendars or categories on its own therefore
            ' does nothing here.
            If bForceReloadData _
                        OrElse bReloadColorKeys _
                        OrElse bReloadMiniCals _
                        OrElse bReloadCalCats _
                        OrElse bForceShowData Then
                lRetVal = LoadData2(dDate, bForceReloadData, bReloadColorKeys, bReloadMiniCals, bReloadCalCats,
                        bForceShowData, bForceShowColorKeys, bForceShowMiniCals, bForceShowCalCats,
                        bShowDataIfModified, bShowColorKeysIfModified, bShowMiniCalsIfModified, bShowCalCatsIfModified)
            End If

        End If

        Return lRetVal

    End Function

    ' Redraw view without reloading data
    ' Handle: VB.Form.RefreshView
    Private Function RefreshView() As Integer

        ' added code to handle mode 4 (two or more columns)

        On Error Resume Next

        ' Redraws from cached results only. The current mode selects the show routine, and an
        ' unset mode falls to the day view of slot 0.
        Dim lRetVal As Integer

        rbWebCat.Visible = False


        ' Applies the current week-start setting before redrawing, so the mini calendars follow
        ' any settings change.
        calTrio.StartOnMonday = AccCalGlobalsNet.gCalUserSettings.StartOnMonday

        Select Case mShowMode
            Case mcShow_Week
                lRetVal = ShowWeek()
            Case mcShow_Month
                lRetVal = ShowMonth()
            Case mcShow_Year
                lRetVal = ShowYear()
            Case mcShow_Column
                lRetVal = myShowColumns(-1)
            Case Else
                lRetVal = myShowDay2(0)
        End Select

        RefreshCategoryText()


        RefreshView = lRetVal

    End Function

    ' Handle: VB.Form.ShowCalCats
    Private Function ShowCalCats(lIndex As Integer) As Integer

        On Error GoTo L1

        Dim lRetVal As Integer
        Dim sPage As String = ""
        Dim sMsg As String = ""

        ' The "for <name>" header appears only when DefaultUserName returns a name, which requires
        ' more than one entry in the user list.
        sMsg = DefaultUserName(lIndex)
        If sMsg.Length > 0 Then
            sMsg = "for " & sMsg
        End If

        Dim cCalCat As HtmlCalCatsNet
        cCalCat = New HtmlCalCatsNet
        ' Builds HTML for this column's categories, passing the inactive-category flag and the
        ' column's current category filter, then writes it into the browser panel.
        cCalCat.SetupCalCat(mbShowInactiveCalCats, sMsg, msShowCatID(lIndex))
        sPage = cCalCat.FormatCalCats(mCalendarNetCats(lIndex))

        rbWebCat.WriteWebBrowser(sPage)

L0:
        On Error Resume Next

        ShowCalCats = lRetVal

        Exit Function

L1:
        lRetVal = -4
        Resume L0

    End Function

    ' Handle: VB.Form.DefaultUserName
    Public Function DefaultUserName(Optional lIndex As Integer = -1) As String
        On Error Resume Next

        Dim sResult As String = ""

        ' Returns "" when only the user's own calendar is available. A negative index means the
        ' default column.
        If cboUsers.Items.Count > 1 Then
            If lIndex < 0 Then lIndex = DefaultShowIndex()
            sResult = AccNetFunctionCore.gUserCache.GetFirstLast(msShowUids(lIndex))
        End If

        DefaultUserName = sResult
    End Function

    ' Handle: VB.Form.ShowMiniCalColors
    Private Function ShowMiniCalColors(lIndex As Integer) As Integer

        On Error GoTo L1

        Dim lRetVal As Integer

        ' Reentrancy guard: a nested call returns 0 without painting. The flag is cleared at L0,
        ' which both the normal and the error paths reach.
        If mbShowingMiniCalColors Then
            ShowMiniCalColors = 0
            Exit Function
        End If

        mbShowingMiniCalColors = True

        ' If the slot or its list is Nothing, the null-conditional comparison yields Nothing,
        ' which If treats as False, so nothing is painted. Existing day colors are not cleared
        ' here; LoadData2 calls ClearColors first.
        If mMiniCalColors(lIndex)?.ColorDates?.Count > 0 Then
            With mMiniCalColors(lIndex)
                For Each cColor In .ColorDates
                    With cColor
                        calTrio.SetDayColor(.ColorDate, .ColorBack, .ColorBack, 4210752)
                    End With
                Next
            End With
        End If

        calTrio.Refresh()

L0:
        On Error Resume Next

        mbShowingMiniCalColors = False

        ShowMiniCalColors = lRetVal

        Exit Function

L1:
        lRetVal = -49
        Resume L0

    End Function

    ' Handle: VB.Form.LoadData2
    ' bShowColorKeysIfModified - if ColorKey is modified, display/show the Color Key in the Day view, since the caller has asked to load it, but has asked to show it only if it has been modified
    ' bShowMiniCalsIfModified - if MiniCals are modified, display/show the Mini-Calendars, since the caller has asked to load them, but has asked to show them only if they have been modified
    '
    ' bForceReloadData - force reloading of data even if the date selected by the user has not changed (used to deal with new day or returning from sleep mode)
    Private Function LoadData2(dDate As Date,
            Optional bForceReloadData As Boolean = False, Optional bReloadColorKeys As Boolean = False,
            Optional bReloadMiniCals As Boolean = False, Optional bReloadCalCats As Boolean = False,
            Optional bForceShowData As Boolean = False, Optional bForceShowColorKeys As Boolean = False,
            Optional bForceShowMiniCals As Boolean = False, Optional bForceShowCalCats As Boolean = False,
            Optional bShowDataIfModified As Boolean = False, Optional bShowColorKeysIfModified As Boolean = False,
            Optional bShowMiniCalsIfModified As Boolean = False, Optional bShowCalCatsIfModified As Boolean = False) As Integer


        ' October 18, 2018
        ' updated code to only show color keys and mini-cal colors if indicated

        On Error GoTo L3

        Dim lRetVal As Integer
        Dim sError As String = ""

        ' The wait cursor is restored at L2 on both the success and the error paths.
        Cursor.Current = Cursors.WaitCursor

        ' default nothing has changed in the data
        Dim bShowData As Boolean = False
        ' if forcing data to show, ensure bShowDataIfModified is false
        If bForceShowData Then bShowDataIfModified = False

        ' default nothing has changed in the ColorKey
        Dim bShowColorKeys As Boolean = False
        ' if forcing ColorKey to show, ensure bShowColorKeysIfModified is false
        If bForceShowColorKeys Then bShowColorKeysIfModified = False

        ' default nothing has changed in MiniCals
        Dim bShowMiniCals As Boolean = False
        ' if forcing MiniCals to show, ensure bShowMiniCalsIfModified is false
        If bForceShowMiniCals Then bShowMiniCalsIfModified = False

        ' default nothing has changed in CalCats
        Dim bShowCalCats As Boolean = False
        ' if forcing CalCats to show, ensure bShowCalCatsIfModified is false
        If bForceShowCalCats Then bShowCalCatsIfModified = False

        Dim lLoop As Integer = Nothing
        Dim lIndex As Integer = Nothing
        Dim lIndex2 As Integer = Nothing

        Dim sView As String
        Dim lDisplayCount As Integer = Nothing

        ' Drops the time part so that every request and comparison uses the calendar date at
        ' midnight.
        dDate = dDate.Date

        ' lDisplayCount is the last column index. For example, ShowUidCount 3 gives loops over 0
        ' to 2. lIndex2 is the default column, used for color keys, mini calendars and categories.
        lDisplayCount = ShowUidCount - 1
        lIndex2 = DefaultShowIndex()


        ' update colors for days that had colors selected

        ' reload color keys
        Dim bShowDayColorKeys = False
        ' Loads color keys column by column and stops at the first failure. bShowDayColorKeys goes
        ' along with the if-modified flag, and it is the value the show step below tests.
        If bReloadColorKeys Then
            For lLoop = 0 To lDisplayCount
                lRetVal = AccCalDayColorKeys.LoadDayColorKeysApi(Me.mDayColorKeysApi(lLoop), msShowUids(lLoop),
                    bShowColorKeysIfModified, bShowDayColorKeys)
                If lRetVal <> 0 Then
                    sError = "Unable to load the day colors."
                    Exit For
                End If
            Next
        End If

        ' reload the calendar categories
        If lRetVal = 0 Then
            If bReloadCalCats Then
                For lLoop = 0 To lDisplayCount
                    ' A successful category reload always counts as modified, so the if-modified
                    ' flag never suppresses showing categories after a reload.
                    lRetVal = AccCalCatList.LoadCatList(mCalendarNetCats(lLoop), msShowUids(lLoop), False)
                    If lRetVal <> 0 Then
                        sError = "Unable to load the calendar categories."
                        Exit For
                    End If
                Next
                ' As with the view data, a successful reload counts as modified.
                If lRetVal = 0 Then bShowCalCats = True
            End If
        End If

        ' get new day mini-cal colors
        If lRetVal = 0 Then
            If bReloadMiniCals Then

                For lIndex = 0 To lDisplayCount

                    ' check if first date has changed
                    Dim dFirstDay As Date = calTrio.FirstDate
                    ' The span covers all three mini calendars. For example, 31 + 30 + 31 gives 92
                    ' days.
                    Dim lTotalDays As Integer = calTrio.DaysInMonth1 + calTrio.DaysInMonth2 + calTrio.DaysInMonth3

                    ' Marks a change without comparing dates when the slot is missing, the owner
                    ' differs, the span differs or the start has moved more than 2 seconds. For
                    ' example, a start of 00:00:02 against a stored 00:00:00 is not a change, but
                    ' 00:00:03 is.
                    If Not bShowMiniCals Then
                        If mMiniCalColors(lIndex) Is Nothing Then
                            bShowMiniCals = True
                        ElseIf mMiniCalColors(lIndex).OwnerUid <> msShowUids(lIndex2) Then
                            bShowMiniCals = True
                        ElseIf mMiniCalColors(lIndex).TotalDays <> lTotalDays Then
                            bShowMiniCals = True
                        ElseIf Math.Abs(DateDiff(DateInterval.Second, mMiniCalColors(lIndex).StartDate, dFirstDay)) > 2 Then
                            bShowMiniCals = True
                        End If
                    End If

                    ' load the new mini-cal colors
                    Dim cNew As List(Of CalColorDate.ColorDateItem)
                    cNew = New List(Of CalColorDate.ColorDateItem)

                    ' Takes a snapshot of the old ColorID/ColorDate pairs before the slot is
                    ' overwritten. This is needed only when showing depends on detecting a change
                    ' that is not yet known.
                    If bShowMiniCalsIfModified AndAlso Not bShowMiniCals Then
                        If mMiniCalColors(lIndex)?.ColorDates?.Count > 0 Then
                            With mMiniCalColors(lIndex)
                                For Each cColor In .ColorDates
                                    cNew.Add(New CalColorDate.ColorDateItem() With {.ColorID = cColor.ColorID, .ColorDate = cColor.ColorDate})
                                Next cColor
                            End With
                        End If
                    End If

                    ' Every slot's request uses the default column's uid (lIndex2) and covers the
                    ' mini calendars' full visible span, excluding inactive colors.
                    Dim colorDateListRequest = New CalColorDate.ColorDateListRequest With {
                            .aid = gApiAid,
                            .sid = gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .OwnerUid = msShowUids(lIndex2),
                            .StartDate = dFirstDay,
                            .TotalDays = lTotalDays,
                            .IncludeInactive = False
                        }

                    Dim colorDateList = New OaApiClient.CalColorDate.ColorDateList(ApiHttpClient.gApiHttpClient)
                    If colorDateList.DoAction(colorDateListRequest) <> 0 Then
                        sError = colorDateList.HttpError.Message
                        lRetVal = -101
                    Else
                        ' The result replaces the slot even when permission is denied. A missing
                        ' list becomes empty so that the counts below and ShowMiniCalColors can
                        ' rely on it.
                        mMiniCalColors(lIndex) = colorDateList.ResultObject
                        If mMiniCalColors(lIndex).ColorDates Is Nothing Then
                            mMiniCalColors(lIndex).ColorDates = New List(Of CalColorDate.ColorDateItem)
                        End If
                        If mMiniCalColors(lIndex).PermissionDenied Then
                            sError = "Permission denied"
                            lRetVal = -102
                        End If
                    End If

                    If lRetVal <> 0 Then Exit For

                    ' check if mini-cal has changed
                    If bShowMiniCalsIfModified AndAlso Not bShowMiniCals Then
                        ' Compares old and new entries by position, so a different count or any
                        ' reordering counts as modified. For example, 2 old dates against 3 new
                        ' ones marks a change.
                        If mMiniCalColors(lIndex).ColorDates.Count <> cNew.Count Then
                            bShowMiniCals = True
                        Else
                            For lItem As Integer = 0 To cNew.Count - 1
                                Dim cItemOld As CalColorDate.ColorDateItem = cNew.Item(lItem)
                                Dim cItemUpd As CalColorDate.ColorDateItem = mMiniCalColors(lIndex).ColorDates.Item(lItem)
                                If cItemOld.ColorID <> cItemUpd.ColorID OrElse cItemOld.ColorDate <> cItemUpd.ColorDate Then
                                    bShowMiniCals = True
                                    Exit For
                                End If
                            Next lItem
                        End If
                    End If

                Next lIndex

            End If
        End If

        ' display all actions in the different views
        If lRetVal = 0 Then
            ' View data is fetched only when a reload is forced. Week and month use slot 0's uid,
            ' year takes no uid, and column mode loads every shown column. Each branch sets
            ' bShowData before loading, so any reload counts as modified.
            If bForceReloadData Then
                sView = ""

                Select Case mShowMode
                    Case mcShow_Week
                        bShowData = True
                        lRetVal = LoadWeek2(dDate, msShowUids(0), sView)
                        If lRetVal <> 0 Then
                            sError = "Unable to load the week's actions." & Environment.NewLine & Environment.NewLine & sView
                        End If
                    Case mcShow_Month
                        bShowData = True
                        lRetVal = LoadMonth(dDate, msShowUids(0), sView)
                        If lRetVal <> 0 Then
                            sError = "Unable to load the month." & Environment.NewLine & Environment.NewLine & sView
                        End If
                    Case mcShow_Year
                        bShowData = True
                        lRetVal = LoadYear(dDate, sView)
                        If lRetVal <> 0 Then
                            sError = "Unable to load the year." & Environment.NewLine & Environment.NewLine & sView
                        End If
                    Case mcShow_Column
                        ' multiple calendars
                        bShowData = True
                        For lIndex = 0 To lDisplayCount
                            lRetVal = LoadDay2(lIndex, dDate, sView)
                            If lRetVal <> 0 Then
                                sError = "Unable to load the day's actions for column " & (lIndex + 1).ToString & "." _
                                    & Environment.NewLine & Environment.NewLine & sView
                                Exit For
                            End If
                        Next lIndex
                    Case Else
                        ' empty mode number at startup
                        ' should already be set to 0 (days)
                        bShowData = True
                        lRetVal = LoadDay2(0, dDate, sView)
                        If lRetVal <> 0 Then
                            sError = "Unable to load the day's actions." & Environment.NewLine & Environment.NewLine & sView
                        End If
                End Select

                ' record when data was last loaded
                If lRetVal = 0 Then
                    ' Stamped only after a successful load, so a failed reload leaves the previous
                    ' time in place.
                    mdLastLoadData_Date = Now
                End If

            End If

        End If

        ' show color keys
        If lRetVal = 0 Then
            ' A piece is shown when forced, or when it was reloaded and either if-modified is off
            ' or a change was found. For example, a color-key reload with if-modified on and no
            ' change shows nothing.
            If (bReloadColorKeys AndAlso bShowColorKeysIfModified AndAlso bShowDayColorKeys) _
                    OrElse (bReloadColorKeys AndAlso Not bShowColorKeysIfModified) _
                    OrElse bForceShowColorKeys Then

                lRetVal = FrmAccCalMainModDayColorKeys.ShowDayColorKeys(Me, lIndex2)
                If lRetVal <> 0 Then
                    sError = "Unable to show the color keys."
                End If
            End If
        End If

        ' show new day mini-calendar colors
        If lRetVal = 0 Then
            If (bReloadMiniCals AndAlso bShowMiniCalsIfModified AndAlso bShowMiniCals) _
                    OrElse (bReloadMiniCals AndAlso Not bShowMiniCalsIfModified) _
                    OrElse bForceShowMiniCals Then
                ' Clears all day colors first so that dates which lost their color no longer
                ' appear colored.
                calTrio.ClearColors()
                lRetVal = ShowMiniCalColors(lIndex2)
                If lRetVal <> 0 Then
                    sError = "Unable to show the mini-calendar colors."
                End If
            End If
        End If

        ' show actions in views
        If lRetVal = 0 Then
            ' The same show rule as above applies to the main view, keyed on bForceReloadData and
            ' bShowData.
            If (bForceReloadData AndAlso bShowDataIfModified AndAlso bShowData) _
                    OrElse (bForceReloadData AndAlso Not bShowDataIfModified) _
                    OrElse bForceShowData Then

                Select Case mShowMode
                    Case mcShow_Week
                        lRetVal = ShowWeek()
                        If lRetVal <> 0 Then
                            sError = "Unable to show the week's actions."
                        End If
                    Case mcShow_Month
                        lRetVal = ShowMonth()
                        If lRetVal <> 0 Then
                            sError = "Unable to show the month."
                        End If
                    Case mcShow_Year
                        lRetVal = ShowYear()
                        If lRetVal <> 0 Then
                            sError = "Unable to show the year."
                        End If
                    Case mcShow_Column
                        lRetVal = myShowColumns(-1)
                        If lRetVal <> 0 Then
                            sError = "Unable to show the multiple calendar actions."
                        End If
                    Case Else
                        lRetVal = myShowDay2(0)
                        If lRetVal <> 0 Then
                            sError = "Unable to show the day's actions."
                        End If
                End Select
            End If
        End If

        ' show calendar category names
        If lRetVal = 0 Then
            If (bReloadCalCats AndAlso bShowCalCatsIfModified AndAlso bShowCalCats) _
                    OrElse (bReloadCalCats AndAlso Not bShowCalCatsIfModified) _
                    OrElse bForceShowCalCats Then
                lRetVal = ShowCalCats(lIndex2)
                If lRetVal <> 0 Then
                    sError = "Unable to show the categories."
                End If
            End If
        End If

        ' update category name(s)
        If lRetVal = 0 Then
            ' Category text is refreshed after every successful pass, whether or not anything was
            ' shown.
            RefreshCategoryText()
        End If

L2:
        On Error Resume Next

        Cursor.Current = Cursors.Default


        ' Only the first failure's message is shown, because every later step checks lRetVal = 0
        ' and is skipped.
        If Not String.IsNullOrWhiteSpace(sError) Then
            mMainCal2.oaMsgBox(Me, sError)
        End If

        LoadData2 = lRetVal

        Exit Function

L3:
        ' A run-time error anywhere in the load becomes -4 and the generic message of the error
        ' handler's path.
        lRetVal = -4
        Resume L2

    End Function

    ' Handle: VB.Form.LoadDay2
    Private Function LoadDay2(lIndex As Integer, dDate As Date, ByRef sError As String) As Integer

        Dim lRetVal As Integer

        On Error GoTo L2

        ' Cleared so the caller sees text only when this load fails.
        sError = ""

        ' Requests one day of appointments, tasks and day colors for this column's user. Contact
        ' links, category links and reminders are requested only when those features are enabled.
        Dim dayRequest = New DorvaZa.CalView.DayRequest With {
            .aid = gApiAid,
            .sid = gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .AssignedToUid = msShowUids(lIndex),
            .ViewDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(dDate),
            .TodayDate = DorvaZa.ApiDateHelper.NoTimezoneDateOnly(Date.Now),
            .GetDayColors = True,
            .GetAppts = True,
            .GetTasks = True,
            .GetItemIsDeleted = False,
            .GetItemAssignedByMe = True,
            .GetItemContactLinks = Not AccLogin4.gFeatureStatus.IsCalContactDisabled,
            .GetItemCatLinks = Not AccLogin4.gFeatureStatus.IsCalCatDisabled,
            .GetItemReminders = Not AccLogin4.gFeatureStatus.IsReminderDisabled
        }
        ' The task look-ahead and look-back counts are set only when enabled in settings;
        ' otherwise they keep the request's default.
        If AccCalGlobalsNet.gCalUserSettings.ShowTodayTaskDaysAhead Then
            dayRequest.FutureNotDoneDayCount = AccCalGlobalsNet.gCalUserSettings.TodayTaskDaysAheadCount
        End If
        If AccCalGlobalsNet.gCalUserSettings.ShowTodayTaskDaysBack Then
            dayRequest.PastDoneDayCount = AccCalGlobalsNet.gCalUserSettings.TodayTaskDaysBackCount
        End If

        ' Asks for schedule slots from the start hour through the end hour, inclusive, at the
        ' configured interval.
        dayRequest.InsertSchedule = True
        dayRequest.IncludeScheduleEndHour = True
        dayRequest.ScheduleStartHour = AccCalGlobalsNet.gCalUserSettings.ScheduleStartHour
        dayRequest.ScheduleEndHour = AccCalGlobalsNet.gCalUserSettings.ScheduleEndHour
        dayRequest.ScheduleIntervalMinutes = AccCalGlobalsNet.gCalUserSettings.ScheduleTimeInterval

        ' Limits the day to this column's selected category filter.
        dayRequest.FilterByCalCatIDs = msShowCatID(lIndex)


        Dim dayGetProxy = New OaApiClient.CalView.Day(ApiHttpClient.gApiHttpClient)
        ' A failed call is thrown so that the handler at L2 turns it into sError and -3.
        If dayGetProxy.DoAction(dayRequest) <> 0 Then
            Throw New Exception(dayGetProxy.HttpError.Message)
        Else
            ' The slot is replaced only on success. After a failure it keeps the previous day's
            ' result.
            mViewDay(lIndex) = dayGetProxy.ResultObject
        End If

L1:
        On Error Resume Next

        Cursor.Current = Cursors.Default

        LoadDay2 = lRetVal

        Exit Function

L2:
        sError = Err.Description
        lRetVal = -3
        Resume L1

    End Function


End Class
End Namespace
