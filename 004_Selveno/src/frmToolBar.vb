''' <summary>
''' The tool bar, the program's main form. It keeps the last foreground application in ActiveApp
''' (so a command can copy from it and type back into it), runs each button's command through
''' AccIXRERIAManager.ToolBarAction, and places itself by the options (pin to the top edge,
''' auto-hide the buttons, start with Windows).
''' </summary>
Public Class frmToolBar
    Private mManager As AccIXRERIAManager
    Private mActiveApp As clsActiveApp
    Private mSettings As AccIXRERIASettings
    Private WithEvents mOptions As frmOptions
    Private mbBusy As Boolean
    Private mbLoaded As Boolean

    Private Sub frmToolBar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        Me.Icon = My.Resources.ico101
        Me.TopMost = True
        myButtonImage(btnPhoneBook, My.Resources.phonebook)
        myButtonImage(btnSearch, My.Resources.contactRefLocator)
        myButtonImage(btnGetContact, My.Resources.getContact)
        myButtonImage(btnSendToContact, My.Resources.getContact2)
        myButtonImage(btnSendToNewContact, My.Resources.addContactC)
        myButtonImage(btnCalendar, My.Resources.calendar)
        myButtonImage(btnScripts, My.Resources.logo64_purple)
        myButtonImage(btnOptions, My.Resources.questionMark)

        myLoadMenu(btnSearch, AccIXRERIAMenus.IXRERIAMenuType_Enum.SearchPhoneBook)
        myLoadMenu(btnGetContact, AccIXRERIAMenus.IXRERIAMenuType_Enum.GetContact)
        myLoadMenu(btnSendToContact, AccIXRERIAMenus.IXRERIAMenuType_Enum.SendToContact)
        myLoadMenu(btnSendToNewContact, AccIXRERIAMenus.IXRERIAMenuType_Enum.SendToNewContact)

        mActiveApp = New clsActiveApp
        mManager = New AccIXRERIAManager
        mManager.ActiveApp = mActiveApp
        mSettings = New AccIXRERIASettings

        Me.ClientSize = New Size(ToolStrip1.PreferredSize.Width + 8, ToolStrip1.PreferredSize.Height)
        myPlaceForm()
        mbLoaded = True
        timerActiveApp.Enabled = True
    End Sub

    Private Sub frmToolBar_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        timerActiveApp.Enabled = False
    End Sub

    Private Sub myButtonImage(ByVal uButton As ToolStripItem, ByVal uImage As Image)
        uButton.Image = uImage
        uButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        uButton.TextImageRelation = TextImageRelation.ImageAboveText
    End Sub

    ''' <summary>
    ''' Each menu item carries its action in Tag; the split button itself runs the menu's default.
    ''' </summary>
    Private Sub myLoadMenu(ByVal uButton As ToolStripSplitButton, ByVal uMenuType As AccIXRERIAMenus.IXRERIAMenuType_Enum)
        Dim uMenus As New AccIXRERIAMenus
        uMenus.IXRERIAMenuType = uMenuType
        uMenus.LoadMenus()
        For i As Integer = 0 To uMenus.MenuCount - 1
            Dim uItem As New ToolStripMenuItem(uMenus(i).MenuText)
            uItem.Tag = uMenus(i).ActionID
            AddHandler uItem.Click, AddressOf myMenuItem_Click
            uButton.DropDownItems.Add(uItem)
        Next
        uButton.Tag = CType(uMenuType * 100, AccIXRERIAMenus.IXRERIAActionID_Enum)
    End Sub

    Private Sub myMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        myRunAction(CType(CType(sender, ToolStripItem).Tag, AccIXRERIAMenus.IXRERIAActionID_Enum))
    End Sub

    Private Sub SplitButton_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.ButtonClick, btnGetContact.ButtonClick, btnSendToContact.ButtonClick, btnSendToNewContact.ButtonClick
        myRunAction(CType(CType(sender, ToolStripItem).Tag, AccIXRERIAMenus.IXRERIAActionID_Enum))
    End Sub

    Private Sub btnPhoneBook_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPhoneBook.Click
        myRunAction(AccIXRERIAMenus.IXRERIAActionID_Enum.PhoneBook_Default)
    End Sub

    Private Sub btnCalendar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendar.Click
        myRunAction(AccIXRERIAMenus.IXRERIAActionID_Enum.Calendar_Default)
    End Sub

    Private Sub btnScripts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnScripts.Click
        myRunAction(AccIXRERIAMenus.IXRERIAActionID_Enum.IxreriaScript)
    End Sub

    ''' <summary>
    ''' The foreground watch stops while a command runs, so the command's own dialogs are not
    ''' taken for the application it works on.
    ''' </summary>
    Private Sub myRunAction(ByVal uActionID As AccIXRERIAMenus.IXRERIAActionID_Enum)
        If mbBusy Then Exit Sub
        mbBusy = True
        timerActiveApp.Enabled = False
        Try
            mManager.ToolBarAction(uActionID)
        Finally
            mbBusy = False
            timerActiveApp.Enabled = True
        End Try
    End Sub

    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOptions.Click
        If mOptions Is Nothing Then mOptions = New frmOptions
        ' The options form hides itself on each button and is shown again the next time.
        mOptions.SetupForm(mSettings)
        mOptions.Show(Me)
        mOptions.Activate()
    End Sub

    Private Sub mOptions_ClickedSave() Handles mOptions.ClickedSave
        My.Settings.Save()
        myPlaceForm()
    End Sub

    Private Sub mOptions_ClickedExit() Handles mOptions.ClickedExit
        Me.Close()
    End Sub

    Private Sub mOptions_ClickedHelp() Handles mOptions.ClickedHelp
        MsgBox("Phone Book, Calendar: open the program." & vbCrLf _
            & "Search: search the Phone Book for the highlighted text." & vbCrLf _
            & "Get Contact: type the Phone Book's contact into the application you were in." & vbCrLf _
            & "Send to Contact, New Contact: add the highlighted text to a contact." & vbCrLf _
            & "Scripts: run, add and edit scripts.", MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Pinned, the bar sits at the top centre of the screen; otherwise at its saved place (the top
    ''' centre the first time).
    ''' </summary>
    Private Sub myPlaceForm()
        Dim rScreen As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim pTop As New Point(rScreen.Left + (rScreen.Width - Me.Width) \ 2, rScreen.Top)
        If mSettings.PinToEdge OrElse mSettings.LocationIsInitValue Then
            Me.Location = pTop
        Else
            Me.Location = mSettings.Location
        End If
        myShowButtons(True)
    End Sub

    Private Sub frmToolBar_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        If Not mbLoaded Then Exit Sub
        If mSettings.PinToEdge Then
            Dim rScreen As Rectangle = Screen.PrimaryScreen.WorkingArea
            If Me.Top <> rScreen.Top Then Me.Top = rScreen.Top
        Else
            mSettings.Location = Me.Location
        End If
    End Sub

    Private Sub myShowButtons(ByVal bShow As Boolean)
        If ToolStrip1.Visible = bShow Then Exit Sub
        ToolStrip1.Visible = bShow
        Me.ClientSize = New Size(Me.ClientSize.Width, If(bShow, ToolStrip1.PreferredSize.Height, 0))
    End Sub

    ''' <summary>
    ''' Records the application in the foreground (other than this bar), and with auto-hide on,
    ''' shows the buttons only while the mouse is over the bar or a menu is open.
    ''' </summary>
    Private Sub timerActiveApp_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerActiveApp.Tick
        mActiveApp.GetActiveApp(Me.Handle)
        If mSettings.AutoHide Then
            Dim bMenuOpen As Boolean = btnSearch.DropDown.Visible OrElse btnGetContact.DropDown.Visible _
                OrElse btnSendToContact.DropDown.Visible OrElse btnSendToNewContact.DropDown.Visible
            myShowButtons(bMenuOpen OrElse Me.Bounds.Contains(Cursor.Position))
        Else
            myShowButtons(True)
        End If
    End Sub

End Class
