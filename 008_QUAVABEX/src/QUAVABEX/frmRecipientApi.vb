' Shows a contact's mailing addresses one at a time so the user can page through them and confirm
' one. SetupForm must run first: it stores the contact, resets the index to the first address and
' fills the display through CopyAddress. The Prev and Next buttons move SelectedAddress by one and
' redisplay through CopyAddress, which also clamps the index and sets button state. Continue and
' Cancel only hide the form, leaving bOK and SelectedAddress for the caller to read.
Option Strict Off
Option Explicit On

Imports DorvaZa

Namespace QUAVABEX
Public Class frmRecipientApi

    ''' <summary>
    ''' Becomes True only through Continue; setup and Cancel set it False, so the caller checks it
    ''' after the form hides.
    ''' </summary>
    Public bOK As Boolean

    ''' <summary>
    ''' Zero-based index into the contact's Addresses list.
    ''' </summary>
    Private _SelectedAddress As Integer
    Public Property SelectedAddress() As Integer
        Get
            Return _SelectedAddress
        End Get
        Set(value As Integer)
            _SelectedAddress = value
        End Set
    End Property

    Private mContact As DorvaZa.Contact.EditGetResult
    Public Sub SetupForm(ByVal uContact As DorvaZa.Contact.EditGetResult, Optional ByVal bDisplayAsGeneric As Boolean = False)
        On Error Resume Next

        bOK = False
        Me.Icon = My.Resources.ico101
        mContact = uContact

        Me.SelectedAddress = 0
        CopyAddress()

        ' The generic heading also becomes the window caption; otherwise the heading shows the
        ' contact's full formatted name.
        If bDisplayAsGeneric Then
            Me.lblHeading.Text = "Contact Address Selection"
            Me.Text = Me.lblHeading.Text
        Else
            Me.lblHeading.Text = ApiContactNameItem.FormatFull(mContact.Name, True)
        End If

        ' If the contact or its address list is null, the null-conditional comparison yields
        ' Nothing, which If treats as false, so the no-address message is shown.
        If mContact?.Addresses?.Count > 0 Then
            If mContact.Addresses.Count = 1 Then
                Me.lblDirections.Text = "The selected contact has only one mailing address.  Please verify the address below."
            Else
                Me.lblDirections.Text = "The selected contact has more than one mailing address.  Please select the mailing address you would like to use below."
            End If
        Else
            Me.lblDirections.Text = "The selected contact does not have a mailing address."
        End If
    End Sub

    ''' <summary>
    ''' Renders the address at SelectedAddress and syncs the arrow buttons to it.
    ''' </summary>
    Private Sub CopyAddress()
        On Error Resume Next

        Dim lAddressCount As Integer
        Dim uAddress As DorvaZa.Contact.AddressItem

        If mContact.Addresses?.Count > 0 Then
            lAddressCount = mContact.Addresses.Count

            'have to do this in the off chance that the contact was modified
            'while this dialog is open, and the address is deleted...unlikely
            'but possible
            If Me.SelectedAddress < 0 Then
                Me.SelectedAddress = 0
            ElseIf Me.SelectedAddress >= lAddressCount Then
                Me.SelectedAddress = lAddressCount - 1
            End If

            uAddress = mContact.Addresses(Me.SelectedAddress)

            Me.txtAddress.Text = ApiContactAddressItem.FormatMailingAddress(uAddress, "<CSZ>", True, False, True, True, False, False, False, False, Nothing, False)

            ' Prev is disabled on the first address and Next on the last one.
            If Me.SelectedAddress <= 0 Then
                Me.cmdPrev.Enabled = False
            Else
                Me.cmdPrev.Enabled = True
            End If

            If Me.SelectedAddress >= lAddressCount - 1 Then
                Me.cmdNext.Enabled = False
            Else
                Me.cmdNext.Enabled = True
            End If

            ' With one address there is nothing to page through, so both arrows are hidden.
            If lAddressCount <= 1 Then
                Me.cmdPrev.Visible = False
                Me.cmdNext.Visible = False
            Else
                Me.cmdPrev.Visible = True
                Me.cmdNext.Visible = True
            End If
        Else
            Me.txtAddress.Text = ""

            Me.cmdPrev.Visible = False
            Me.cmdNext.Visible = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        bOK = False
        Me.Hide()
    End Sub

    Private Sub cmdContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinue.Click
        On Error Resume Next

        bOK = True
        Me.Hide()
    End Sub

    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Dim lAddressCount As Integer

        On Error Resume Next

        ' The count is read fresh on each click, so the bound check below follows the current list
        ' and a click on the last address does nothing.
        lAddressCount = mContact.Addresses.Count

        If Me.SelectedAddress < lAddressCount - 1 Then
            Me.SelectedAddress = Me.SelectedAddress + 1
            CopyAddress()
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrev.Click
        On Error Resume Next

        ' Stops at index 0, so extra clicks on the first address change nothing.
        If Me.SelectedAddress > 0 Then
            Me.SelectedAddress = Me.SelectedAddress - 1
            CopyAddress()
        End If
    End Sub
End Class
End Namespace
