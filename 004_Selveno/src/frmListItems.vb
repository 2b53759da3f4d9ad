''' <summary>
''' Lets the user pick one of a contact's phone or fax numbers, email addresses or web sites, and
''' builds the text to hand back in SelText. A caller first calls SetupPhone, SetupEmail or
''' SetupWeb. Each one stores the array, records the mode in mySetupType, restores the checkbox
''' states from My.Settings and fills SelList. SetSelText then formats the chosen entry according to
''' the mode and the checkboxes. OK, Cancel and the window's close box only hide the form, so the
''' caller can still read bSend and call SaveSettings to get the selection and store the checkbox
''' states for the current mode.
''' </summary>
Friend Class frmListItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only by OK; Load and Cancel set it to False, and closing with the close box
    ''' leaves it unchanged.
    ''' </summary>
    Public bSend As Boolean

    Private Const mySetupType_Phone As Integer = 0
    Private Const mySetupType_Fax As Integer = 1
    Private Const mySetupType_Email As Integer = 2
    Private Const mySetupType_Web As Integer = 3
    ''' <summary>
    ''' Chooses which of mPhones, mEmails or mWebs SetSelText reads; phone and fax modes both use
    ''' mPhones.
    ''' </summary>
    Private mySetupType As Integer

    Private mPhones() As AccIXRERIAContact.PhoneType
    Private mEmails() As AccIXRERIAContact.EmailType
    Private mWebs() As AccIXRERIAContact.WebType

    Public Sub SetupEmail(ByVal uEmails() As AccIXRERIAContact.EmailType, ByVal iCount As Integer)
        On Error Resume Next

        Dim i As Integer
        Dim sItem As String = ""

        mEmails = uEmails

        mySetupType = mySetupType_Email
        Me.Text = "Select the Email"
        NoTypeChk.Text = "&Remove the Email Type"
        NoTypeChk.Checked = My.Settings.List_EmailNoType
        DialChk.Visible = False

        ' Only the first iCount entries are listed. The list shows the type in angle brackets, so
        ' address "a@b" with type "Work" appears as "a@b <Work>".
        For i = 0 To iCount - 1
            sItem = mEmails(i).EAddr
            If mEmails(i).EType.Length > 0 Then
                sItem = sItem & " <" & mEmails(i).EType & ">"
            End If
            SelList.Items.Add(sItem)
        Next i

        ' The SelectedIndexChanged handler skips while the form is hidden, so SetSelText is called
        ' directly. With iCount 0 this assignment fails, Resume Next continues, and SetSelText
        ' exits because SelectedIndex is -1.
        SelList.SelectedIndex = 0
        SetSelText()

    End Sub

    Public Sub SetupWeb(ByVal uWebs() As AccIXRERIAContact.WebType, ByVal iCount As Integer)
        On Error Resume Next

        Dim i As Integer
        Dim sItem As String = ""

        mWebs = uWebs

        mySetupType = mySetupType_Web
        Me.Text = "Select the Web Site"
        NoTypeChk.Text = "&Remove the Web Site Type"
        NoTypeChk.Checked = My.Settings.List_WebNoType
        DialChk.Visible = False

        For i = 0 To iCount - 1
            sItem = mWebs(i).WAddr
            If mWebs(i).WType.Length > 0 Then
                sItem = sItem & " <" & mWebs(i).WType & ">"
            End If
            SelList.Items.Add(sItem)
        Next i

        SelList.SelectedIndex = 0
        SetSelText()

    End Sub

    ''' <summary>
    ''' Returns the selected index, or -1 if nothing is selected, and passes SelText's current text
    ''' back through sSelection. Only the settings for the current mode are assigned.
    ''' </summary>
    Public Function SaveSettings(ByRef sSelection As String) As Integer
        On Error Resume Next

        sSelection = SelText.Text

        SaveSettings = SelList.SelectedIndex

        Select Case mySetupType
            Case mySetupType_Phone
                My.Settings.List_PhoneNoType = NoTypeChk.Checked
                My.Settings.List_PhoneDial = DialChk.Checked

            Case mySetupType_Fax
                My.Settings.List_FaxNoType = NoTypeChk.Checked
                My.Settings.List_FaxDial = DialChk.Checked

            Case mySetupType_Email
                My.Settings.List_EmailNoType = NoTypeChk.Checked

            Case mySetupType_Web
                My.Settings.List_WebNoType = NoTypeChk.Checked

        End Select
    End Function

    Public Sub SetupPhone(ByVal uPhones() As AccIXRERIAContact.PhoneType, ByVal iCount As Integer, ByVal lPhoneType As Integer)
        On Error Resume Next

        Dim i As Integer

        mPhones = uPhones

        ' lPhoneType 2 selects fax mode and any other value selects phone mode. Both read mPhones;
        ' only the settings keys differ.
        If lPhoneType = 2 Then
            mySetupType = mySetupType_Fax
            Me.Text = "Select the Fax Number"

            NoTypeChk.Checked = My.Settings.List_FaxNoType
            DialChk.Checked = My.Settings.List_FaxDial

        Else
            mySetupType = mySetupType_Phone
            Me.Text = "Select the Phone Number"

            NoTypeChk.Checked = My.Settings.List_PhoneNoType
            DialChk.Checked = My.Settings.List_PhoneDial
        End If

        For i = 0 To iCount - 1
            ' The list always shows PFull; the checkboxes affect only the returned text.
            SelList.Items.Add(uPhones(i).PFull)
        Next i

        SelList.SelectedIndex = 0
        SetSelText()

    End Sub

    Private Sub CanBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CanBut.Click
        On Error Resume Next

        bSend = False
        Me.Hide()

    End Sub

    Private Sub DialChk_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles DialChk.CheckStateChanged
        On Error Resume Next

        ' The Setup methods change the checkboxes before the form is shown. This guard stops
        ' SetSelText from running then, before the list is filled.
        If Me.Visible Then
            SetSelText()
            SelList.Focus()
        End If

    End Sub

    Private Sub ListFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        Me.Icon = My.Resources.ico101
        bSend = False

    End Sub

    Private Sub NoTypeChk_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles NoTypeChk.CheckStateChanged
        On Error Resume Next

        If Me.Visible Then
            SetSelText()
            SelList.Focus()
        End If

    End Sub

    Private Sub OKBut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKBut.Click
        On Error Resume Next

        bSend = True
        Me.Hide()

    End Sub

    Private Sub myFormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next

        Dim Cancel As Boolean = False

        ' Only a close by the user is cancelled and turned into a hide, which keeps the instance
        ' and its results for the caller. Other close reasons, such as application shutdown, go
        ' ahead.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            Cancel = True
            Me.Hide()
        End If
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub SelList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SelList.SelectedIndexChanged
        On Error Resume Next

        If Me.Visible Then
            SetSelText()
        End If

    End Sub

    Private Sub SetSelText()
        On Error Resume Next

        If SelList.SelectedIndex < 0 Then Exit Sub

        If mySetupType = mySetupType_Email Then
            ' CheckState is converted for the Or, so Checked and Indeterminate both count as true.
            ' The returned text puts the type first, e.g. "Work a@b".
            If NoTypeChk.CheckState Or (mEmails(SelList.SelectedIndex).EType = "") Then
                SelText.Text = mEmails(SelList.SelectedIndex).EAddr
            Else
                SelText.Text = mEmails(SelList.SelectedIndex).EType & " " & mEmails(SelList.SelectedIndex).EAddr
            End If

        ElseIf mySetupType = mySetupType_Web Then
            If NoTypeChk.CheckState Or (mWebs(SelList.SelectedIndex).WType = "") Then
                SelText.Text = mWebs(SelList.SelectedIndex).WAddr
            Else
                SelText.Text = mWebs(SelList.SelectedIndex).WType & " " & mWebs(SelList.SelectedIndex).WAddr
            End If

        Else

            ' Dial takes priority over NoType, so when both boxes are checked, PDial is returned.
            If DialChk.CheckState Then
                SelText.Text = mPhones(SelList.SelectedIndex).PDial
            ElseIf NoTypeChk.CheckState Then
                SelText.Text = mPhones(SelList.SelectedIndex).PNoType
            Else
                SelText.Text = mPhones(SelList.SelectedIndex).PFull
            End If

        End If

    End Sub

End Class
