' A contact edit control that ties a name editor (rbName), a public-data editor (conDataPublic),
' an owner-details label pair and an access-level tab to one Contact.EditGetResult held in
' mContact. ShowData stores the contact, rebuilds the tabs, fills the details and access radios,
' then pushes the name and public data into the two child editors. Events from those children keep
' the company on the name and on the first address in step, and the access radios write straight
' back into mContact.Access. SetupFields takes effect only once, and SetMessage shows a temporary
' yellow banner on the parent form that a timer or a click hides; most members swallow errors with
' On Error Resume Next.
Imports DorvaZa
Imports DorvaZa.FieldList

Namespace QUAVABEX
Public Class apiContactEdit
    ''' <summary>
    ''' The contact being edited, set by ShowData or the Contact property and changed in place by
    ''' the access and company handlers.
    ''' </summary>
    Private mContact As Contact.EditGetResult
    Private mbDisableAutotext As Boolean
    Private mbHideCreateBy As Boolean
    ''' <summary>
    ''' Guard that lets SetupFields hand field lists to the child editors only on its first call.
    ''' </summary>
    Private mbFieldsAlreadySetup As Boolean

    Public ReadOnly Property MinHeight() As Integer
        Get
            On Error Resume Next
            ' If the read fails, the error is skipped and the property returns the Integer default
            ' of 0.
            MinHeight = conDataPublic.MinHeight
        End Get
    End Property
    Public Property DropListBox() As ListBox
        Get
            ' The getter reads only rbName, while the setter gives the same list to both child
            ' editors.
            DropListBox = rbName.DropListBox
        End Get
        Set(value As ListBox)
            On Error Resume Next
            rbName.DropListBox = value
            conDataPublic.DropListBox = value
        End Set
    End Property
    Public Property Contact() As Contact.EditGetResult
        Get
            Contact = mContact
        End Get
        Set(value As Contact.EditGetResult)
            On Error Resume Next
            ' Setting the contact here does not redraw anything; ShowData does that.
            mContact = value
        End Set
    End Property
    Public Property DisableAutotext() As Boolean
        Get
            On Error Resume Next
            DisableAutotext = mbDisableAutotext
        End Get
        Set(value As Boolean)
            On Error Resume Next
            mbDisableAutotext = value
            ' The flag is cached for the getter and pushed to both child editors.
            rbName.DisableAutotext = value
            conDataPublic.DisableAutotext = value
        End Set
    End Property
    Public Property HideCreateBy() As Boolean
        Get
            On Error Resume Next
            HideCreateBy = mbHideCreateBy
        End Get
        Set(value As Boolean)
            On Error Resume Next
            ' Only mySetupDetails reads this, so a change shows at the next ShowData.
            mbHideCreateBy = value
        End Set
    End Property

    Public Sub SetupFields(uFields As ContactEditListResult)
        On Error Resume Next
        ' Later calls are ignored, even when they pass a different field list.
        If Not mbFieldsAlreadySetup Then
            rbName.SetupFields(uFields)
            conDataPublic.SetupFields(uFields)
            mbFieldsAlreadySetup = True
        End If
    End Sub
    Private Sub cmdName_Click(Sender As Object, e As EventArgs) Handles cmdName.Click
        On Error Resume Next
        rbName.SetFocusTo(0)
    End Sub
    Private Sub conData_EmailOptionsClicked(Sender As Object, e As EventArgs) Handles conDataPublic.EmailOptionsClicked
        On Error Resume Next
        ' The contact's current name parts are handed to the editor that raised the event, so it
        ' can build its email options from them.
        Dim sFirst As String = mContact.Name.First
        Dim sMiddle As String = mContact.Name.Middle
        Dim sLast As String = mContact.Name.Last
        Dim conData As apiContactDataThin = Sender
        conData.ShowEmailOptions(sFirst, sMiddle, sLast)
    End Sub
    Private Sub optContactAccess0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optContactAccess0.CheckedChanged
        On Error Resume Next
        ' CheckedChanged fires on both the button turned off and the one turned on; testing
        ' Checked lets only the newly selected button update the contact.
        If optContactAccess0.Checked Then
            optContactAccessClick()
        End If
    End Sub
    Private Sub optContactAccess1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optContactAccess1.CheckedChanged
        On Error Resume Next
        If optContactAccess1.Checked Then
            optContactAccessClick()
        End If
    End Sub
    Private Sub optContactAccess2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optContactAccess2.CheckedChanged
        On Error Resume Next
        If optContactAccess2.Checked Then
            optContactAccessClick()
        End If
    End Sub
    Private Sub optContactAccess3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optContactAccess3.CheckedChanged
        On Error Resume Next
        If optContactAccess3.Checked Then
            optContactAccessClick()
        End If
    End Sub
    Private Sub optContactAccess4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optContactAccess4.CheckedChanged
        On Error Resume Next
        If optContactAccess4.Checked Then
            optContactAccessClick()
        End If
    End Sub
    ''' <summary>
    ''' Has no error handler of its own, so a failure surfaces in the caller, whose Resume Next
    ''' carries on.
    ''' </summary>
    Private Sub ClearAccess()
        With mContact.Access
            .IsOwnerOnly = False
            .IsOwnerAndProxies = False
            .IsPublic = False
            .IsPublicInfoReadOnly = False
            .IsPublicReadOnly = False
        End With
    End Sub
    Private Sub optContactAccessClick()
        On Error Resume Next
        ' Without edit rights the flags are left untouched; otherwise all five are cleared so
        ' exactly one ends up set.
        If mContact.Rights.CanEditAccess Then
            ClearAccess()
            If optContactAccess0.Checked Then
                mContact.Access.IsOwnerOnly = True
            ElseIf optContactAccess1.Checked Then
                mContact.Access.IsOwnerAndProxies = True
            ElseIf optContactAccess3.Checked Then
                mContact.Access.IsPublicReadOnly = True
            ElseIf optContactAccess4.Checked Then
                mContact.Access.IsPublicInfoReadOnly = True
            Else
                mContact.Access.IsPublic = True
            End If
        End If
    End Sub
    Private Sub rbName_CompanyLinkedChange(Sender As Object, e As EventArgs) Handles rbName.CompanyLinkedChange
        On Error Resume Next
        With mContact
            If .Name.IsCompanyLink Then
                ' With no address list, ?.Count yields Nothing, which If treats as False, so
                ' control goes to the branch that creates an address.
                If .Addresses?.Count > 0 Then
                    'they already have an address -- see if it needs to be completed
                    Dim uAddress As Contact.AddressItem = .Addresses(0)
                    ' A blank first address takes the company from the name, and gets the type
                    ' Business if it has none.
                    If ApiContactAddressItem.IsEmpty(uAddress, True) Then
                        If Not String.IsNullOrWhiteSpace(.Name.Company) Then
                            'they already have a company
                            If String.IsNullOrWhiteSpace(uAddress.Type) Then
                                'set to business
                                uAddress.Type = "Business"
                            End If
                            uAddress.Company = .Name.Company
                            conDataPublic.ShowData(mContact)
                        End If
                    Else
                        ' A first address that already has data wins: e.g. a name company of
                        ' "Acme" and an address company of "Acme Ltd" leave the name as "Acme
                        ' Ltd", and rbName is redrawn.
                        Dim sComp As String = uAddress.Company
                        If .Name.Company <> sComp Then
                            .Name.Company = sComp
                            rbName.RefreshDisplay()
                        End If
                    End If
                Else
                    ' No addresses yet, so a Business address carrying the name's company is added
                    ' and the public editor is redrawn to show it.
                    If Not String.IsNullOrWhiteSpace(.Name.Company) Then
                        If .Addresses Is Nothing Then
                            .Addresses = New List(Of Contact.AddressItem)
                        End If
                        Dim uNew As New Contact.AddressItem
                        ApiContactAddressItem.ClearItem(uNew)
                        uNew.Type = "Business"
                        uNew.Company = .Name.Company
                        .Addresses.Add(uNew)
                        conDataPublic.ShowData(mContact)
                    End If
                End If
            End If
        End With
    End Sub
    Private Sub conData_CompanyChange(Sender As Object, e As EventArgs) Handles conDataPublic.CompanyChange
        On Error Resume Next
        With mContact
            If .Name.IsCompanyLink Then
                ' Only the first address is used as the company source, and only while the name is
                ' linked to a company.
                If .Addresses?.Count > 0 Then
                    Dim sComp As String = .Addresses(0).Company
                    If .Name.Company <> sComp Then
                        .Name.Company = sComp
                        rbName.RefreshDisplay()
                    End If
                End If
            End If
        End With
    End Sub
    Private Sub conData_NewMessage(Sender As Object, e As apiContactDataThin.NewMessageEventArgs) Handles conDataPublic.NewMessage
        On Error Resume Next
        ' The text is trimmed, so a message of only spaces hides the banner.
        Me.SetMessage(e.sNewMessage.Trim)
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error Resume Next
        TabClick()
    End Sub
    Private Function TabClick() As Integer
        On Error Resume Next
        ' mySetupTabs disables TabControl1 while it rebuilds the tabs, so the selection changes it
        ' causes do not reload data here.
        If TabControl1.Enabled Then
            ' With nothing selected, index 0 is chosen and the handler returns; the selection
            ' change fires this event again.
            If TabControl1.SelectedTab Is Nothing Then
                TabControl1.SelectedIndex = 0
                Exit Function
            ElseIf TabControl1.SelectedTab Is TabPageDetails Then
                Exit Function
            ElseIf TabControl1.SelectedTab Is TabPageAccess Then
                Exit Function
            End If
            TabClick = ShowDataPublic()
        End If
    End Function

    Public Sub SetFocusToName(Optional ByVal lIndex As Integer = 0)
        On Error Resume Next
        rbName.SetFocusTo(lIndex)
    End Sub
    ''' <summary>
    ''' Returns 0 on success, -1 for a Nothing contact, -3 on an unexpected error, or a non-zero
    ''' code from rbName or ShowDataPublic; later steps run only while the result is still 0.
    ''' </summary>
    Public Function ShowData(ByRef uContact As Contact.EditGetResult) As Integer
        On Error GoTo ErrorHandler
        mContact = uContact
        ' The function's return value starts at 0, so only a Nothing contact sets -1 and skips the
        ' setup.
        If mContact Is Nothing Then ShowData = -1
        If ShowData = 0 Then
            mySetupTabs()
            mySetupDetails()
            mySetupAccessLevel()
        End If

        ' The name is shown read-only when the contact's rights do not allow editing its info.
        If ShowData = 0 Then ShowData = rbName.ShowData(mContact.Name, Not mContact.Rights.CanEditInfo)
        If ShowData = 0 Then ShowData = ShowDataPublic()

ExitHere:
        On Error Resume Next
        Exit Function
ErrorHandler:
        ShowData = -3
        Resume ExitHere
    End Function
    Public Sub SetupOptions(bIsReferByVisible As Boolean)
        On Error Resume Next
        mySetupTabs()
        rbName.ShowReferBy(bIsReferByVisible)
    End Sub
    Private Sub mySetupTabs()
        On Error Resume Next
        TabControl1.Enabled = False
        ' The explicit = True is needed because the null-conditional chain gives Nothing when
        ' there is no contact or rights, and Nothing hides the Access tab.
        If mContact?.Rights?.CanEditAccess = True Then
            If Not TabControl1.TabPages.Contains(TabPageAccess) Then TabControl1.TabPages.Add(TabPageAccess)
        Else
            If TabControl1.TabPages.Contains(TabPageAccess) Then TabControl1.TabPages.Remove(TabPageAccess)
        End If
        TabControl1.SelectedTab = TabPagePublic
        TabControl1.Enabled = True
    End Sub
    Private Sub mySetupDetails()
        On Error Resume Next
        With mContact
            Dim sLeft As String = "Owner"
            ' Builds two side-by-side labels whose lines match one to one: "Owner" with the owner
            ' name, "Created"/"by" with the local date and creator, "Edited"/"by" with the local
            ' date and editor.
            Dim sRight As String = .Details.OwnerName
            If Not mbHideCreateBy Then
                sLeft &= Environment.NewLine & Environment.NewLine & "Created" & Environment.NewLine & "by"
                sRight = sRight & Environment.NewLine & Environment.NewLine & .Created.CreateUTCDate.ToLocalTime.ToString & Environment.NewLine & .Details.CreateName
                sLeft &= Environment.NewLine & Environment.NewLine & "Edited" & Environment.NewLine & "by"
                sRight = sRight & Environment.NewLine & Environment.NewLine & .Created.EditUTCDate.ToLocalTime.ToString & Environment.NewLine & .Details.EditName
            End If
            lblDetailLeft.Text = sLeft
            lblDetailRight.Text = sRight
        End With
    End Sub
    Private Sub mySetupAccessLevel()
        On Error Resume Next
        Dim sMeProxies As String = ""
        With mContact
            If mContact.Rights.CanEditAccess Then
                ' Picks one radio when several flags are set, in the order IsPublic,
                ' IsPublicReadOnly, IsPublicInfoReadOnly, IsOwnerAndProxies, then owner-only.
                ' Checking a radio fires its handler, which rewrites Access so only the chosen
                ' flag stays set.
                If .Access.IsPublic Then
                    optContactAccess2.Checked = True
                ElseIf .Access.IsPublicReadOnly Then
                    optContactAccess3.Checked = True
                ElseIf .Access.IsPublicInfoReadOnly Then
                    optContactAccess4.Checked = True
                ElseIf .Access.IsOwnerAndProxies Then
                    optContactAccess1.Checked = True
                Else
                    'default..
                    'IsOwnerOnly
                    optContactAccess0.Checked = True
                End If
                ' The owner-only option is enabled only when the current user owns the contact.
                If .IsOwnerMe Then
                    optContactAccess0.Enabled = True
                Else
                    optContactAccess0.Enabled = False
                End If
                lblOwnerDesc1.Text = "Owner: " & .Details.OwnerName
                If .IsOwnerMe Then
                    sMeProxies = "You are the owner." & Environment.NewLine & Environment.NewLine
                    Dim sLogins As String = ""
                    ' Each qualifying user the current user is a proxy of is listed on its own
                    ' line, indented by two spaces.
                    If AccLogin4.gCurrentUser.ProxyOfUsersCount() > 0 Then
                        For Each uUser As AccNetCacheUser In AccLogin4.gCurrentUser.ProxyOfUsers
                            ' A QUAVABEX-type current user sees all proxies; otherwise only proxies
                            ' that are not Quavabex users and not disabled are listed.
                            If AccLogin4.gCurrentUser.IsUserType_QUAVABEX OrElse (Not uUser.IsQuavabexUser AndAlso Not uUser.IsDisabled) Then
                                sLogins &= "  " & uUser.GetFirstLast(False) & Environment.NewLine
                            End If
                        Next
                    End If
                    ' When no user passes the filter, the text says there are no proxies.
                    If sLogins.Length > 0 Then
                        sMeProxies &= "Proxies to you are:" & Environment.NewLine & sLogins
                    Else
                        sMeProxies &= "There are no proxies to you."
                    End If
                Else
                    sMeProxies = "You are a proxy to the owner."
                End If
                txtOwnerDesc.Text = sMeProxies
            End If
        End With
    End Sub
    Private Function ShowDataPublic() As Integer
        On Error GoTo ErrorHandler
        ' Layout is suspended only while the control is visible.
        Dim bChangeTab As Boolean = Me.Visible
        If bChangeTab Then Me.SuspendLayout()

        ' Changing the tab here raises SelectedIndexChanged while TabControl1 is enabled, and its
        ' handler calls this function again with the Public tab now selected.
        If TabControl1.SelectedTab IsNot TabPagePublic Then
            TabControl1.SelectedTab = TabPagePublic
        End If
        If ShowDataPublic = 0 Then ShowDataPublic = conDataPublic.ShowData(mContact)
        If bChangeTab Then Me.ResumeLayout()
ExitHere:
        On Error Resume Next
        Exit Function
ErrorHandler:
        ShowDataPublic = -4
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Created on first use and added to the parent form rather than this control, so the banner
    ''' can sit over other controls.
    ''' </summary>
    Friend WithEvents mMessage As Windows.Forms.Label
    Public Sub SetMessage(sMessage As String)
        On Error Resume Next
        ' The pending timer is stopped first, so each new message stays up for the full interval.
        timerMessage.Enabled = False
        If String.IsNullOrWhiteSpace(sMessage) Then
            If mMessage IsNot Nothing Then
                mMessage.Visible = False
            End If
        Else
            If mMessage Is Nothing Then
                mMessage = New Windows.Forms.Label
                With mMessage
                    .BackColor = Color.LightYellow
                    .ForeColor = Color.Black
                    .BorderStyle = BorderStyle.FixedSingle
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Width = 300
                    .Height = 150
                    .Visible = False
                End With
                Me.ParentForm.Controls.Add(mMessage)
            End If
            With mMessage
                .Top = Me.Top + 100
                ' Centred over this control, e.g. with Left 20 and Width 500 the banner's Left is
                ' 20 + (500 - 300) \ 2 = 120, 100 pixels below its top.
                .Left = Me.Left + (Me.Width - 300) \ 2
                .Text = sMessage
                .BringToFront()
                .Visible = True
            End With
            ' The banner hides itself after 7000 ms unless it is clicked first.
            timerMessage.Interval = 7000
            timerMessage.Enabled = True
        End If
    End Sub

    Private Sub timerMessage_Tick(sender As Object, e As EventArgs) Handles timerMessage.Tick
        On Error Resume Next
        ' The timer is stopped on its first tick, so it fires only once per message.
        timerMessage.Enabled = False
        If mMessage IsNot Nothing Then
            mMessage.Visible = False
        End If
    End Sub
    Private Sub mMessage_Click(sender As Object, e As EventArgs) Handles mMessage.Click
        On Error Resume Next
        ' Clicking the banner hides it and cancels the pending timer.
        mMessage.Visible = False
        timerMessage.Enabled = False
    End Sub
End Class
End Namespace
