' Collects a start address and a destination address and turns them into a driving-directions URL.
' SetupForm runs first: it fills the From boxes from a MapAddress and, when a contact is given,
' shows one of that contact's addresses in the To boxes. Prev and Next move the shared index
' miAddress through those addresses by way of myShowAddress, which clamps the index. OK checks
' both addresses, asks ApiMap.Directions for a route, and on success stores Url, FromAddress and
' IsOK and then hides the form. Cancel hides it with IsOK False.
Namespace QUAVABEX
Public Class frmMapAddressDirections
    ''' <summary>
    ''' Zero-based index of the contact address now shown in the To boxes.
    ''' </summary>
    Private miAddress As Int32
    ''' <summary>
    ''' Kept so myShowAddress can page through the contact's addresses after setup.
    ''' </summary>
    Private mContact As DorvaZa.Contact.EditGetResult
    Private mFromAddress As DorvaZa.Map.MapAddress

    Public ReadOnly Property ErrorDescription As String

    Public ReadOnly Property IsOK As Boolean

    Public ReadOnly Property Url As String

    Public ReadOnly Property FromAddress As DorvaZa.Map.MapAddress

    ''' <summary>
    ''' Returns 0 on success, or -2115 with ErrorDescription set when any step raises an error,
    ''' including a Nothing uFromAddress.
    ''' </summary>
    Public Function SetupForm( _
        ByVal uFromAddress As DorvaZa.Map.MapAddress, _
        Optional ByVal uContact As DorvaZa.Contact.EditGetResult = Nothing, _
        Optional sDefaultAddressID As String = "" _
        ) As Integer

        On Error GoTo ErrorHandler
        Me._ErrorDescription = ""
        Me._IsOK = False

        Me.Icon = My.Resources.ico101

        Dim sName As String
        Dim lRow As Int32
        Dim lAddress As Int32
        Dim uAddress As DorvaZa.Contact.AddressItem

        Me.mContact = uContact
        sName = ""
        If uContact IsNot Nothing Then
            sName = ApiContactNameItem.FormatFirstLastOrCompany(uContact.Name)
            If sName.Length > 0 Then sName = " " & sName
        End If
        Me.fraContact.Text = "To" & sName

        ' lAddress counts the addresses before the match, so a match on the third address gives
        ' index 2. With no match, or no default ID, the index stays at 0.
        miAddress = 0
        If uContact IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(sDefaultAddressID) Then
            For Each uAddress In uContact.Addresses
                If uAddress.RecordID = sDefaultAddressID Then
                    miAddress = lAddress
                    Exit For
                End If
                lAddress += 1
            Next
        End If

        ' Runs before the From boxes are filled, so the To side is already shown even if reading
        ' uFromAddress fails.
        Call myShowAddress()

        With uFromAddress
            Me.txtUserStreet.Text = .Street
            Me.txtUserCity.Text = .City
            Me.txtUserState.Text = .State
            Me.txtUserZip.Text = .Zip
            Me.txtUserCountry.Text = .Country
        End With

' lRow is never assigned on the success path, so it returns 0.
EarlyExit:
        On Error Resume Next
        Return lRow

ErrorHandler:
        Me._ErrorDescription = "Unable to setup the driving directions form: " & Err.Description
        lRow = -2115
        Resume EarlyExit
    End Function

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        Me._IsOK = False
        ' Hide keeps the instance alive, so the caller can still read IsOK afterwards.
        Me.Hide()
    End Sub

    Private Sub cmdClearContact_Click(Sender As Object, e As EventArgs) Handles cmdClearContact.Click
        On Error Resume Next
        Me.txtContactStreet.Text = ""
        Me.txtContactCity.Text = ""
        Me.txtContactState.Text = ""
        Me.txtContactZip.Text = ""
        Me.txtContactCountry.Text = ""
        ' Clears the To fields only; miAddress is unchanged, so Prev or Next reloads a contact
        ' address.
        Me.txtContactStreet.Focus()
    End Sub

    Private Sub cmdClearUser_Click(Sender As Object, e As EventArgs) Handles cmdClearUser.Click
        On Error Resume Next
        Me.txtUserStreet.Text = ""
        Me.txtUserCity.Text = ""
        Me.txtUserState.Text = ""
        Me.txtUserZip.Text = ""
        Me.txtUserCountry.Text = ""
        Me.txtUserStreet.Focus()
    End Sub

    Private Sub cmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdOK.Click
        On Error Resume Next

        Me._IsOK = False
        ' Reset first so that a failed attempt never leaves a URL from an earlier click.
        Me._Url = ""

        Dim bOK As Boolean
        Dim sApiMsg As String
        Dim uFromAddress As DorvaZa.Map.MapAddress
        Dim uToAddress As DorvaZa.Map.MapAddress
        Dim sUrl As String
        Dim uResult As DorvaZa.Map.DirectionsResult

        Dim sMsg As String


        sApiMsg = ""
        uFromAddress = New DorvaZa.Map.MapAddress()
        With uFromAddress
            .Street = Me.txtUserStreet.Text.Trim()
            .City = Me.txtUserCity.Text.Trim()
            .State = Me.txtUserState.Text.Trim()
            .Zip = Me.txtUserZip.Text.Trim()
            .Country = Me.txtUserCountry.Text.Trim()
        End With

        uToAddress = New DorvaZa.Map.MapAddress()
        With uToAddress
            .Street = Me.txtContactStreet.Text.Trim()
            .City = Me.txtContactCity.Text.Trim()
            .State = Me.txtContactState.Text.Trim()
            .Zip = Me.txtContactZip.Text.Trim()
            .Country = Me.txtContactCountry.Text.Trim()
        End With

        ' An address needs a street plus at least one of zip, city or state. For example, street
        ' "1 Main" with only zip "12345" gives a sum of 5 and passes.
        If uFromAddress.Street.Length = 0 OrElse (uFromAddress.Zip.Length + uFromAddress.City.Length + uFromAddress.State.Length) = 0 Then
            sMsg = "You must enter the street and city/state or zip code for both addresses."
            oaMsgBox(Me, sMsg, "")
            GoTo EarlyExit
        End If

        If uToAddress.Street.Length = 0 OrElse (uToAddress.Zip.Length + uToAddress.City.Length + uToAddress.State.Length) = 0 Then
            sMsg = "You must enter the street and city/state or zip code for both addresses."
            oaMsgBox(Me, sMsg, "")
            GoTo EarlyExit
        End If

        bOK = True

        sUrl = Nothing
        If bOK Then
            bOK = False

            ' A Nothing result and a permission-denied result each leave bOK False and fall
            ' through to the message box below.
            uResult = ApiMap.Directions(uFromAddress, uToAddress, sApiMsg)
            If uResult Is Nothing Then
                sApiMsg = "Unable to complete the api request."
            ElseIf uResult.PermissionDenied Then
                sApiMsg = uResult.ErrorMessage
            Else
                sUrl = uResult.FromAtoBUrl
                bOK = True
            End If
        End If

        If bOK Then
            Me._Url = sUrl
            Me._IsOK = True
            ' The trimmed From address is exposed, so the caller can reuse what the user typed.
            Me._FromAddress = uFromAddress
            Me.Hide()
            GoTo EarlyExit
        End If

        ' Fallback text for when the API gave no message, for example when Directions returned a
        ' result without PermissionDenied set but bOK still failed earlier.
        If String.IsNullOrWhiteSpace(sApiMsg) Then sApiMsg = "Unable to get directions for the address"
        oaMsgBox(Me, sApiMsg, "")

EarlyExit:
        Exit Sub
    End Sub

    Private Sub btnPrev_Click(Sender As Object, e As EventArgs) Handles btnPrev.Click
        On Error Resume Next
        ' May go below zero; myShowAddress clamps it back to 0.
        miAddress -= 1
        Call myShowAddress()
    End Sub

    Private Sub btnNext_Click(Sender As Object, e As EventArgs) Handles btnNext.Click
        On Error Resume Next
        miAddress += 1
        Call myShowAddress()
    End Sub

    ''' <summary>
    ''' Clamps miAddress into the range 0 to Count-1. With 3 addresses and index 2, Next gives 3,
    ''' which is clamped back to 2. Without a contact, the To fields keep their text and both arrows
    ''' are hidden.
    ''' </summary>
    Private Sub myShowAddress()
        On Error Resume Next

        Dim bPrev As Boolean = False
        Dim bPrevEnabled As Boolean = True
        Dim bNextEnabled As Boolean = True

        If miAddress < 0 Then miAddress = 0

        If Me.mContact IsNot Nothing Then
            With Me.mContact
                If .Addresses.Count > 0 Then
                    If miAddress >= .Addresses.Count Then miAddress = .Addresses.Count - 1

                    Me.txtContactStreet.Text = .Addresses(miAddress).StreetA
                    Me.txtContactCity.Text = .Addresses(miAddress).City
                    Me.txtContactState.Text = .Addresses(miAddress).State
                    Me.txtContactZip.Text = .Addresses(miAddress).Zip
                    Me.txtContactCountry.Text = .Addresses(miAddress).Country

                    ' Both arrows appear only when there is more than one address to step through.
                    ' The enabled flags stay True, so the ends of the list are handled only by
                    ' clamping.
                    If .Addresses.Count > 1 Then bPrev = True
                Else
                    Me.txtContactStreet.Text = ""
                    Me.txtContactCity.Text = ""
                    Me.txtContactState.Text = ""
                    Me.txtContactZip.Text = ""
                    Me.txtContactCountry.Text = ""
                End If
            End With
        End If

        Me.btnPrev.Visible = bPrev
        Me.btnNext.Visible = bPrev
        Me.btnPrev.Enabled = bPrevEnabled
        Me.btnNext.Enabled = bNextEnabled
    End Sub
End Class
End Namespace
