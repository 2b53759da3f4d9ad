' An address editor whose eleven text fields each mirror one property of a single held address
' item: type, position, company, department, two street lines, city, state, zip, country and
' county. SetupFields should run first to set each field's text format and dropdown entries from a
' field-definition result. ShowData fills the fields while Locked is True, so that any Change
' events fired by those assignments store nothing, and then sets Locked to the read-only flag.
' After that, each field's Change and Validating handlers trim its text and write it back to the
' held item, and leaving the State or Zip field may fill city, state, zip and county through
' modAutoLookup.AutoLookup. Enabled, Locked and DisableAutotext are pushed to all eleven fields
' whenever they change.
Namespace QUAVABEX
Public Class apiContactAddressThin
    ''' <summary>
    ''' Raised only by StoreValue2, and only when the trimmed company text differs from the stored
    ''' company; e is always Nothing.
    ''' </summary>
    Public Event CompanyChange(ByVal Sender As System.Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' The item being edited. It is Nothing until ShowData or the ItemObject setter assigns it, and
    ''' ClearData sets it back to Nothing. Every StoreValue method does nothing while it is Nothing.
    ''' </summary>
    Private mItemObject As DorvaZa.Contact.AddressItem

    Private mbEnabled As Boolean = True
    ''' <summary>
    ''' When True, no field text is written to the held item and no auto lookup runs; ShowControls
    ''' also copies it to each field's Locked.
    ''' </summary>
    Private mbLocked As Boolean = False
    Private mbNoTabOnEnter As Boolean
    Private mbDisableAutotext As Boolean = False

    ''' <summary>
    ''' Highest field index. Indexes 0 through 10 map to cboField0 through cboField10 in order, so
    ''' an array declared with this bound has 11 slots.
    ''' </summary>
    Private Const MaxIndex As Integer = 10
    Private Const FieldIndex_Type As Integer = 0
    Private Const FieldIndex_Position As Integer = 1
    Private Const FieldIndex_Company As Integer = 2
    Private Const FieldIndex_Dept As Integer = 3
    Private Const FieldIndex_StreetA As Integer = 4
    Private Const FieldIndex_StreetB As Integer = 5
    Private Const FieldIndex_City As Integer = 6
    Private Const FieldIndex_State As Integer = 7
    Private Const FieldIndex_Zip As Integer = 8
    Private Const FieldIndex_Country As Integer = 9
    Private Const FieldIndex_County As Integer = 10

    Public Property ItemIndex As Integer
    ''' <summary>
    ''' The setter only replaces the held item and does not refresh the field texts; ShowData does
    ''' both.
    ''' </summary>
    Public Property ItemObject() As DorvaZa.Contact.AddressItem
        Get
            ItemObject = mItemObject
        End Get
        Set(ByVal Value As DorvaZa.Contact.AddressItem)
            On Error Resume Next

            mItemObject = Value
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Enabled = mbEnabled
        End Get
        Set(ByVal bCode As Boolean)
            On Error Resume Next

            ' Skipping an unchanged value avoids re-pushing state, and ShowControls pushes Enabled
            ' and Locked together, so setting either one refreshes both.
            If mbEnabled = bCode Then Exit Property

            mbEnabled = bCode

            ShowControls()
        End Set
    End Property
    Public Property Locked() As Boolean
        Get
            Locked = mbLocked
        End Get
        Set(ByVal bCode As Boolean)
            On Error Resume Next

            ' ShowData toggles this around its field assignments; setting it True also stops
            ' StoreValue writes and auto lookups.
            If mbLocked = bCode Then Exit Property

            mbLocked = bCode

            ShowControls()
        End Set
    End Property
    Public Property NoTabOnEnter() As Boolean
        Get
            NoTabOnEnter = mbNoTabOnEnter
        End Get
        Set(ByVal bCode As Boolean)
            On Error Resume Next

            mbNoTabOnEnter = bCode
        End Set
    End Property

    Public ReadOnly Property MinHeight() As Integer
        Get
            ' Bottom edge of cboField10 plus one; for example, Top 200 and Height 21 give 222.
            MinHeight = cboField10.Height + cboField10.Top + 1
        End Get
    End Property
    Public ReadOnly Property TextLeft() As Integer
        Get
            ' Label width plus a gap of 5; for example, a width of 80 gives 85.
            TextLeft = lblField0.Width + 5
        End Get
    End Property
    Public Property DisableAutotext() As Boolean
        Get
            DisableAutotext = mbDisableAutotext
        End Get
        Set(ByVal bCode As Boolean)
            On Error Resume Next
            If mbDisableAutotext = bCode Then Exit Property

            mbDisableAutotext = bCode

            ' SetAutoText copies the flag to every field, and AutoLookupCheck also reads it to
            ' skip lookups.
            SetAutoText()
        End Set
    End Property
    Public Property DropListBox() As ListBox
        Get
            ' The getter reads only cboField0, while the setter shares the same list box across
            ' all eleven fields.
            DropListBox = cboField0.DropListBox
        End Get
        Set(ByVal Value As ListBox)
            On Error Resume Next

            cboField0.DropListBox = Value
            cboField1.DropListBox = Value
            cboField2.DropListBox = Value
            cboField3.DropListBox = Value
            cboField4.DropListBox = Value
            cboField5.DropListBox = Value
            cboField6.DropListBox = Value
            cboField7.DropListBox = Value
            cboField8.DropListBox = Value
            cboField9.DropListBox = Value
            cboField10.DropListBox = Value
        End Set
    End Property

    Public Sub SetFocusTo(ByVal Index As Integer)
        On Error Resume Next

        ' Out-of-range indexes such as -1 or 11 are ignored instead of raising an error.
        If Index < 0 OrElse Index > MaxIndex Then Exit Sub

        Select Case Index
            Case 0 : cboField0.Focus()
            Case 1 : cboField1.Focus()
            Case 2 : cboField2.Focus()
            Case 3 : cboField3.Focus()
            Case 4 : cboField4.Focus()
            Case 5 : cboField5.Focus()
            Case 6 : cboField6.Focus()
            Case 7 : cboField7.Focus()
            Case 8 : cboField8.Focus()
            Case 9 : cboField9.Focus()
            Case 10 : cboField10.Focus()
        End Select
    End Sub
    Public Sub SetTextToListItem(ByVal Index As Integer, ByVal ListIndex As Integer)

        On Error Resume Next

        ' Only the field index is range-checked; ListIndex is passed unchanged to the field's own
        ' SetTextToListItem.
        If Index < 0 OrElse Index > MaxIndex Then Exit Sub

        Select Case Index
            Case 0 : cboField0.SetTextToListItem(ListIndex)
            Case 1 : cboField1.SetTextToListItem(ListIndex)
            Case 2 : cboField2.SetTextToListItem(ListIndex)
            Case 3 : cboField3.SetTextToListItem(ListIndex)
            Case 4 : cboField4.SetTextToListItem(ListIndex)
            Case 5 : cboField5.SetTextToListItem(ListIndex)
            Case 6 : cboField6.SetTextToListItem(ListIndex)
            Case 7 : cboField7.SetTextToListItem(ListIndex)
            Case 8 : cboField8.SetTextToListItem(ListIndex)
            Case 9 : cboField9.SetTextToListItem(ListIndex)
            Case 10 : cboField10.SetTextToListItem(ListIndex)
        End Select
    End Sub

    ''' <summary>
    ''' Storing on every Change keeps the held item current while typing; the lock and Nothing
    ''' checks live in each StoreValue method.
    ''' </summary>
    Private Sub cboField0_Change(sender As Object, e As EventArgs) Handles cboField0.Change
        On Error Resume Next

        StoreValue0()
    End Sub
    Private Sub cboField1_Change(sender As Object, e As EventArgs) Handles cboField1.Change
        On Error Resume Next

        StoreValue1()
    End Sub
    Private Sub cboField2_Change(sender As Object, e As EventArgs) Handles cboField2.Change
        On Error Resume Next

        StoreValue2()
    End Sub
    Private Sub cboField3_Change(sender As Object, e As EventArgs) Handles cboField3.Change
        On Error Resume Next

        StoreValue3()
    End Sub
    Private Sub cboField4_Change(sender As Object, e As EventArgs) Handles cboField4.Change
        On Error Resume Next

        StoreValue4()
    End Sub
    Private Sub cboField5_Change(sender As Object, e As EventArgs) Handles cboField5.Change
        On Error Resume Next

        StoreValue5()
    End Sub
    Private Sub cboField6_Change(sender As Object, e As EventArgs) Handles cboField6.Change
        On Error Resume Next

        StoreValue6()
    End Sub
    Private Sub cboField7_Change(sender As Object, e As EventArgs) Handles cboField7.Change
        On Error Resume Next

        StoreValue7()
    End Sub
    Private Sub cboField8_Change(sender As Object, e As EventArgs) Handles cboField8.Change
        On Error Resume Next

        StoreValue8()
    End Sub
    Private Sub cboField9_Change(sender As Object, e As EventArgs) Handles cboField9.Change
        On Error Resume Next

        StoreValue9()
    End Sub
    Private Sub cboField10_Change(sender As Object, e As EventArgs) Handles cboField10.Change
        On Error Resume Next

        StoreValue10()
    End Sub
    ''' <summary>
    ''' The lookup runs before the store so this field's value is written after any auto-filled
    ''' texts are set. Cancel is never set, so validation never keeps focus in the field.
    ''' </summary>
    Private Sub cboField0_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField0.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_Type)

        StoreValue0()
    End Sub
    Private Sub cboField1_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField1.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_Position)

        StoreValue1()
    End Sub
    Private Sub cboField2_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField2.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_Company)

        StoreValue2()
    End Sub
    Private Sub cboField3_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField3.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_Dept)

        StoreValue3()
    End Sub
    Private Sub cboField4_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField4.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_StreetA)

        StoreValue4()
    End Sub
    Private Sub cboField5_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField5.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_StreetB)

        StoreValue5()
    End Sub
    Private Sub cboField6_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField6.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_City)

        StoreValue6()
    End Sub
    Private Sub cboField7_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField7.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_State)

        StoreValue7()
    End Sub
    Private Sub cboField8_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField8.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_Zip)

        StoreValue8()
    End Sub
    Private Sub cboField9_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField9.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_Country)

        StoreValue9()
    End Sub
    Private Sub cboField10_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField10.Validating
        On Error Resume Next

        AutoLookupCheck(FieldIndex_County)

        StoreValue10()
    End Sub

    ''' <summary>
    ''' Fills city, state, zip and county from modAutoLookup.AutoLookup when the user leaves State
    ''' or Zip and the other address fields show the matching pattern of blanks.
    ''' </summary>
    Private Sub AutoLookupCheck(ByVal iIndex As Integer)
        Dim bResult As Boolean

        On Error GoTo ERROR_Renamed

        If mbLocked Then Exit Sub
        ' Only FieldIndex_State (7) and FieldIndex_Zip (8) can trigger a lookup; every other index
        ' returns here.
        If (iIndex <> FieldIndex_State) AndAlso (iIndex <> FieldIndex_Zip) Then Exit Sub

        If mbDisableAutotext Then Exit Sub

        ' These variables are passed to AutoLookup, and the values written back to the fields come
        ' from them after the call; county starts empty.
        Dim strCity, strState, strZip, strCounty As String
        strCity = "" : strState = "" : strZip = "" : strCounty = ""
        strCity = cboField6.Text
        strState = cboField7.Text
        strZip = cboField8.Text

        ' Leaving State with city and state filled and zip empty looks up the zip; leaving Zip
        ' with only zip filled looks up city and state. For example, city "Springfield", state
        ' "IL" and zip "" qualify on leaving State, but not if the zip already has text.
        If iIndex = FieldIndex_State Then
            If (cboField6.Text.Length > 0) AndAlso (cboField7.Text.Length > 0) AndAlso (cboField8.Text.Length = 0) Then bResult = True
        ElseIf (iIndex = FieldIndex_Zip) Then
            If (cboField6.Text.Length = 0) AndAlso (cboField7.Text.Length = 0) AndAlso (cboField8.Text.Length > 0) Then bResult = True
        End If

        If Not bResult Then Exit Sub

        ' Any nonzero result leaves every field unchanged.
        If modAutoLookup.AutoLookup(strZip, strCity, strState, strCounty) <> 0 Then Exit Sub

        ' Each result follows its own field's all-caps format; country is neither looked up nor
        ' changed.
        If cboField6.IsFieldTextFormat_AllCaps Then strCity = strCity.ToUpper()
        If cboField7.IsFieldTextFormat_AllCaps Then strState = strState.ToUpper()
        If cboField8.IsFieldTextFormat_AllCaps Then strZip = strZip.ToUpper()
        If cboField10.IsFieldTextFormat_AllCaps Then strCounty = strCounty.ToUpper()

        ' Setting these texts can fire the fields' Change handlers, which store the new values
        ' into the held item under the usual lock and Nothing checks.
        cboField6.Text = strCity
        cboField7.Text = strState
        cboField8.Text = strZip
        cboField10.Text = strCounty

EXIT_PROC:
        On Error Resume Next

        Exit Sub

' Any error ends the lookup silently, possibly after only some of the fields have been written.
ERROR_Renamed:
        Resume EXIT_PROC
    End Sub
    Private Sub StoreValue0()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        ' Trimming means leading or trailing spaces typed in the field never reach the item.
        mItemObject.Type = cboField0.Text.Trim()
    End Sub
    Private Sub StoreValue1()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Position = cboField1.Text.Trim()
    End Sub
    Private Sub StoreValue2()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        ' Comparing the trimmed text prevents repeated CompanyChange events; for example,
        ' re-validating " Acme " against a stored "Acme" exits here without raising the event.
        If mItemObject.Company = cboField2.Text.Trim() Then Exit Sub
        mItemObject.Company = cboField2.Text.Trim()
        RaiseEvent CompanyChange(Me, Nothing)
    End Sub
    Private Sub StoreValue3()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Dept = cboField3.Text.Trim()
    End Sub
    Private Sub StoreValue4()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.StreetA = cboField4.Text.Trim()
    End Sub
    Private Sub StoreValue5()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.StreetB = cboField5.Text.Trim()
    End Sub
    Private Sub StoreValue6()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.City = cboField6.Text.Trim()
    End Sub
    Private Sub StoreValue7()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.State = cboField7.Text.Trim()
    End Sub
    Private Sub StoreValue8()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Zip = cboField8.Text.Trim()
    End Sub
    Private Sub StoreValue9()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Country = cboField9.Text.Trim()
    End Sub
    Private Sub StoreValue10()
        On Error Resume Next

        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.County = cboField10.Text.Trim()
    End Sub

    ''' <summary>
    ''' Configures all eleven fields from uFields.StandardFields. There is no On Error handler, so a
    ''' Nothing uFields or StandardFields throws to the caller.
    ''' </summary>
    Public Sub SetupFields(ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        ' Bound MaxIndex gives 11 slots, 0 to 10; each slot receives the field ID that is matched
        ' against the FieldID of the standard field definitions.
        Dim astrFieldID(MaxIndex) As String
        Dim uCntrl As rbComboBoxThin

        For iPtr As Integer = 0 To MaxIndex
            astrFieldID(iPtr) = ""
        Next

        'set the field IDs
        astrFieldID(FieldIndex_Type) = "{00000000-0000-0000-0000-202000000000}"        'Address Type
        astrFieldID(FieldIndex_Position) = "{00000000-0000-0000-0000-202100000000}"        'Position
        astrFieldID(FieldIndex_Company) = "{00000000-0000-0000-0000-202300000000}"        'Company
        astrFieldID(FieldIndex_Dept) = "{00000000-0000-0000-0000-202200000000}"        'Dept
        astrFieldID(FieldIndex_StreetA) = "{00000000-0000-0000-0000-202400000000}"        'StreetA
        astrFieldID(FieldIndex_StreetB) = "{00000000-0000-0000-0000-202500000000}"        'StreetB
        astrFieldID(FieldIndex_City) = "{00000000-0000-0000-0000-202600000000}"        'City
        astrFieldID(FieldIndex_State) = "{00000000-0000-0000-0000-202700000000}"        'State
        astrFieldID(FieldIndex_Zip) = "{00000000-0000-0000-0000-202800000000}"        'Zip
        astrFieldID(FieldIndex_Country) = "{00000000-0000-0000-0000-202900000000}"        'Country
        astrFieldID(FieldIndex_County) = "{00000000-0000-0000-0000-203100000000}"        'County

        uCntrl = Nothing

        'find the fieldID in the list of standard contact fields
        For iPtr As Integer = 0 To MaxIndex
            ' Every index from 0 to MaxIndex must have a case here; otherwise uCntrl would still
            ' point to the previous field.
            Select Case iPtr
                Case FieldIndex_Type : uCntrl = cboField0
                Case FieldIndex_Position : uCntrl = cboField1
                Case FieldIndex_Company : uCntrl = cboField2
                Case FieldIndex_Dept : uCntrl = cboField3
                Case FieldIndex_StreetA : uCntrl = cboField4
                Case FieldIndex_StreetB : uCntrl = cboField5
                Case FieldIndex_City : uCntrl = cboField6
                Case FieldIndex_State : uCntrl = cboField7
                Case FieldIndex_Zip : uCntrl = cboField8
                Case FieldIndex_Country : uCntrl = cboField9
                Case FieldIndex_County : uCntrl = cboField10
            End Select

            ' Clearing first means a repeated SetupFields call does not duplicate dropdown
            ' entries.
            uCntrl.ClearList()

            Dim strFieldID As String = astrFieldID(iPtr)
            ' List Find returns the first definition with a matching FieldID, or Nothing when none
            ' matches.
            Dim uFieldDef As DorvaZa.FieldList.ContactEditStandardItem = uFields.StandardFields.Find(Function(p) p.FieldID = strFieldID)

            ' Every field is set to a plain text value with an empty default, whether or not a
            ' definition was found.
            uCntrl.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
            uCntrl.DefaultValue = ""

            If uFieldDef IsNot Nothing Then
                With uFieldDef
                    uCntrl.FieldTextFormat = .TextFormat

                    ' If Dropdowns is Nothing, the null-conditional comparison yields Nothing,
                    ' which If treats as False, so no entries are added.
                    If .Dropdowns?.Count > 0 Then
                        For Each uDrop As DorvaZa.Fields.DropdownItem In .Dropdowns
                            uCntrl.AddListItem(uDrop.ListValue, uDrop.Description)
                        Next
                    End If
                End With
            Else
                ' Without a definition, the field keeps text as typed and has no dropdown entries.
                uCntrl.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
            End If

            uCntrl.IsPhoneNumber = False
        Next
    End Sub

    Private Sub SetAutoText()
        On Error Resume Next

        cboField0.DisableAutotext = mbDisableAutotext
        cboField1.DisableAutotext = mbDisableAutotext
        cboField2.DisableAutotext = mbDisableAutotext
        cboField3.DisableAutotext = mbDisableAutotext
        cboField4.DisableAutotext = mbDisableAutotext
        cboField5.DisableAutotext = mbDisableAutotext
        cboField6.DisableAutotext = mbDisableAutotext
        cboField7.DisableAutotext = mbDisableAutotext
        cboField8.DisableAutotext = mbDisableAutotext
        cboField9.DisableAutotext = mbDisableAutotext
        cboField10.DisableAutotext = mbDisableAutotext
    End Sub
    Private Sub ShowControls()
        On Error Resume Next

        cboField0.Enabled = mbEnabled
        cboField1.Enabled = mbEnabled
        cboField2.Enabled = mbEnabled
        cboField3.Enabled = mbEnabled
        cboField4.Enabled = mbEnabled
        cboField5.Enabled = mbEnabled
        cboField6.Enabled = mbEnabled
        cboField7.Enabled = mbEnabled
        cboField8.Enabled = mbEnabled
        cboField9.Enabled = mbEnabled
        cboField10.Enabled = mbEnabled

        cboField0.Locked = mbLocked
        cboField1.Locked = mbLocked
        cboField2.Locked = mbLocked
        cboField3.Locked = mbLocked
        cboField4.Locked = mbLocked
        cboField5.Locked = mbLocked
        cboField6.Locked = mbLocked
        cboField7.Locked = mbLocked
        cboField8.Locked = mbLocked
        cboField9.Locked = mbLocked
        cboField10.Locked = mbLocked
    End Sub

    ''' <summary>
    ''' Only the held item is dropped and the field texts stay on screen; until a new item is
    ''' assigned, edits are not stored anywhere.
    ''' </summary>
    Public Sub ClearData()
        On Error Resume Next

        mItemObject = Nothing
    End Sub
    ''' <summary>
    ''' Unless Locked is set or ClearData ran first, any Change events from these assignments store
    ''' empty values into the held item. Pass True to keep the address type.
    ''' </summary>
    Public Sub ClearFields(Optional ByVal bExcludeType As Boolean = False)
        On Error Resume Next

        If Not bExcludeType Then cboField0.Text = ""
        cboField1.Text = ""
        cboField2.Text = ""
        cboField3.Text = ""
        cboField4.Text = ""
        cboField5.Text = ""
        cboField6.Text = ""
        cboField7.Text = ""
        cboField8.Text = ""
        cboField9.Text = ""
        cboField10.Text = ""
    End Sub
    ''' <summary>
    ''' Returns 0 on success and -620 on any error. pItemObject is never reassigned. If it is
    ''' Nothing, reading .Type fails, the result is -620, and Locked stays True because the final
    ''' assignment is skipped.
    ''' </summary>
    Public Function ShowData(ByRef pItemObject As DorvaZa.Contact.AddressItem, Optional ByVal bReadOnly As Boolean = False) As Integer
        On Error GoTo ERROR_Renamed

        mItemObject = pItemObject

        With mItemObject
            ' Locking before the assignments stops the StoreValue methods and auto lookups from
            ' reacting to the texts being loaded.
            Locked = True

            cboField0.Text = .Type
            cboField1.Text = .Position
            cboField2.Text = .Company
            cboField3.Text = .Dept
            cboField4.Text = .StreetA
            cboField5.Text = .StreetB
            cboField6.Text = .City
            cboField7.Text = .State
            cboField8.Text = .Zip
            cboField9.Text = .Country
            cboField10.Text = .County

            ' Unlocking here lets later user edits flow back into the item, unless the caller
            ' asked for read-only display.
            Locked = bReadOnly
        End With

EXIT_PROC:
        On Error Resume Next

        Exit Function

ERROR_Renamed:
        ShowData = -620
        Resume EXIT_PROC
    End Function
End Class
End Namespace
