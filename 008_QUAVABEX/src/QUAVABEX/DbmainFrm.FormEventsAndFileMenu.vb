' Handles the main form's startup, shutdown and File/Tools menus. Load restores the window
' position, size, state and dashboard zoom saved in the registry. FormClosing writes them back
' before GracefulExit, and also sets the flag that Load checks. Lazily created accessors give the
' rest of the class shared helper forms, history lists and contact edit fields. Touch-screen
' sizing is computed from baseline toolbar sizes that Load captures, so Load must run before
' mySizeToolStrip. Closing the window and choosing File > Exit each ask through myQueryExitApp,
' but each is controlled by its own prompt setting.
Imports DorvaZa.Options
Imports DorvaZa.FieldList
Imports DorvaZa.CatCache
Imports QUAVABEX.Api.ModelsEx
Imports System.Collections.Generic
Imports DorvaZa
Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

#Region "Variables - Private"
    Private WithEvents TableLayoutPanel9 As TableLayoutPanel
    Private WithEvents Button1 As Button
    Private WithEvents tsbZipDistance As System.Windows.Forms.ToolStripButton

#End Region

#Region "Properties"

    Public Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
        Set(ByVal Value As String)
            msErrorDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns "NORMAL" when the backing field is Nothing, empty or whitespace, so
    ''' callers never see a blank status. The setter stores the value as given.
    ''' </summary>
    Public Property AppStatus() As String
        Get
            If String.IsNullOrWhiteSpace(msAppStatus) Then
                Return "NORMAL"
            Else
                Return msAppStatus
            End If

        End Get
        Set(ByVal Value As String)
            msAppStatus = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the raw field rather than AppStatus, so only an exact "BUSY" gives True. A Nothing
    ''' field compares as not equal and yields False.
    ''' </summary>
    Public ReadOnly Property IsAppStatusBusy As Boolean
        Get
            Return (msAppStatus = "BUSY")
        End Get
    End Property


    Public Property PBViewSettings() As PBViewSettingsEx
        Get
            Return mPBViewSettings
        End Get
        Set(value As PBViewSettingsEx)
            mPBViewSettings = value
        End Set
    End Property

    ''' <summary>
    ''' The form is created on first access and the same instance is returned after that, so every
    ''' caller shares one frmCatNet.
    ''' </summary>
    Public ReadOnly Property FormCatNet As frmCatNet
        Get
            If mFormCatNet Is Nothing Then
                mFormCatNet = New frmCatNet
            End If
            Return mFormCatNet
        End Get
    End Property

    ''' <summary>
    ''' Created on first access like FormCatNet, so every caller shares one frmCatSaveSRNet.
    ''' </summary>
    Public ReadOnly Property FormCatSaveSRNet As frmCatSaveSRNet
        Get
            If mFormCatSaveSRNet Is Nothing Then
                mFormCatSaveSRNet = New frmCatSaveSRNet
            End If
            Return mFormCatSaveSRNet
        End Get
    End Property


    ''' <summary>
    ''' When gCurrentUser is Nothing, returns the fixed literal instead of dereferencing it. Once
    ''' CurrentUser has run, this returns that object's UserID.
    ''' </summary>
    Public ReadOnly Property CurrentUserID As String
        Get
            If gCurrentUser Is Nothing Then
                Return "{00000000-0000-0000-0000-000000000000}"
            Else
                Return gCurrentUser.UserID
            End If
        End Get
    End Property
    ''' <summary>
    ''' Creates the login object on first use and stores it in the global gCurrentUser, so later
    ''' reads of CurrentUserID see this same object.
    ''' </summary>
    Public ReadOnly Property CurrentUser As AccNetworkLogin
        Get
            If gCurrentUser Is Nothing Then
                gCurrentUser = New AccNetworkLogin
            End If
            Return gCurrentUser
        End Get
    End Property

    ''' <summary>
    ''' GDIForm and GDIPictureBox use the same create-on-first-read pattern, each holding a single
    ''' instance in its backing field.
    ''' </summary>
    Public ReadOnly Property GDIForm As AccGDIForm
        Get
            If mGDIForm Is Nothing Then
                mGDIForm = New AccGDIForm
            End If
            Return mGDIForm
        End Get
    End Property

    Private ReadOnly Property GDIPictureBox As AccGDIPictureBox
        Get
            If mGDIPictureBox Is Nothing Then
                mGDIPictureBox = New AccGDIPictureBox
            End If
            Return mGDIPictureBox
        End Get
    End Property
    ''' <summary>
    ''' Returns the stored list itself, not a copy, so items a caller adds are visible to every
    ''' later reader.
    ''' </summary>
    Public ReadOnly Property HistorySearchItems As List(Of AccPBHistorySearchItem)
        Get
            On Error Resume Next

            If mHistorySearchItems Is Nothing Then
                mHistorySearchItems = New List(Of AccPBHistorySearchItem)
            End If
            Return mHistorySearchItems
        End Get
    End Property
    ''' <summary>
    ''' Same lazy pattern as HistorySearchItems: one shared list, created empty on first read.
    ''' </summary>
    Public ReadOnly Property HistoryContacts As List(Of AccPBHistoryContact)
        Get
            On Error Resume Next
            If mHistoryContacts Is Nothing Then
                mHistoryContacts = New List(Of AccPBHistoryContact)
            End If
            Return mHistoryContacts
        End Get
    End Property

    ''' <summary>
    ''' Creates an empty result on first read. GetCustomFieldIDFromName reads the backing field
    ''' directly and never calls this, so it does not create the result.
    ''' </summary>
    Public ReadOnly Property ContactEditFields As ContactEditListResult
        Get
            On Error Resume Next

            If mContactEditFields Is Nothing Then
                mContactEditFields = New ContactEditListResult
            End If
            Return mContactEditFields
        End Get
    End Property

    ''' <summary>
    ''' Returns "" in four cases: the name is blank, there are no custom fields, the name is empty
    ''' after its quotes are stripped, or no field matches. Otherwise it returns the FieldID of the
    ''' first field whose FieldName equals the name.
    ''' </summary>
    Public Function GetCustomFieldIDFromName(ByVal sFieldName As String) As String
        If String.IsNullOrWhiteSpace(sFieldName) Then Return ""
        ' If mContactEditFields or its CustomFields is Nothing, the null-conditional comparison
        ' yields Nothing, which the If treats as False.
        If mContactEditFields?.CustomFields?.Count > 0 Then
            Dim sFieldId = ""
            ' Removes one pair of surrounding double quotes and trims the rest. For example,
            ' "Region" in quotes becomes Region. A name that is only two quote marks becomes empty
            ' and returns "". A single quote mark fails the length test and is searched as it is.
            If sFieldName.StartsWith("""") AndAlso
                    sFieldName.EndsWith("""") AndAlso
                    sFieldName.Length > 1 Then
                sFieldName = sFieldName.Substring(1, sFieldName.Length - 2).Trim
            End If

            If sFieldName.Length > 0 Then
                Dim oCustom = mContactEditFields.CustomFields.Find(Function(X) X.FieldName = sFieldName)
                If oCustom IsNot Nothing Then
                    sFieldId = oCustom.FieldID
                End If
            End If
            Return sFieldId
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Returns the global settings object, not a copy held by the form.
    ''' </summary>
    Public ReadOnly Property UserSettings As AccPBUserSettingsNet
        Get
            On Error Resume Next
            Return gPBUserSettings
        End Get
    End Property

    Public Property CategoryCacheNet As CacheListResult
        Get
            Return mCategoryCacheNet
        End Get
        Set(value As CacheListResult)
            mCategoryCacheNet = value
        End Set
    End Property
    ''' <summary>
    ''' Requires a selected node in tvFolders. The node's Name is combined with the folder cache to
    ''' build the full folder name.
    ''' </summary>
    Public Function CurrentFolder() As String
        Return FolderCacheNameEx.FormatFullName(mFolderCacheNet, tvFolders.SelectedNode.Name)
    End Function

#End Region


#Region "Form Events"


    ''' <summary>
    ''' Under On Error Resume Next, a failing step is skipped and the rest of Load still runs.
    ''' </summary>
    Private Sub DbmainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Records the designer-time toolbar image size and button height before any touch-screen
        ' change, because mySizeToolStrip always sizes from these baselines.
        miSizeNormal_Toolbar = toolstripCrm.ImageScalingSize.Height
        miSizeNormal_ToolButton = tsbNewContact.Size.Height
        Dim oReg = New RegistryPBSettings
        ' Saved geometry is used only if a previous close stored the saved flag. Otherwise the
        ' form fills the primary screen's working area.
        If oReg.GetMainFormSaved() Then
            miSRTextSize = oReg.GetSRFontSize()
            miZoom = oReg.GetDashboardZoom()
            ' Computed after miZoom is loaded, so all three dashboards get the restored zoom.
            Dim decZoom = ZoomValue()
            ' The flag is forced on here, so all three dashboards zoom by font size.
            gBootstrap4 = True
            rbWebDashboard0.ZoomUsingFontSize = gBootstrap4
            rbWebDashboard1.ZoomUsingFontSize = gBootstrap4
            rbWebDashboard2.ZoomUsingFontSize = gBootstrap4
            rbWebDashboard0.Zoom = decZoom
            rbWebDashboard1.Zoom = decZoom
            rbWebDashboard2.Zoom = decZoom


            ' Looks for the screen whose working area contains the saved top-left corner. If no
            ' screen contains it, for example because that monitor is no longer attached, the
            ' primary screen's area is used.
            Dim ptLoc = oReg.GetMainFormLocation()
            Dim oScrn As Screen() = Screen.AllScreens
            Dim oMyScreen As Screen = Nothing
            Dim nMaxScreens As Integer = oScrn.GetUpperBound(0)
            Dim i As Integer
            For i = 0 To nMaxScreens
                If oScrn(i).WorkingArea.Contains(ptLoc) Then
                    oMyScreen = oScrn(i)
                    Exit For
                End If
            Next i
            If oMyScreen Is Nothing Then
                Me.Location = My.Computer.Screen.WorkingArea.Location
                Me.Size = My.Computer.Screen.WorkingArea.Size
            Else
                Me.Location = ptLoc
                Dim sizeForm = oReg.GetMainFormSize()
                ' The saved size is applied only if it fits inside that screen's working area. For
                ' example, on a 1920x1040 area a saved 2000x900 fails the width test, and the form
                ' keeps its current size at the saved location.
                If oMyScreen.WorkingArea.Height >= sizeForm.Height AndAlso
                        oMyScreen.WorkingArea.Width >= sizeForm.Width Then
                    Me.Size = sizeForm
                End If
            End If
            ' Any saved state other than Maximized, including Minimized, opens as Normal.
            If oReg.GetMainFormWindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If

        Else
            Me.Location = My.Computer.Screen.WorkingArea.Location
            Me.Size = My.Computer.Screen.WorkingArea.Size
        End If
        ' Processes pending window messages for about 20 ms, so the new location, size and state
        ' are handled before Load continues.
        Application.DoEvents()
        Dim dtTimeout = Now.AddMilliseconds(20)
        Do While dtTimeout > Now
            Application.DoEvents()
        Loop
        ' SystemEvents is static and keeps a reference to this handler. The mbHanderAdded flag
        ' lets FormClosing remove the handler exactly once.
        AddHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf SystemEvents_DisplaySettingsChanged
        mbHanderAdded = True
    End Sub

    Private mbInFormClosing As Boolean

    ''' <summary>
    ''' Runs at most once at a time: mbInFormClosing is set on entry and cleared at the end. A cancelled close
    ''' therefore leaves the form ready to be closed again, and a nested FormClosing during
    ''' GracefulExit returns at once.
    ''' </summary>
    Private Sub DbmainFrm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' this happens twice
        On Error Resume Next
        If mbInFormClosing Then Return
        mbInFormClosing = True
        Dim bClose As Boolean = True
        ' Detaches from the static DisplaySettingsChanged event so it no longer calls into this
        ' form.
        If mbHanderAdded Then
            RemoveHandler Microsoft.Win32.SystemEvents.DisplaySettingsChanged, AddressOf SystemEvents_DisplaySettingsChanged
            mbHanderAdded = False
        End If
        tvCat.Visible = False
        cmdReloadCats.Visible = False

        ' Only user-initiated closes can prompt. Closes for other reasons, such as a Windows
        ' shutdown or an Application.Exit call, skip the dialog and go straight to saving.
        If e.CloseReason = CloseReason.UserClosing Then
            If gPBUserSettings.PromptOnCloseForm Then
                bClose = myQueryExitApp()
                If bClose Then
                    ' Repaints the main window once the exit dialog has closed.
                    Refresh()
                End If
            End If
        End If
        If bClose Then
            Dim oReg = New RegistryPBSettings
            oReg.SaveSRFontSize(miSRTextSize)
            oReg.SaveDashboardZoom(miZoom)
            oReg.SaveMainFormWindowState(Me.WindowState)
            ' In Normal state the current bounds are saved. When maximized or minimized,
            ' RestoreBounds is saved instead, so Load later restores the pre-maximize position and
            ' size.
            If Me.WindowState = FormWindowState.Normal Then
                oReg.SaveMainFormLocation(Me.Location)
                oReg.SaveMainFormSize(Me.Size)
            Else
                oReg.SaveMainFormLocation(Me.RestoreBounds.Location)
                oReg.SaveMainFormSize(Me.RestoreBounds.Size)
            End If
            ' Sets the flag that Load checks before trusting any saved geometry.
            oReg.SaveMainFormSaved(True)
            GracefulExit(True)
        Else
            ' Cancelling keeps the form open when the user declines in the exit dialog.
            e.Cancel = True
        End If
        mbInFormClosing = False
    End Sub

    Private Sub SystemEvents_DisplaySettingsChanged(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next
        ' Shows the switch-screen button only while more than one monitor is attached. This is
        ' re-evaluated each time display settings change.
        tsbSwitchScreen.Visible = (Screen.AllScreens.Count > 1)
    End Sub

    ''' <summary>
    ''' Resize events that arrive while the form is not yet visible are ignored, so RedisplayAll
    ''' runs only once the form is shown.
    ''' </summary>
    Private Sub DbmainFrm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Visible Then
            RedisplayAll(True)
        End If
    End Sub


#End Region


#Region "Search For Duplicates"

    ''' <summary>
    ''' Each duplicate-search menu item differs only in the SearchSame_Enum value it passes,
    ''' together with this form, to SearchSameContactNet.
    ''' </summary>
    Private Sub tsmSameCompanyExact_Click(sender As Object, e As EventArgs) Handles tsmSameCompanyExact.Click
        SearchSameContactNet(Me, SearchSame_Enum.CompanyExact)
    End Sub

    Private Sub tsmSameCompanyFirstWord_Click(sender As Object, e As EventArgs) Handles tsmSameCompanyFirstWord.Click
        SearchSameContactNet(Me, SearchSame_Enum.CompanyFirstWord)
    End Sub
    Private Sub tsmSameLastName_Click(sender As Object, e As EventArgs) Handles tsmSameLastName.Click
        SearchSameContactNet(Me, SearchSame_Enum.LastName)
    End Sub

    Private Sub tsmSameFirstName_Click(sender As Object, e As EventArgs) Handles tsmSameFirstName.Click
        SearchSameContactNet(Me, SearchSame_Enum.FirstName)
    End Sub

    Private Sub tsmSameFirstLastName_Click(sender As Object, e As EventArgs) Handles tsmSameFirstLastName.Click
        SearchSameContactNet(Me, SearchSame_Enum.FirstLastName)
    End Sub

    Private Sub tsmSameStreetCity_Click(sender As Object, e As EventArgs) Handles tsmSameStreetCity.Click
        SearchSameContactNet(Me, SearchSame_Enum.StreetCity)
    End Sub


    Private Sub tsmSameStreetCityExact_Click(sender As Object, e As EventArgs) Handles tsmSameStreetCityExact.Click
        SearchSameContactNet(Me, SearchSame_Enum.StreetCityExact)
    End Sub


    Private Sub tsmSameCity_Click(sender As Object, e As EventArgs) Handles tsmSameCity.Click
        SearchSameContactNet(Me, SearchSame_Enum.City)
    End Sub

    Private Sub tsmSameState_Click(sender As Object, e As EventArgs) Handles tsmSameState.Click
        SearchSameContactNet(Me, SearchSame_Enum.State)
    End Sub

    Private Sub tsmSameZip_Click(sender As Object, e As EventArgs) Handles tsmSameZip.Click
        SearchSameContactNet(Me, SearchSame_Enum.Zip)
    End Sub

    Private Sub tsmSameAreaCode_Click(sender As Object, e As EventArgs) Handles tsmSameAreaCode.Click
        SearchSameContactNet(Me, SearchSame_Enum.AreaCode)
    End Sub

    Private Sub tsmSamePhone_Click(sender As Object, e As EventArgs) Handles tsmSamePhone.Click
        SearchSameContactNet(Me, SearchSame_Enum.Phone)
    End Sub


    Private Sub tsmSameEmailAddress_Click(sender As Object, e As EventArgs) Handles tsmSameEmailAddress.Click
        SearchSameContactNet(Me, SearchSame_Enum.EmailAddress)
    End Sub
    Private Sub tsmSameEmailDomain_Click(sender As Object, e As EventArgs) Handles tsmSameEmailDomain.Click
        SearchSameContactNet(Me, SearchSame_Enum.EmailDomain)
    End Sub



#End Region
#Region "Column Menu"
    ''' <summary>
    ''' When touch mode is on, adds miSizeAdjust_Toolbar to both baselines. For example, a baseline
    ''' of 16 with an adjustment of 8 gives 24x24 images. When it is off, the baselines are restored
    ''' as they are.
    ''' </summary>
    Private Sub mySizeToolStrip(ByVal pToolStrip As ToolStrip)
        Dim szButton As Size
        If mPBViewSettings.TouchScreenIsOn Then
            pToolStrip.ImageScalingSize =
                New Size(miSizeNormal_Toolbar + miSizeAdjust_Toolbar,
                         miSizeNormal_Toolbar + miSizeAdjust_Toolbar)
            szButton = New Size(miSizeNormal_ToolButton + miSizeAdjust_Toolbar,
                                miSizeNormal_ToolButton + miSizeAdjust_Toolbar)
        Else
            pToolStrip.ImageScalingSize =
                New Size(miSizeNormal_Toolbar, miSizeNormal_Toolbar)
            szButton = New Size(miSizeNormal_ToolButton,
                                miSizeNormal_ToolButton)
        End If
        ' Only ToolStripButton and ToolStripDropDownButton items are resized. Separators, labels
        ' and other item types keep their size.
        For Each oobj In pToolStrip.Items
            If TypeOf oobj Is ToolStripButton Then
                DirectCast(oobj, ToolStripButton).Size = szButton
            ElseIf TypeOf oobj Is ToolStripDropDownButton Then
                DirectCast(oobj, ToolStripDropDownButton).Size = szButton
            End If
        Next
    End Sub
    ''' <summary>
    ''' Touch mode sets the header panel height to 40 instead of 30, the main menu font to 11 points
    ''' instead of 9, and both splitters to 8 pixels instead of 4. Any exception is shown in a
    ''' message instead of propagating.
    ''' </summary>
    Private Sub mySizeForTouchScreen()
        Try
            Dim nHeight As Integer
            If mPBViewSettings.TouchScreenIsOn Then
                nHeight = 40
            Else
                nHeight = 30
            End If

            TableLayoutPanel4.Size = New Size(TableLayoutPanel4.Width, nHeight)
            ' Sizes all three toolbars from the baselines captured in Load.
            mySizeToolStrip(toolstripCrm)
            mySizeToolStrip(Toolbar2)

            mySizeToolStrip(ToolBarDash)
            Dim fFont As Font
            If mPBViewSettings.TouchScreenIsOn Then
                fFont = New Font(MainMenu1.Font.FontFamily, 11)
            Else
                fFont = New Font(MainMenu1.Font.FontFamily, 9)
            End If
            MainMenu1.Font = fFont
            If mPBViewSettings.TouchScreenIsOn Then
                splitFolderNew.SplitterWidth = 8
                splitDashboardNew.SplitterWidth = 8
            Else
                splitFolderNew.SplitterWidth = 4
                splitDashboardNew.SplitterWidth = 4
            End If
        Catch ex As Exception
            oaMsgBox(Me, "Unable to resize: " & ex.ToString, "")
        End Try
    End Sub
    Private Sub tsbTouchScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTouchScreen.Click
        ' Flips the setting first, so mySizeForTouchScreen reads the new value.
        mPBViewSettings.TouchScreenIsOn = Not mPBViewSettings.TouchScreenIsOn

        mySizeForTouchScreen()

    End Sub
    ''' <summary>
    ''' Double-clicking a toolbar opens the customize dialog on that toolbar's tab.
    ''' </summary>
    Private Sub toolstripMarketing_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolstripMarketing.DoubleClick
        myCustomizeMainScreen(CustomizeMainScreenDefault_Enum.Marketing)

    End Sub

    Private Sub toolstripCrm_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles toolstripCrm.DoubleClick
        myCustomizeMainScreen(CustomizeMainScreenDefault_Enum.Crm)

    End Sub


    Private Sub ToolBarDash_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolBarDash.DoubleClick
        myCustomizeMainScreen(CustomizeMainScreenDefault_Enum.Dashboard)

    End Sub
    ''' <summary>
    ''' Opens the toolbar and layout customization dialog on the requested tab. The main screen is
    ''' redrawn only if the dialog reports it saved.
    ''' </summary>
    Private Sub myCustomizeMainScreen(ByVal iDefaultTab As CustomizeMainScreenDefault_Enum)
        Try
            ' Builds a semicolon-delimited list that starts with ";", so each name is wrapped as
            ' ";Name;". With background intel off, the list is ";TabPageBackground;" and that tab
            ' is passed to the dialog as ignored.
            Dim sIgnoreControls As String = ";"
            If mAddinSettings.BackgroundIntel = False Then
                sIgnoreControls &= "TabPageBackground;"
            End If
            Using frmToolbarSetup = New frmOptionsPBViewApi
                ' The user settings are saved before the dialog is set up from the current and
                ' default view settings.
                gPBUserSettings.SaveSettings()
                frmToolbarSetup.SetupForm(mPBViewSettings, mPBViewDefaultSettings, sIgnoreControls,
                toolstripMarketing, toolstripCrm, ToolBarDash)
                Select Case iDefaultTab
                    Case CustomizeMainScreenDefault_Enum.Marketing
                        frmToolbarSetup.SelectTab_Marketing()
                    Case CustomizeMainScreenDefault_Enum.Crm
                        frmToolbarSetup.SelectTab_Crm()
                    Case CustomizeMainScreenDefault_Enum.Dashboard
                        frmToolbarSetup.SelectTab_Dashboard()
                    Case CustomizeMainScreenDefault_Enum.Other
                        frmToolbarSetup.SelectTab_Other()
                    ' Any value not listed, including a default value, opens on the Folders tab.
                    Case Else
                        frmToolbarSetup.SelectTab_Folders()
                End Select
                frmToolbarSetup.ShowDialog()
                If frmToolbarSetup.IsSaved Then
                    ' RedisplayAll(True) is called only when the dialog reports IsSaved; if it was
                    ' closed without saving, the screen is left as it was.
                    RedisplayAll(True)
                End If
            End Using
        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub
#End Region

#Region "File Menu/Tools"
    Private Sub mnuMyAccount_Click(sender As Object, e As EventArgs) Handles mnuMyAccount.Click
        MyAccountWebsite()
    End Sub
    Private Sub mnuFile_AdvAdmin_ResetToEveryone_Click(sender As Object, e As EventArgs) Handles mnuFile_AdvAdmin_ResetToEveryone.Click
        ResetToEveryone(Me)
    End Sub
    Private Sub mnuFile_AdvAdmin_ContactAccess_Click(sender As Object, e As EventArgs) Handles mnuFile_AdvAdmin_ContactAccess.Click
        SetContactAccessLevel(Me)
    End Sub

    Private Sub mnu_File_Admin_SearchByUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_File_Admin_SearchByUser.Click
        AdminSearchByUser(Me)
    End Sub
    Private Sub mnuFile_Admin_SearchByMyPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Admin_SearchByMyPB.Click
        myAdminSearchByMyPB(Me)
    End Sub
    Private Sub mnu_File_Admin_SearchByContactAccessLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_File_Admin_SearchByContactAccessLevel.Click
        myAdminSearchByContactAccessLevel(Me)
    End Sub


    Private Sub mnuFile_PrintReview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintReview.Click
        ReviewContact(Me, "", True)
    End Sub
    Private Sub mnuFile_PrintWiz_Cat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintWiz_Cat.Click
        myPrintCats(Me)
    End Sub
    Private Sub mnuFile_LoginRecoverySetup_Click(sender As System.Object, e As System.EventArgs) Handles mnuFile_LoginRecoverySetup.Click
        LoginRecoverySetup(Me)
    End Sub
    Private Sub mnuFile_ChangePW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ChangePW.Click
        ChangeUserPW(Me)
    End Sub


    Private Sub mnuFile_PrintWiz_SR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintWiz_SR.Click
        myPrintSR(Me)
    End Sub
    Private Sub mnuFile_PrintWiz_MergeFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintWiz_MergeFields.Click
        myPrintMergeFields(Me)
    End Sub
    Private Sub mnuFile_PrintWiz_SRListing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintWiz_SRListing.Click
        myPrintSRListing(Me)
    End Sub
    Private Sub mnuFile_StopPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_StopPrint.Click
        On Error Resume Next
        ' The value returned by gbBusyOn is handed back to gBusyOff, and a wait cursor is shown
        ' while StopPrint runs.
        Dim bBusyOn = gbBusyOn()
        Cursor.Current = Cursors.WaitCursor
        StopPrint()
        gBusyOff(bBusyOn)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Cancels the background print document if one exists. Then, whether or not one existed, it
    ''' calls mySetPrintMenus(True) so the print menus are reset.
    ''' </summary>
    Public Sub StopPrint()
        On Error Resume Next
        If mBackgroundQUAVABEXPrintDoc IsNot Nothing Then
            mBackgroundQUAVABEXPrintDoc.CancelPrint()
        End If
        mySetPrintMenus(True)
    End Sub
    Private Sub mnuTools_AddCounty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTools_AddCounty.Click
        AddCounty(Me)
    End Sub
    Private Sub mnuFile_ClearAutoLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ClearAutoLogin.Click
        On Error Resume Next
        Dim bBusyOn = gbBusyOn()
        ' The registry is cleared only if the user answers Yes. All three flags are passed as
        ' True, which is wider than the password-only menu item.
        If oaMsgBoxYesNo(Me, "Auto Login Settings enable you to start this application without" &
                    Environment.NewLine & "having to enter your user name and password." & Environment.NewLine &
                    Environment.NewLine & "Are you sure you want to clear any saved Auto Login Settings?", "", False, False) Then
            Dim reg As New AccClientLoginRegistry
            reg.ClearRegistrySettings(True, True, True)
        End If
        gBusyOff(bBusyOn)
    End Sub

    Private Sub mnuFile_ClearAutoLoginPW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ClearAutoLoginPW.Click
        On Error Resume Next
        Dim bBusyOn = gbBusyOn()
        If oaMsgBoxYesNo(Me, "This will clear any password you have saved for Auto Login." &
                    Environment.NewLine & Environment.NewLine & "Are you sure you want to clear any saved Auto Login Password?", "", False, False) Then
            Dim reg As New AccClientLoginRegistry
            ' Passes only the third flag as True, the narrower call used for clearing just the
            ' saved password.
            reg.ClearRegistrySettings(False, False, True)
        End If
        gBusyOff(bBusyOn)
    End Sub


    Private Sub mnuFile_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Exit.Click
        On Error Resume Next
        Dim bOKClose As Boolean

        Dim bBusyOn = gbBusyOn()
        ' Uses PromptOnFileExit, a separate setting from the PromptOnCloseForm checked in
        ' FormClosing, so the menu and the window close can behave differently.
        If gPBUserSettings.PromptOnFileExit Then
            bOKClose = myQueryExitApp()
            If bOKClose Then
                Refresh()
            End If
        Else
            bOKClose = True
        End If
        If bOKClose Then
            GracefulExit(True)
        End If
        gBusyOff(bBusyOn)

    End Sub
    ''' <summary>
    ''' The function-name variable starts as False and becomes True only when the dialog reports
    ''' bExit. Choosing minimize minimizes the main window and returns False, so the app keeps
    ''' running.
    ''' </summary>
    Private Function myQueryExitApp() As Boolean
        On Error Resume Next
        Dim bBusyOn = gbBusyOn()
        ' A minimized main window is restored first, so the exit dialog is not shown over a hidden
        ' window.
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
        End If
        Using frm = New frmExit
            frm.ShowForm()
            If frm.bExit Then
                myQueryExitApp = True
            ElseIf frm.bMinimize Then
                WindowState = FormWindowState.Minimized
            End If
            frm.Close()
        End Using
        gBusyOff(bBusyOn)
        Return myQueryExitApp
    End Function


    Private Sub mnuFile_Admin_CustomFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Admin_CustomFields.Click
        myAdminCustomFields(Me)
    End Sub
    Private Sub mnuFile_Admin_UserSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Admin_UserSettings.Click
        myAdminUserSettings(Me)
    End Sub

    ''' <summary>
    ''' The four contact-owner items each pass this form to a different owner-assignment routine:
    ''' the current SR, a chosen user, the current user, or no owner.
    ''' </summary>
    Private Sub mnuFile_ContactOwner_SR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ContactOwner_SR.Click
        SetContactOwnerForCurrentSR(Me)
    End Sub

    Private Sub mnuFile_ContactOwner_ToAny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ContactOwner_ToAny.Click
        SetContactOwnerSelect(Me)
    End Sub

    Private Sub mnuFile_ContactOwner_ToMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ContactOwner_ToMe.Click
        SetContactOwnerToMe(Me)
    End Sub

    Private Sub mnuFile_ContactOwner_ToUnowned_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ContactOwner_ToUnowned.Click
        SetContactOwnerToNoOwner(Me)
    End Sub

    ''' <summary>
    ''' The custom, panel and standard field editors are each opened by passing this form to their
    ''' own routine.
    ''' </summary>
    Private Sub mnuFile_FieldsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_FieldsCustom.Click
        FieldsCustomEditNet(Me)
    End Sub
    Private Sub mnuFile_FieldsPanels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_FieldsPanels.Click
        FieldPanelsEditNet(Me)
    End Sub
    Private Sub mnuFile_FieldsStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_FieldsStandard.Click
        FieldsStandardEditNet(Me)
    End Sub

    Private Sub mnuFile_PrintWiz_AllFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintWiz_AllFolders.Click
        myPrintAllFolders(Me)
    End Sub
    Private Sub mnuFile_PrintWiz_Contact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_PrintWiz_Contact.Click
        myContactPrint(Me)
    End Sub

    Private Sub mnuFile_Labels_Contact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Labels_Contact.Click
        myLabelWizContact(Me)
    End Sub
#End Region

End Class
End Namespace
