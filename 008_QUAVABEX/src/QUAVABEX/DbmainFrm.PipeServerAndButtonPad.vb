' Sets the main form's menus from the user's phonebook rights and feature switches. It also
' answers requests that arrive on a named pipe and runs a floating button pad. A pipe request goes
' from the server's RequestData event onto the UI thread through Invoke. ParseRequest then splits
' it, and it is sent either to the phonebook command API or to the message handler. The result
' comes back through the shared field msDoRequestDataResult before RequestComplete is set. The
' button pad is a picture box placed over panelSR that the user can drag, and it is driven by a
' one-shot timer whose Tag carries the pending command.
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.Runtime.Remoting
Imports System.Security.Cryptography
Imports System.Drawing.Text
Imports DorvaZa
Imports Newtonsoft.Json

Namespace QUAVABEX
Partial Public Class DbmainFrm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read-only phonebook rights override the other rights, because most flags below are ANDed
    ''' with Not bReadOnly. Any exception returns -146. On success the function ends without a
    ''' Return, so it yields the default 0. The add-in menu is set up near the end, and its error
    ''' text is discarded.
    ''' </summary>
    Private Function mySetupMenus(ByVal bAdvancedSwitch As Boolean) As Integer
        'Below sets up the menus for this forms menu bar  

        'NOTE:  We can disable menu options by setting them to .enabled = false
        'NOTE:  If phonebook is not giving user RW access, we set Contacts to Readonly ...

        Try
            ' Computed once and reused by almost every visibility flag that follows.
            Dim bReadOnly As Boolean = ApiRights.IsUserLevelReadOnly(mAccPBUserRights.gPBUserRights)

            Dim bAdmin As Boolean = gCurrentUser.IsAdmin

            ' Needs both admin status and write access. For example, an admin whose phonebook
            ' rights are read-only gets this menu hidden and disabled.
            mnuFile_Admin.Visible = (bAdmin And (Not bReadOnly))
            mnuFile_Admin.Enabled = (bAdmin And (Not bReadOnly))


            ' Same rule as the admin menu, plus the caller's advanced switch. The function's
            ' parameter is the only thing that can turn it on.
            mnuFile_AdvAdmin.Visible = (bAdmin And bAdvancedSwitch And (Not bReadOnly))
            mnuFile_AdvAdmin.Enabled = (bAdmin And bAdvancedSwitch And (Not bReadOnly))

            '07/21/2016 -- Login Recovery
            mnuFile_LoginRecoverySetup.Visible = Not gCurrentUser.IsLoginRecoveryDisabled

            'batch changes
            Dim bbatch As Boolean = (gPBUserRights.ContactOwner_AssignAny And (Not bReadOnly))
            ' Every contact-owner batch item shares the one flag bbatch, so the whole group
            ' appears or vanishes together.
            mnuFile_ContactOwner.Visible = bbatch
            mnuFile_ContactOwnerSep.Visible = bbatch
            mnuFile_ContactOwner.Visible = bbatch
            mnuFile_ContactOwnerSep.Visible = bbatch
            mnuFile_ContactOwner_ToMe.Visible = bbatch
            mnuFile_ContactOwner_ToUnowned.Visible = bbatch
            mnuFile_ContactOwner_ToAny.Visible = bbatch
            mnuFile_ContactOwner_Sep.Visible = bbatch
            mnuFile_ContactOwner_SR.Visible = bbatch

            ' Group change needs the change right and group delete needs the delete right, and
            ' both also need write access.
            Dim bRights As Boolean = gPBUserRights.Contact_GroupChange
            Dim bCanWrite As Boolean = (bRights And (Not bReadOnly))
            Dim bCanDelete As Boolean = (gPBUserRights.Contact_GroupDelete And (Not bReadOnly))

            mnuSR_GroupChange.Visible = bCanWrite
            mnuSR_GroupChange_Address.Visible = bCanWrite
            mnuSR_GroupChange_Phone.Visible = bCanWrite
            mnuSR_GroupChange_EmailDomain.Visible = bCanWrite
            mnuSR_GroupChange_Website.Visible = bCanWrite
            mnuSR_GroupChange_SetCompanyLink.Visible = bCanWrite
            mnuSR_GroupChange_Field.Visible = bCanWrite
            mnuSR_GroupChange_CopyCustom.Visible = bCanWrite

            mnuSR_GroupDelete.Visible = bCanDelete

            ' The separator shows when at least one of the group items above is visible.
            mnuSR_Group_Sep.Visible = ((bCanWrite Or bCanDelete) And (Not bReadOnly))

            mnuSR_SaveToCat.Visible = Not bReadOnly

            mnuCategories_Undelete.Visible = Not bReadOnly

            'ID 147 Hide Actions, Emails, Contact files in menus if User no has no rights
            'handled this using PB rights.

            mnuContact_Edit.Visible = Not bReadOnly
            mnuContact_Delete.Visible = Not bReadOnly
            mnuContact_Sep2.visible = Not bReadOnly
            mnuContact_New.Visible = Not bReadOnly
            mnuContact_NewUse.Visible = Not bReadOnly

            'Database Menu - OaApi

            'OaApi
            mnuTools_MergeContacts.Visible = (gPBUserRights.DupMerge_Contact And (Not bReadOnly))
            mnuTools_DupRemove.Visible = (gPBUserRights.DupMerge_MultipleContacts And (Not bReadOnly))

            'OaApi, 11/21/2011
            If (gFeatureStatus.IsDisableZipcodeLookup) Then
                ' Zipcode tools are only ever hidden here. Nothing in this method sets them back
                ' to visible when the switch is off.
                mnuTools_Zipcode.Visible = False
                mnuTools_ZIPDistance.Visible = False
                mnuTools_FindZipCodes.Visible = False
                mnuTools_AddCounty.Visible = False
            End If

            Dim sError As String = ""

            mySetupAddInMenu(sError)

            ' The toolbar button copies the menu item's visibility, so this line must run after
            ' mnuSR_SaveToCat is set above.
            tsbSaveToCat.Visible = mnuSR_SaveToCat.Visible
        Catch Ex As Exception
            Return -146
        End Try
    End Function
    ''' <summary>
    ''' Each add-in item needs its user setting turned on and its feature switch not disabled. On
    ''' success it returns 0 with sError empty. If an exception occurs, it returns -110 and puts the
    ''' exception text in sError.
    ''' </summary>
    Public Function mySetupAddInMenu(Optional ByRef sError As String = "") As Integer
        Try
            sError = ""

            Dim bWord As Boolean = (mAddinSettings.AccMenuMSWord AndAlso (Not gFeatureStatus.IsDisableAccMenuWord))
            Dim bWP As Boolean = (mAddinSettings.AccMenuWordPerfect AndAlso (Not gFeatureStatus.IsDisableAccMenuWP))

            mnuAddIn_AccMenuInMSWord.Visible = bWord
            mnuAddIn_AccMenuInWP.Visible = bWP
            ' The separator shows if either word-processor item is visible.
            mnuAddIn_AccMenuSep.Visible = bWord OrElse bWP

            Dim bOutlook As Boolean = (Not gFeatureStatus.IsDisableOutlookSyncUser AndAlso mAddinSettings.OutlookSync)

            mnuAddIn_OutlookInstall.Visible = bOutlook
            mnuAddIn_OutlookSep.Visible = bOutlook

            mnuAddIn_ContactRefSearch.Visible = mAddinSettings.ContactRefSearch

            ' When intels are disabled by a feature switch, neither the tab nor the menu item is
            ' touched, so they keep their earlier state.
            If (Not gFeatureStatus.IsDisableIntels) Then
                If (mAddinSettings.BackgroundIntel) Then
                    ' The Contains checks let this method run repeatedly without adding the tab
                    ' twice or removing a tab that isn't there.
                    If (Not TabControlDash2.TabPages.Contains(TabPageBackground)) Then
                        TabControlDash2.TabPages.Add(TabPageBackground)
                    End If
                    mnuContact_EditIntels.Visible = True
                Else
                    If (TabControlDash2.TabPages.Contains(TabPageBackground)) Then
                        TabControlDash2.TabPages.Remove(TabPageBackground)
                    End If
                    mnuContact_EditIntels.Visible = False
                End If
            End If

            ' Passes the same settings to the contact edit form so its options match this menu.
            mContactEditForm.SetupFormOptions(mAddinSettings)
        Catch Ex As Exception
            sError = Ex.ToString()
            Return -110
        End Try
    End Function

    '2.7.4.0 Task 1081
    Private Sub tsbDashOAMobile_Click(sender As Object, e As EventArgs) Handles tsbDashOAMobile.Click
        ' Each dashboard toolbar button below hands this form to a routine that does the actual
        ' work.
        OpenContactInOAMobile(Me)
    End Sub
    Private Sub tsbDashPrint_Click(sender As Object, e As EventArgs) Handles tsbDashPrint.Click
        myContactPrint(Me)
    End Sub

    Private Sub tsbDashFolders_Click(sender As Object, e As EventArgs) Handles tsbDashFolders.Click
        ContactAddToPBNet(Me)
    End Sub

    Private Sub tsbDashMailingLists_Click(sender As Object, e As EventArgs) Handles tsbDashMailingLists.Click
        EditContactMailingListsNet(Me)
    End Sub

    Private Sub tsbDashCategories_Click(sender As Object, e As EventArgs) Handles tsbDashCategories.Click
        ContactAddToCatsNet(Me)
    End Sub
    '2.8.6.0 Task 1282
    Private Sub tsbMarketingFolders_Click(sender As Object, e As EventArgs) Handles tsbMarketingFolders.Click
        myEditWebsiteContactLinks_default(Me)
    End Sub

    Private Sub tsbDashDataSheet_Click(sender As Object, e As EventArgs) Handles tsbDashDataSheet.Click
        EditContactDataSheet(Me, "")
    End Sub

    Private Sub tsbDashAction_Click(sender As Object, e As EventArgs) Handles tsbDashAction.Click
        NewActionNet(Me)
    End Sub

    Private Sub tsbDashSendEmail_Click(sender As Object, e As EventArgs) Handles tsbDashSendEmail.Click
        myContactSendEmailNew(Me)
    End Sub

    Private Sub tsbDashPasteTo_Click(sender As Object, e As EventArgs) Handles tsbDashPasteTo.Click
        CopyContactListToClipboard(Me)
    End Sub

    ''' <summary>
    ''' Splits the command on character code 1 into message, sender user ID and up to three
    ''' parameters. Missing trailing fields stay empty: with only message and sender, iLast is 1 and
    ''' all params are "". A blank message or an exception falls through to the default return of 0.
    ''' </summary>
    Private Function DoPipeMessage(ByRef sCommand As String) As Integer
        Try
            Dim sMessage As String = ""
            Dim sFromUserID As String = ""
            Dim sParam1 As String = ""
            Dim sParam2 As String = ""
            Dim sParam3 As String = ""

            'I am going to ignore the mVersion field essentially expecting ALL Phonebook apps to have WITH VERSION in the message
            'ALL AVATAR messages also have to go thru an additional function, convert to AvatarMessage

            Dim arrParms() As String = Split(sCommand, Convert.ToChar(1))

            Dim iLast As Integer = UBound(arrParms)

            If (iLast >= 0) Then
                sMessage = arrParms(0)
            End If

            If (iLast >= 1) Then
                sFromUserID = arrParms(1)
            End If

            If (iLast >= 2) Then
                sParam1 = arrParms(2)
            End If

            If (iLast >= 3) Then
                sParam2 = arrParms(3)
            End If

            If (iLast >= 4) Then
                sParam3 = arrParms(4)
            End If

            ' Only a non-empty message is sent on to the handler, and its result is passed back.
            If (sMessage.Length > 0) Then
                '2.8.0.2 Undo: 1851 Phone Book does not correctly report bytes back
                'Task 2004 correct commeted out code to send NO RESPONSES when process PB commands
                Return myDoPipeMessage(sMessage, sFromUserID, sParam1, sParam2, sParam3)
            End If

        Catch Ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Acts only on messages whose sender equals CurrentUserID or the literal ID in the condition.
    ''' Unknown messages are ignored. The function has no Return, so it yields 0, which
    ''' DoRequestData reports as OK.
    ''' </summary>
    Private Function myDoPipeMessage(ByRef sMessage As String, ByRef sFromUserID As String, ByRef sParam1 As String, ByRef sParam2 As String, ByRef sParam3 As String) As Integer
        On Error Resume Next

        'handles messages from any phonebook apps open on this computer
        'cause phonebook apps send messages thru a window messags we end up doing this NOT entirely thread safe

        'NO RESPONSES this block of code

        If (sFromUserID = CurrentUserID) Or (sFromUserID = "{00000000-0000-0000-0000-000000000000}") Then
            Select Case sMessage
                Case "shutdownplease"
                    ' shutdownplease is ignored while the app is busy. shutdownnow exits
                    ' regardless.
                    If (IsAppStatusBusy = False) Then GracefulExit(True)
                Case "shutdownnow"
                    GracefulExit(True)
            End Select

            ' calusersetting also requires param1 to contain the current user ID, checked with
            ' Contains, so a longer string holding that ID matches. Param2 is the setting name and
            ' param3 is its value.
            If (sParam1.Contains(CurrentUserID)) Then
                '2.8.4.0 Task 1450
                Select Case sMessage
                    Case "calusersetting"
                        mySetCalUserSetting(sParam2, sParam3)
                End Select
            End If
        End If

    End Function

    ''' <summary>
    ''' Setting names are compared case-sensitively, and unknown names do nothing. Numeric values
    ''' use Val, which reads a leading number: "30min" gives 30 and "abc" gives 0.
    ''' </summary>
    Private Sub mySetCalUserSetting(sSetting As String, sValue As String)
        On Error Resume Next


        Select Case sSetting
            Case "ShowDaysFromToday" : gCalUserSettings.ShowDaysFromToday = myConvertToBool(sValue)
            Case "ShowDaysFromJan1" : gCalUserSettings.ShowDaysFromJan1 = myConvertToBool(sValue)
            Case "ApptDuration" : gCalUserSettings.ApptDuration = Val(sValue)
            Case "ScheduleStartHour" : gCalUserSettings.ScheduleStartHour = Val(sValue)
            Case "ScheduleTimeInterval" : gCalUserSettings.ScheduleTimeInterval = Val(sValue)
            Case "ShowMediumPriority" : gCalUserSettings.ShowMediumPriority = myConvertToBool(sValue)
            Case "ShowSubPriority" : gCalUserSettings.ShowSubPriority = myConvertToBool(sValue)
            Case "StartOnMonday" : gCalUserSettings.StartOnMonday = myConvertToBool(sValue)
            Case "ReminderSoundMode" : gCalUserSettings.ReminderSoundModeAsString = sValue
            ' Sound path and file are trimmed, but the mode string is stored as given.
            Case "ReminderSoundPath" : gCalUserSettings.ReminderSoundPath = sValue.Trim
            Case "ReminderSoundFile" : gCalUserSettings.ReminderSoundFile = sValue.Trim
        End Select

    End Sub
    ''' <summary>
    ''' Any non-zero leading number is True: "1" and "-1" give True, while "0", "" and "yes" give
    ''' False.
    ''' </summary>
    Private Function myConvertToBool(ByVal sValue As String) As Boolean
        On Error Resume Next


        Dim b As Boolean = False

        If (Val(sValue) <> 0) Then
            b = True
        End If

        Return b

    End Function

    ''' <summary>
    ''' Declared WithEvents so that mPipeServer_RequestData is bound to the server's RequestData
    ''' event.
    ''' </summary>
    Private WithEvents mPipeServer As AccPipeServer

    Public Sub StartPipeServer()
        On Error Resume Next

        mPipeServer = New AccPipeServer("oapipepb")
        mPipeServer.StartServer()
    End Sub

    ''' <summary>
    ''' Does nothing if StartPipeServer never set mPipeServer.
    ''' </summary>
    Public Sub StopPipeServer()
        On Error Resume Next

        If (mPipeServer IsNot Nothing) Then
            mPipeServer.StopServer()
        End If
    End Sub

    ''' <summary>
    ''' The getter creates the command API on first use and binds it to this form. The setter always
    ''' clears the field first. Assigning Nothing leaves it empty, so the next Get builds a new one.
    ''' </summary>
    Public Property ApiPhoneBookDDE() As AccApiPhoneBookCommApi
        Get
            On Error Resume Next

            If (mApiPhoneBookDDE Is Nothing) Then
                mApiPhoneBookDDE = New AccApiPhoneBookCommApi
                mApiPhoneBookDDE.MyParentForm = Me
            End If
            Return mApiPhoneBookDDE
        End Get
        Set(value As AccApiPhoneBookCommApi)
            On Error Resume Next

            mApiPhoneBookDDE = Nothing

            If Not value Is Nothing Then
                mApiPhoneBookDDE = value
                mApiPhoneBookDDE.MyParentForm = Me
            End If
        End Set
    End Property

    ''' <summary>
    ''' Expects "module:sender:type:command" and splits at the first three colons only, so the
    ''' command may hold more colons. Module, sender and type are lowercased, while the command
    ''' keeps its case. With fewer than three colons, all four outputs stay empty. Example:
    ''' "Acc:Word:API:Open:x" gives "acc", "word", "api" and "Open:x".
    ''' </summary>
    Private Sub ParseRequest(ByRef sRequest As String, ByRef sModuleName As String, ByRef sSender As String, ByRef sType As String, ByRef sCommand As String)
        On Error Resume Next

        Dim iPos1 As Integer
        Dim iPos2 As Integer
        Dim iPos3 As Integer

        sModuleName = ""
        sSender = ""
        sType = ""
        sCommand = ""

        If (sRequest.Length > 0) Then
            iPos1 = sRequest.IndexOf(":"c)
            If (iPos1 >= 0) Then
                iPos2 = sRequest.IndexOf(":"c, iPos1 + 1)
                If (iPos2 >= 0) Then
                    iPos3 = sRequest.IndexOf(":"c, iPos2 + 1)
                    If (iPos3 >= 0) Then
                        If (iPos1 > 0) Then
                            sModuleName = sRequest.Substring(0, iPos1).ToLower
                        End If
                        ' Adjacent colons leave the segment empty, for example "a::api:cmd" gives
                        ' an empty sender.
                        If (iPos2 > (iPos1 + 1)) Then
                            sSender = sRequest.Substring(iPos1 + 1, iPos2 - iPos1 - 1).ToLower
                        End If
                        If (iPos3 > (iPos2 + 1)) Then
                            sType = sRequest.Substring(iPos2 + 1, iPos3 - iPos2 - 1).ToLower
                        End If
                        ' A colon in the last position leaves the command empty.
                        If (iPos3 < (sRequest.Length - 1)) Then
                            sCommand = sRequest.Substring(iPos3 + 1)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks, in this order, for a blank request, command, sender and type, and the first failure
    ''' becomes the result. The module name is never checked. The result goes to
    ''' msDoRequestDataResult instead of a return value, because this method is also called through
    ''' Invoke.
    ''' </summary>
    Private Sub DoRequestData(ByVal sRequest As String)
        On Error Resume Next
        Dim sResult As String = ""

        Dim sModuleName As String = ""
        Dim sSender As String = ""
        Dim sType As String = ""
        Dim sCommand As String = ""

        If (sRequest.Length = 0) Then
            sResult = gsFACTORYERRORPrefix & "Request is blank"
        Else
            ParseRequest(sRequest, sModuleName, sSender, sType, sCommand)

            If (sCommand.Length = 0) Then
                sResult = gsFACTORYERRORPrefix & "Command is blank"
            End If
        End If

        If (sResult.Length = 0) Then
            If (sSender.Length = 0) Then
                sResult = gsFACTORYERRORPrefix & "Sender is blank"
            End If
        End If

        If (sResult.Length = 0) Then
            If (sType.Length = 0) Then
                sResult = gsFACTORYERRORPrefix & "RequestType is blank"
            ElseIf (sType = "api") Then  'from Contact/Address Form T9, API..., AccessDb
                ' ExecuteCommand returning 0 means success. Only then is the command checked for a
                ' cancel.
                If (ApiPhoneBookDDE.ExecuteCommand(sCommand) = 0) Then
                    If (ApiPhoneBookDDE.CommandCanceled = True) Then
                        sResult = gsFACTORYCANCELPrefix
                    Else
                        sResult = gsFACTORYOKPrefix + ApiPhoneBookDDE.CommandResult
                    End If
                Else
                    sResult = gsFACTORYERRORPrefix + ApiPhoneBookDDE.ErrorDescription
                End If
            ElseIf (sType = "message") Then
                ' A non-zero result from DoPipeMessage becomes a cancel, not an error.
                If (DoPipeMessage(sCommand) = 0) Then
                    sResult = gsFACTORYOKPrefix
                Else
                    sResult = gsFACTORYCANCELPrefix
                End If
            Else
                sResult = gsFACTORYERRORPrefix & "Invalid RequestType (" & sType & ")"
            End If
        End If

        ' Any path that left sResult empty is reported as a generic invalid request.
        If (sResult.Length = 0) Then
            sResult = gsFACTORYERRORPrefix & "Invalid request"
        End If

        msDoRequestDataResult = sResult
    End Sub

    ''' <summary>
    ''' The field is cleared first so a result from an earlier request can't be sent back. Invoke is
    ''' synchronous, so DoRequestData has written the result before it is read below.
    ''' </summary>
    Private Sub mPipeServer_RequestData(sRequest As String) Handles mPipeServer.RequestData
        msDoRequestDataResult = ""

        If (Me.InvokeRequired = True) Then
            Dim d As New DoRequestDataCallback(AddressOf DoRequestData)

            Me.Invoke(d, New Object() {sRequest})
        Else
            DoRequestData(sRequest)
        End If

        ' RequestResult is set before RequestComplete, so the result is already in place when
        ' completion is signalled.
        mPipeServer.RequestResult = msDoRequestDataResult
        mPipeServer.RequestComplete = True
    End Sub

    Public Property ButtonPadClickResult() As String
        Get
            Return msButtonPadClickResult
        End Get
        Set(Value As String)
            msButtonPadClickResult = Value
        End Set
    End Property
    Public Property ButtonPadCount() As Integer
        Get
            Return miButtonPadCount
        End Get
        Set(Value As Integer)
            miButtonPadCount = Value
        End Set
    End Property
    ''' <summary>
    ''' The position is recalculated only when showing the pad, so each time it is shown it returns
    ''' to its place near panelSR.
    ''' </summary>
    Public Property ButtonPadVisible() As Boolean
        Get
            Return ButtonPadPic.Visible
        End Get
        Set(ByVal bNewValue As Boolean)
            On Error Resume Next

            If (bNewValue = True) Then
                ButtonPadSetPosition()
            End If

            ButtonPadPic.Visible = bNewValue

            ButtonPadPic.BringToFront()
        End Set
    End Property

    ''' <summary>
    ''' Places the pad 24 px in from the right edge of panelSR and 20 px below its top, in form
    ''' client coordinates. Converting both points to screen coordinates and subtracting gives the
    ''' panel's offset even if it is nested. Example: panel at client X 100, width 500, pad width
    ''' 120 gives X = 100 + 500 - 120 - 24 = 456.
    ''' </summary>
    Private Sub ButtonPadSetPosition()
        On Error Resume Next

        Dim iScreenOffsetX As Integer
        Dim iScreenOffsetY As Integer

        Dim PF As Point
        Dim PZ As Point

        PF = panelSR.PointToScreen(Point.Empty)
        PZ = PointToScreen(New Point(ClientRectangle.Left, ClientRectangle.Top))

        iScreenOffsetX = PF.X - PZ.X + panelSR.Width - ButtonPadPic.Width - 24
        iScreenOffsetY = PF.Y - PZ.Y + 20

        ' Only X and Y are applied, and the zero width and height are ignored.
        ButtonPadPic.SetBounds(iScreenOffsetX, iScreenOffsetY, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
    End Sub

    Public Function ButtonPadPicStringWidth(s As String) As Integer
        Dim iWidth As Integer
        Dim iHeight As Integer

        ' The measured height is discarded, and only the width is returned.
        GDIPictureBox.StringSize(ButtonPadPic, s, iWidth, iHeight)
        Return iWidth
    End Function

    ''' <summary>
    ''' Removes one character at a time from the end until the text fits in the pad's client width
    ''' minus 4. TrimEnd also drops any spaces that become trailing. An empty string skips the loop,
    ''' and every pass measures the text again.
    ''' </summary>
    Public Function ButtonPadTrimText(s As String) As String
        On Error Resume Next

        Dim t As String = s
        Dim i As Integer = ButtonPadPic.ClientRectangle.Width - 4

        While t.Length > 0 AndAlso ButtonPadPicStringWidth(t) >= i
            t = t.Substring(0, t.Length - 1).TrimEnd
        End While

        Return t
    End Function

    Public Property ButtonPadCaption() As String
        Get
            Return msButtonPadCaption
        End Get
        Set(ByVal sNewValue As String)
            ' The stored caption keeps the full trimmed text, while the label shows the shortened
            ' one. The label's height reaches down to the first button, so it fills the strip
            ' above the buttons.
            msButtonPadCaption = sNewValue.Trim

            lblButtonPadCaption.Width = ButtonPadPic.Width - 2
            lblButtonPadCaption.Height = PadBut0.Top

            lblButtonPadCaption.Text = ButtonPadTrimText(msButtonPadCaption)
        End Set
    End Property

    Public Property ButtonPadDefault() As Integer
        Get
            Return miButtonPadDefault
        End Get
        Set(Value As Integer)
            miButtonPadDefault = Value
        End Set
    End Property

    ''' <summary>
    ''' X and Y are the current mouse position in the pad's coordinates. Their change from the grab
    ''' point is added to the pad's position. Example: Left 200, grabbed at X 10, mouse now at 25,
    ''' gives iX 215. The result is clamped inside the form and kept below toolstripCrm. Exceptions
    ''' are swallowed.
    ''' </summary>
    Private Sub myButtonPadMove(X As Integer, Y As Integer)

        Try
            Dim iX As Integer
            Dim iY As Integer

            iX = ButtonPadPic.Left + X - mSave_X
            iY = ButtonPadPic.Top + Y - mSave_Y

            If (iX < 0) Then
                iX = 0
            ElseIf (iX >= GDIForm.ScaleWidth(Me) - ButtonPadPic.Width) Then
                iX = GDIForm.ScaleWidth(Me) - ButtonPadPic.Width
            End If

            If (iY < toolstripCrm.Height) Then
                iY = toolstripCrm.Height
            ElseIf (iY >= GDIForm.ScaleHeight(Me) - ButtonPadPic.Height) Then
                iY = GDIForm.ScaleHeight(Me) - ButtonPadPic.Height
            End If

            ButtonPadPic.SetBounds(iX, iY, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' The label and the pad share this handler. Only a left-button press records the grab point
    ''' that later moves measure from.
    ''' </summary>
    Private Sub ButtonPadPic_MouseDown(sender As Object, e As MouseEventArgs) Handles lblButtonPadCaption.MouseDown, ButtonPadPic.MouseDown
        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then
                mSave_X = e.X
                mSave_Y = e.Y
            End If
        Catch
        End Try
    End Sub
    Private mbInButtonPadMove As Boolean
    Private Sub ButtonPadPic_MouseMove(sender As Object, e As MouseEventArgs) Handles lblButtonPadCaption.MouseMove, ButtonPadPic.MouseMove


        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then

                ' DoEvents below can dispatch another MouseMove before this one finishes. mbInButtonPadMove drops
                ' those nested moves instead of recursing.
                If (mbInButtonPadMove) Then
                    Exit Sub
                End If

                mbInButtonPadMove = True

                Dim iX As Integer = e.X
                Dim iY As Integer = e.Y

                ' Skips the move when the mouse is still at the grab point.
                If (Not ((iX = mSave_X) And (iY = mSave_Y))) Then
                    myButtonPadMove(iX, iY)

                    ' Yields 10 times so the pad repaints during the drag.
                    For i As Integer = 1 To 10
                        Application.DoEvents()
                    Next
                End If

                mbInButtonPadMove = False
            End If
        Catch
        End Try
    End Sub
    Private Sub ButtonPadPic_MouseUp(sender As Object, e As MouseEventArgs) Handles lblButtonPadCaption.MouseUp, ButtonPadPic.MouseUp
        Try
            If (e.Button = Windows.Forms.MouseButtons.Left) Then


                Dim iX As Integer = e.X
                Dim iY As Integer = e.Y

                ' The final move is applied on release, so a position whose MouseMove was dropped
                ' by the mbInButtonPadMove guard is still reached.
                If (Not ((iX = mSave_X) And (iY = mSave_Y))) Then
                    myButtonPadMove(iX, iY)
                End If

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Stores the command in the timer's Tag and starts a 10 ms one-shot timer. The caller gets ""
    ''' back right away, and the command runs later on the timer tick.
    ''' </summary>
    Public Function ShowButtonPad(ByVal sCommand As String) As String
        On Error Resume Next

        timerButtonPad.Tag = sCommand
        timerButtonPad.Interval = 10
        timerButtonPad.Enabled = True

        Return ""
    End Function

    Private Sub timerButtonPad_Tick(sender As Object, e As EventArgs) Handles timerButtonPad.Tick
        On Error Resume Next

        ' Disabled first so each ShowButtonPad call produces a single tick.
        timerButtonPad.Enabled = False

        ' "ACCELERATOR" builds the document format, and any other Tag is passed to pbCommButton.
        If (CType(timerButtonPad.Tag, String) = "ACCELERATOR") Then
            myAccMenuCreateDocFormat(Me)
        Else
            ApiPhoneBookDDE.pbCommButton(CType(timerButtonPad.Tag, String))
        End If

    End Sub

    Private Sub PadBut0_Click(sender As Object, e As EventArgs) Handles PadBut0.Click
        ' Buttons pass a 0-based index and their own Tag.
        PadButClick(0, CType(PadBut0.Tag, String))
    End Sub
    Private Sub PadBut1_Click(sender As Object, e As EventArgs) Handles PadBut1.Click
        PadButClick(1, CType(PadBut1.Tag, String))
    End Sub
    Private Sub PadBut2_Click(sender As Object, e As EventArgs) Handles PadBut2.Click
        PadButClick(2, CType(PadBut2.Tag, String))
    End Sub
    Private Sub PadBut3_Click(sender As Object, e As EventArgs) Handles PadBut3.Click
        PadButClick(3, CType(PadBut3.Tag, String))
    End Sub
    Private Sub PadBut4_Click(sender As Object, e As EventArgs) Handles PadBut4.Click
        PadButClick(4, CType(PadBut4.Tag, String))
    End Sub
    Private Sub PadBut5_Click(sender As Object, e As EventArgs) Handles PadBut5.Click
        PadButClick(5, CType(PadBut5.Tag, String))
    End Sub

    ''' <summary>
    ''' Records "BUTTONPAD_CLICK=n" with n = index + 1, so PadBut2 gives "BUTTONPAD_CLICK=3". The
    ''' tags CONT, CANCEL, ACCFAST and ACCNOPB each start an add-in action and return. For other
    ''' tags, what happens depends on PadBut0's Tag: "SHOW" keeps the pad and "AUTO" hides it.
    ''' </summary>
    Private Sub PadButClick(iIndex As Integer, sTag As String)
        On Error Resume Next

        msButtonPadClickResult = "BUTTONPAD_CLICK=" & (iIndex + 1).ToString

        Select Case sTag
            Case "CONT"
                myAccMenuDocCont(Me, False, False)
                Return

            Case "CANCEL"
                myAccMenuCancel(Me)
                Return

            Case "ACCFAST"
                myAccMenuDocCont(Me, True, False)
                Return

            Case "ACCNOPB"
                myAccMenuDocCont(Me, False, True)
                Return

        End Select

        ' These checks read PadBut0's Tag whatever button was clicked.
        If (CType(PadBut0.Tag, String) = "SHOW") Then
            Return
        End If

        If (CStr(PadBut0.Tag) = "AUTO") Then
            ButtonPadVisible = False
            Return
        End If

    End Sub

    ''' <summary>
    ''' Creates a new validation control on each call and gives it the shutoff toolstrip, its label
    ''' and the web session's IDs. Exceptions are swallowed.
    ''' </summary>
    Public Sub StartValidateSession()
        Try            

            mValidateSession = New AccSessionValidateControl()

            mValidateSession.StartValidateSession(Me, toolstripShutoff, tslShutoff,
                                                  gSessionWeb.SessionID, gSessionWeb.AccountID,
                                                  gSessionWeb.UserID, gSessionWeb.IsQuavabexAccount)
        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The field is cleared after stopping, so a second call does nothing.
    ''' </summary>
    Public Sub StopValidateSession()
        Try
            If (mValidateSession IsNot Nothing) Then
                mValidateSession.StopValidateSession()
                mValidateSession = Nothing
            End If
        Catch Ex As Exception
        End Try
    End Sub

	Private Sub tsbDashRefresh_Click(sender As Object, e As EventArgs) Handles tsbDashRefresh.Click
        ' Reloads the dashboard with all three flags set to True.
        Dashboard_LoadData(Me, True, True, True, "")
    End Sub
	Private Sub tsbDashTextSize_Click(sender As Object, e As EventArgs) Handles tsbDashTextSize.Click
        MySelectDashboardTextSize()
    End Sub

    Private WithEvents mTextSizeDashboardForm As frmTextSizeDashboard
    ''' <summary>
    ''' Opens the text-size form only if no live instance exists, so clicking again while it is open
    ''' does nothing. It is embedded as a child control, which needs TopLevel set to False before it
    ''' is added to Controls.
    ''' </summary>
    Private Sub MySelectDashboardTextSize()
        Try
            If ((mTextSizeDashboardForm Is Nothing) OrElse
               (mTextSizeDashboardForm.Disposing = True) OrElse
               (mTextSizeDashboardForm.IsDisposed = True)) Then

                mTextSizeDashboardForm = New frmTextSizeDashboard()
                mTextSizeDashboardForm.TopLevel = False
                mTextSizeDashboardForm.SetupForm(miZoom)
                ' Centres it with integer division. Example: form height 800 and dialog 300 give
                ' top 250.
                mTextSizeDashboardForm.Top = (Me.Height - mTextSizeDashboardForm.Height) \ 2
                mTextSizeDashboardForm.Left = (Me.Width - mTextSizeDashboardForm.Width) \ 2
                Me.Controls.Add(mTextSizeDashboardForm)
                mTextSizeDashboardForm.BringToFront()
                mTextSizeDashboardForm.Show()
                mTextSizeDashboardForm.Focus()
                mTextSizeDashboardForm.TrackBar1.Focus()
            End If
        Catch Ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Re-zooms only when the chosen size differs from the current one.
    ''' </summary>
    Private Sub mTextSizeDashboardForm_OK(iTextSize As Integer) Handles mTextSizeDashboardForm.OK
        If (iTextSize <> miZoom) Then
            miZoom = iTextSize
            MySetDashboardZoom()
        End If
    End Sub

    ''' <summary>
    ''' Maps miZoom 0 to 3 onto a scale of 1.0 to 1.3 in steps of 0.1, so 2 gives 1.2. Any other
    ''' value gives 1.0.
    ''' </summary>
    Private Function ZoomValue() As Decimal
        Select Case miZoom
            Case 0
                Return 1.0
            Case 1
                Return 1.1
            Case 2
                Return 1.2
            Case 3
                Return 1.3
            Case Else
                Return 1.0

        End Select
    End Function

End Class
End Namespace
