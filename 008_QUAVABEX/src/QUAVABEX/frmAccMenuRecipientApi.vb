' Dialog that lets the user page through a contact's mailing addresses one at a time and then
' confirm or cancel. A caller runs SetupForm first, shows the form, then reads IsOK and
' SelectedAddress, which is a 1-based index into the contact's address list. Prev and Next move
' that index and call myCopyAddress, which redraws the address text and the button states from it.
Namespace QUAVABEX
Public Class frmAccMenuRecipientApi
    Private msErrorDescription As String
    Private mbIsOK As Boolean
    Private miSelectedAddress As Integer
    Private mContact As DorvaZa.Contact.EditGetResult

    Public Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
        Set(Value As String)
            msErrorDescription = Value
        End Set
    End Property

    Public ReadOnly Property IsOK() As Boolean
        Get
            Return mbIsOK
        End Get
    End Property

    Public ReadOnly Property SelectedAddress() As Integer
        Get
            Return miSelectedAddress
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success. On any error it sets ErrorDescription, returns -613 and leaves through
    ''' L0 with error handling relaxed.
    ''' </summary>
    Public Function SetupForm(ByVal uContact As DorvaZa.Contact.EditGetResult, Optional ByVal bDisplayAsGeneric As Boolean = False) As Integer
        On Error GoTo L1
        mbIsOK = False
        Me.Icon = My.Resources.ico101 'Use this forms icon before setting caption to be able to use it
        mContact = uContact

        ' Starts at the first address. With no addresses the index is still 1, so the text box
        ' stays empty and both buttons are disabled.
        miSelectedAddress = 1
        myCopyAddress()

        If bDisplayAsGeneric Then
            lblHeading.Text = "Contact Address Selection"
            Me.Text = lblHeading.Text
        Else
            lblHeading.Text = ApiContactNameItem.FormatFull(mContact.Name, True)
        End If

        Dim lCnt As Integer = mContact.Addresses.Count
        If lCnt = 0 Then
            lblDirections.Text = "The selected contact has no mailing address."
        ElseIf lCnt = 1 Then
            lblDirections.Text = "The selected contact has only one mailing address. Please verify the address below."
        Else
            lblDirections.Text = "The selected contact has more than one mailing address. Please select the mailing address you would like to use below."
        End If

L0:
        On Error Resume Next
        Exit Function

L1:
        msErrorDescription = "Unable to setup the address selection form: " & Err.Description
        SetupForm = -613
        Resume L0
    End Function

    Private Sub myCopyAddress()
        On Error Resume Next

        Dim sAddr As String = ""

        ' The index is 1-based while Addresses is zero-based, hence the minus one. An index
        ' outside 1 to Count leaves the text empty.
        If miSelectedAddress >= 1 AndAlso miSelectedAddress <= mContact.Addresses.Count Then
            Dim uAddrItm As DorvaZa.Contact.AddressItem = mContact.Addresses.Item(miSelectedAddress - 1)
            sAddr = uAddrItm.Type & Environment.NewLine _
                    & uAddrItm.Position & Environment.NewLine _
                    & uAddrItm.Company & Environment.NewLine _
                    & uAddrItm.Dept & Environment.NewLine _
                    & uAddrItm.StreetA & Environment.NewLine _
                    & uAddrItm.StreetB & Environment.NewLine _
                    & ApiContactAddressItem.FormatCSZ(uAddrItm, "<CSZ>") & Environment.NewLine _
                    & uAddrItm.Country
            sAddr = sAddr.Trim
            ' Empty fields leave runs of line breaks, and runs of two to four collapse to one
            ' after Trim has dropped any at the ends. For example, an empty Position and Company
            ' turn three breaks into one.
            sAddr = sAddr.Replace(Environment.NewLine & Environment.NewLine & Environment.NewLine, Environment.NewLine).Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine)
        End If
        txtAddress.Text = sAddr

        'Enable / disable next and prev address buttons appropriately
        If miSelectedAddress <= 1 Then
            cmdPrev.Enabled = False
        Else
            cmdPrev.Enabled = True
        End If

        If miSelectedAddress >= mContact.Addresses.Count Then
            cmdNext.Enabled = False
        Else
            cmdNext.Enabled = True
        End If

        ' If only one address in the list, hide next and prev buttons.
        If mContact.Addresses.Count = 1 Then
            cmdPrev.Visible = False
            cmdNext.Visible = False
        Else
            cmdPrev.Visible = True
            cmdNext.Visible = True
        End If
    End Sub



    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        mbIsOK = False
        ' Hide rather than Close keeps the instance alive so the caller can still read IsOK and
        ' SelectedAddress.
        Me.Hide()
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        mbIsOK = True
        Me.Hide()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        On Error Resume Next

        If miSelectedAddress < mContact.Addresses.Count Then
            miSelectedAddress += 1
            myCopyAddress()
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        On Error Resume Next

        If miSelectedAddress > 1 Then
            miSelectedAddress -= 1
            myCopyAddress()
        End If
    End Sub
End Class
End Namespace
