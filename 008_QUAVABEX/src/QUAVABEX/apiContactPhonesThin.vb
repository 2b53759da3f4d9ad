' Binds up to four DorvaZa.Contact.PhoneItem entries to twenty input controls. Each entry gets
' five controls: type, country, area code, number and extension. Field n belongs to entry n \ 5,
' and its role is n Mod 5. ShowData fills an entry's controls and keeps a reference to the entry
' object; from then on, every Change or Validating event writes the control's trimmed text
' straight back into that object unless the field is locked. Key-up events drive auto-text: a
' three-digit area code with a blank or "1" country moves focus to the number field, and the
' number field is flagged non-US for any other country. SetupFields configures formats and the
' type drop-downs, and a resize handler pads three column labels with spaces as the panel widens.
Imports DorvaZa.Constants.ApiConstants

Namespace QUAVABEX
Public Class apiContactPhonesThin
#Region "Constants"
    ''' <summary>
    ''' Highest entry slot, so there are four entries (0 to 3). Arrays declared with this bound
    ''' therefore have four elements, because a VB array declaration gives the upper index, not the
    ''' length.
    ''' </summary>
    Private Const MaxItemIndex As Integer = 3
    ''' <summary>
    ''' Highest field index, giving twenty controls, cboField0 to cboField19. That is four entries
    ''' times five fields, and the per-field arrays and Select Case blocks all stop at 19.
    ''' </summary>
    Private Const MaxIndex As Integer = 19

    ''' <summary>
    ''' Offsets inside one entry's five fields. Offset 0 is the type, 1 country, 2 area code, 3
    ''' number and 4 extension, as StoreValue and ShowData map them. Only these three are named
    ''' because myKeyUp tests them.
    ''' </summary>
    Private Const FieldIndex_Country As Integer = 1
    Private Const FieldIndex_AreaCode As Integer = 2
    Private Const FieldIndex_Number As Integer = 3

    ''' <summary>
    ''' Field n belongs to entry n \ FieldsPerItem at offset n Mod FieldsPerItem. For example, field
    ''' 13 is entry 13 \ 5 = 2 at offset 13 Mod 5 = 3, the number of the third phone.
    ''' </summary>
    Private Const FieldsPerItem As Integer = 5
#End Region

#Region "Property Declarations"
    ''' <summary>
    ''' Entry objects held by reference. StoreValue assigns into them directly, so edits typed into
    ''' the controls show up in whatever object the caller passed to ShowData or ItemObject.
    ''' </summary>
    Private mItemObject(MaxItemIndex) As DorvaZa.Contact.PhoneItem
    ''' <summary>
    ''' One integer per entry slot, written and read only through the default ItemIndex property.
    ''' </summary>
    Private mlItemIndex(MaxItemIndex) As Integer

    ''' <summary>
    ''' Starts True, so the controls stay enabled until a caller sets Enabled to False.
    ''' </summary>
    Private mbEnabled As Boolean = True
    ''' <summary>
    ''' One lock flag per field, twenty in all. A True flag stops that field's StoreValue from
    ''' writing into the entry, and ShowControls copies each flag to the matching control's Locked.
    ''' </summary>
    Private mbLocked(MaxIndex) As Boolean
    ''' <summary>
    ''' Index of the field that last received focus, set by the GotFocus handlers and read by
    ''' ActiveItemIndex. It is 0 until some control gets focus.
    ''' </summary>
    Private mlActiveField As Integer
    Private mbNoTabOnEnter As Boolean
    ''' <summary>
    ''' When True, myKeyUp does no focus jumps and no non-US flagging, and SetAutoText passes the
    ''' same value on to every control.
    ''' </summary>
    Private mbDisableAutotext As Boolean = False
    ''' <summary>
    ''' Set on the first Paint by myUserControlShow and never cleared.
    ''' </summary>
    Private mbShowEventTriggered As Boolean
    ''' <summary>
    ''' Captured from the controls' widths the first time the panel resizes while the form is
    ''' visible. A value of zero or less means they have not been captured yet.
    ''' </summary>
    Private miInitialAreaWidth As Integer
    Private miInitialCountryWidth As Integer
    Private miInitialExtWidth As Integer

#End Region

#Region "Events"

#End Region

#Region "Constructor/Destructor"

#End Region

#Region "Properties"
    Public ReadOnly Property MaxDisplayCount() As Integer
        Get
            ' MaxItemIndex is 3, so this returns 4, the number of entries the control can show.
            Return MaxItemIndex + 1
        End Get
    End Property

    ''' <summary>
    ''' Default property, so instance(i) reads or writes this slot. An index outside 0 to 3 reads
    ''' back as -1, and a write to such an index is ignored.
    ''' </summary>
    Default Public Property ItemIndex(ByVal Index As Integer) As Integer
        Get
            ItemIndex = -1
            If (Index >= 0) And (Index <= MaxItemIndex) Then ItemIndex = mlItemIndex(Index)
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            If (Index >= 0) And (Index <= MaxItemIndex) Then mlItemIndex(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing for an index outside 0 to 3. Setting this swaps the stored reference but
    ''' does not refresh the controls; ShowData both stores the reference and fills the fields.
    ''' </summary>
    Public Property ItemObject(ByVal Index As Integer) As DorvaZa.Contact.PhoneItem
        Get
            ItemObject = Nothing
            If (Index >= 0) And (Index <= MaxItemIndex) Then ItemObject = mItemObject(Index)
        End Get
        Set(ByVal Value As DorvaZa.Contact.PhoneItem)
            On Error Resume Next
            If (Index >= 0) And (Index <= MaxItemIndex) Then mItemObject(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps the focused field to its entry by integer division. For example, field 12 gives 12 \ 5
    ''' = 2, and field 19 gives 3. A result outside 0 to 3 falls back to 0, and any error still
    ''' returns whatever lFieldIndex held at that moment.
    ''' </summary>
    Public ReadOnly Property ActiveItemIndex() As Integer
        Get
            On Error GoTo ErrProc
            Dim lFieldIndex As Integer
            lFieldIndex = mlActiveField \ FieldsPerItem
            If (lFieldIndex < 0) OrElse (lFieldIndex > MaxItemIndex) Then lFieldIndex = 0
ExitProc:
            On Error Resume Next
            ActiveItemIndex = lFieldIndex
            Exit Property
ErrProc:
            Resume ExitProc
        End Get
    End Property

    ''' <summary>
    ''' Getter returns the stored flag; the setter pushes a change out to all twenty controls.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Enabled = mbEnabled
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            ' ShowControls runs only when the value actually changes. It reapplies every lock flag
            ' as well as Enabled.
            If mbEnabled <> Value Then
                mbEnabled = Value
                ShowControls()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The index is tested against MaxItemIndex (3), so through this property only lock flags 0 to
    ''' 3 can be read or set. ShowData's bReadOnly argument sets the five flags of a whole entry
    ''' through LockItemFields.
    ''' </summary>
    Public Property Locked(ByVal Index As Integer) As Boolean
        Get
            Locked = False
            If (Index >= 0) And (Index <= MaxItemIndex) Then Locked = mbLocked(Index)
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            ' A changed flag is pushed to the controls at once through ShowControls; setting the
            ' same value again does nothing.
            If (Index >= 0) And (Index <= MaxItemIndex) Then
                If mbLocked(Index) <> Value Then
                    mbLocked(Index) = Value
                    ShowControls()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Plain stored flag; the setter only records the value.
    ''' </summary>
    Public Property NoTabOnEnter() As Boolean
        Get
            NoTabOnEnter = mbNoTabOnEnter
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            mbNoTabOnEnter = Value
        End Set
    End Property
    ''' <summary>
    ''' Bottom edge of cboField15 plus one pixel. It is read from the control's current Top and
    ''' Height, so it follows any layout change to that control.
    ''' </summary>
    Public ReadOnly Property MinHeight() As Integer
        Get
            Return cboField15.Top + cboField15.Height + 1
        End Get
    End Property
    ''' <summary>
    ''' Changing this re-sends the flag to all twenty controls through SetAutoText. myKeyUp also
    ''' checks the stored flag on every key-up.
    ''' </summary>
    Public Property DisableAutotext() As Boolean
        Get
            DisableAutotext = mbDisableAutotext
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If mbDisableAutotext <> Value Then
                mbDisableAutotext = Value
                SetAutoText()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The getter reads from cboField0 only. The setter hands one ListBox to all four type combos
    ''' (fields 0, 5, 10, 15), so they share a single drop-down list.
    ''' </summary>
    Public Property DropListBox() As ListBox
        Get
            Return cboField0.DropListBox
        End Get
        Set(ByVal Value As ListBox)
            On Error Resume Next
            cboField0.DropListBox = Value
            cboField5.DropListBox = Value
            cboField10.DropListBox = Value
            cboField15.DropListBox = Value
        End Set
    End Property
#End Region
#Region "Methods"
    ''' <summary>
    ''' Index here is an entry number, 0 to 3, not a field number. It focuses that entry's type
    ''' combo, which is field Index * 5: entry 2 focuses cboField10.
    ''' </summary>
    Public Sub SetFocusToType(ByVal Index As Integer)
        On Error Resume Next
        If (Index >= 0) And (Index <= MaxItemIndex) Then
            Select Case Index
                Case 0
                    cboField0.Focus()
                Case 1
                    cboField5.Focus()
                Case 2
                    cboField10.Focus()
                Case 3
                    cboField15.Focus()
                Case Else
                    'Nothing
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Index is a field number, 0 to 19. Out-of-range values do nothing, and focus errors are
    ''' swallowed by On Error Resume Next.
    ''' </summary>
    Public Sub SetFocusTo(ByVal Index As Integer)
        On Error Resume Next
        If (Index >= 0) And (Index <= MaxIndex) Then
            Select Case Index
                Case 0
                    cboField0.Focus()
                Case 1
                    cboField1.Focus()
                Case 2
                    cboField2.Focus()
                Case 3
                    cboField3.Focus()
                Case 4
                    cboField4.Focus()
                Case 5
                    cboField5.Focus()
                Case 6
                    cboField6.Focus()
                Case 7
                    cboField7.Focus()
                Case 8
                    cboField8.Focus()
                Case 9
                    cboField9.Focus()
                Case 10
                    cboField10.Focus()
                Case 11
                    cboField11.Focus()
                Case 12
                    cboField12.Focus()
                Case 13
                    cboField13.Focus()
                Case 14
                    cboField14.Focus()
                Case 15
                    cboField15.Focus()
                Case 16
                    cboField16.Focus()
                Case 17
                    cboField17.Focus()
                Case 18
                    cboField18.Focus()
                Case 19
                    cboField19.Focus()
                Case Else
                    'Do nothing
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Index is a field number, but only the type combos (0, 5, 10, 15) respond, since they are the
    ''' controls with a list. ListIndex is passed to the control unchanged, and any other field
    ''' index does nothing.
    ''' </summary>
    Public Sub SetTextToListItem(ByVal Index As Integer, ByVal ListIndex As Integer)
        On Error Resume Next
        If (Index >= 0) And (Index <= MaxIndex) Then
            Select Case Index
                Case 0
                    cboField0.SetTextToListItem(ListIndex)
                Case 5
                    cboField5.SetTextToListItem(ListIndex)
                Case 10
                    cboField10.SetTextToListItem(ListIndex)
                Case 15
                    cboField15.SetTextToListItem(ListIndex)
                Case Else
                    'Do nothing
            End Select
        End If
    End Sub
#End Region
#Region "Private Methods"

#Region "Change events"
    ''' <summary>
    ''' Each key-up handler passes its own field index and key code to myKeyUp. The type combos
    ''' raise rbComboBoxThin arguments and the rest raise rbTextBoxThin arguments, but both carry
    ''' KeyCode.
    ''' </summary>
    Private Sub cboField0_CBKeyUp(ByVal Sender As Object, ByVal e As rbComboBoxThin.CBKeyUpEventArgs) Handles cboField0.CBKeyUp
        On Error Resume Next
        myKeyUp(0, e.KeyCode)
    End Sub
    Private Sub cboField1_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField1.CBKeyUp
        On Error Resume Next
        myKeyUp(1, e.KeyCode)
    End Sub
    Private Sub cboField2_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField2.CBKeyUp
        On Error Resume Next
        myKeyUp(2, e.KeyCode)
    End Sub
    Private Sub cboField3_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField3.CBKeyUp
        On Error Resume Next
        myKeyUp(3, e.KeyCode)
    End Sub
    Private Sub cboField4_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField4.CBKeyUp
        On Error Resume Next
        myKeyUp(4, e.KeyCode)
    End Sub
    Private Sub cboField5_CBKeyUp(ByVal Sender As Object, ByVal e As rbComboBoxThin.CBKeyUpEventArgs) Handles cboField5.CBKeyUp
        On Error Resume Next
        myKeyUp(5, e.KeyCode)
    End Sub
    Private Sub cboField6_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField6.CBKeyUp
        On Error Resume Next
        myKeyUp(6, e.KeyCode)
    End Sub
    Private Sub cboField7_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField7.CBKeyUp
        On Error Resume Next
        myKeyUp(7, e.KeyCode)
    End Sub
    Private Sub cboField8_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField8.CBKeyUp
        On Error Resume Next
        myKeyUp(8, e.KeyCode)
    End Sub
    Private Sub cboField9_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField9.CBKeyUp
        On Error Resume Next
        myKeyUp(9, e.KeyCode)
    End Sub
    Private Sub cboField10_CBKeyUp(ByVal Sender As Object, ByVal e As rbComboBoxThin.CBKeyUpEventArgs) Handles cboField10.CBKeyUp
        On Error Resume Next
        myKeyUp(10, e.KeyCode)
    End Sub
    Private Sub cboField11_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField11.CBKeyUp
        On Error Resume Next
        myKeyUp(11, e.KeyCode)
    End Sub
    Private Sub cboField12_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField12.CBKeyUp
        On Error Resume Next
        myKeyUp(12, e.KeyCode)
    End Sub
    Private Sub cboField13_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField13.CBKeyUp
        On Error Resume Next
        myKeyUp(13, e.KeyCode)
    End Sub
    Private Sub cboField14_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField14.CBKeyUp
        On Error Resume Next
        myKeyUp(14, e.KeyCode)
    End Sub
    Private Sub cboField15_CBKeyUp(ByVal Sender As Object, ByVal e As rbComboBoxThin.CBKeyUpEventArgs) Handles cboField15.CBKeyUp
        On Error Resume Next
        myKeyUp(15, e.KeyCode)
    End Sub
    Private Sub cboField16_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField16.CBKeyUp
        On Error Resume Next
        myKeyUp(16, e.KeyCode)
    End Sub
    Private Sub cboField17_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField17.CBKeyUp
        On Error Resume Next
        myKeyUp(17, e.KeyCode)
    End Sub
    Private Sub cboField18_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField18.CBKeyUp
        On Error Resume Next
        myKeyUp(18, e.KeyCode)
    End Sub
    Private Sub cboField19_CBKeyUp(ByVal Sender As Object, ByVal e As rbTextBoxThin.CBKeyUpEventArgs) Handles cboField19.CBKeyUp
        On Error Resume Next
        ' MaxIndex is 19, so this passes the same index as a literal would.
        myKeyUp(MaxIndex, e.KeyCode)
    End Sub
    ''' <summary>
    ''' Change handlers store every edit into the bound entry as it happens, so the entry object is
    ''' current even before the control loses focus.
    ''' </summary>
    Private Sub cboField0_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField0.Change
        On Error Resume Next
        StoreValue0()
    End Sub
    Private Sub cboField1_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField1.Change
        On Error Resume Next
        StoreValue1()
    End Sub
    Private Sub cboField2_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField2.Change
        On Error Resume Next
        StoreValue2()
    End Sub
    Private Sub cboField3_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField3.Change
        On Error Resume Next
        StoreValue3()
    End Sub
    Private Sub cboField4_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField4.Change
        On Error Resume Next
        StoreValue4()
    End Sub
    Private Sub cboField5_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField5.Change
        On Error Resume Next
        StoreValue5()
    End Sub
    Private Sub cboField6_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField6.Change
        On Error Resume Next
        StoreValue6()
    End Sub
    Private Sub cboField7_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField7.Change
        On Error Resume Next
        StoreValue7()
    End Sub
    Private Sub cboField8_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField8.Change
        On Error Resume Next
        StoreValue8()
    End Sub
    Private Sub cboField9_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField9.Change
        On Error Resume Next
        StoreValue9()
    End Sub
    Private Sub cboField10_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField10.Change
        On Error Resume Next
        StoreValue10()
    End Sub
    Private Sub cboField11_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField11.Change
        On Error Resume Next
        StoreValue11()
    End Sub
    Private Sub cboField12_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField12.Change
        On Error Resume Next
        StoreValue12()
    End Sub
    Private Sub cboField13_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField13.Change
        On Error Resume Next
        StoreValue13()
    End Sub
    Private Sub cboField14_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField14.Change
        On Error Resume Next
        StoreValue14()
    End Sub
    Private Sub cboField15_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField15.Change
        On Error Resume Next
        StoreValue15()
    End Sub
    Private Sub cboField16_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField16.Change
        On Error Resume Next
        StoreValue16()
    End Sub
    Private Sub cboField17_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField17.Change
        On Error Resume Next
        StoreValue17()
    End Sub
    Private Sub cboField18_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField18.Change
        On Error Resume Next
        StoreValue18()
    End Sub
    Private Sub cboField19_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField19.Change
        On Error Resume Next
        StoreValue19()
    End Sub
#End Region

#Region "Gotfocus events"
    ''' <summary>
    ''' Records the focused field so that ActiveItemIndex can report which entry the user is working
    ''' in.
    ''' </summary>
    Private Sub cboField0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField0.GotFocus
        On Error Resume Next
        'ShowControls -- do not call here! It is causing us to lose the value in the field
        mlActiveField = 0
    End Sub
    Private Sub cboField1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField1.GotFocus
        On Error Resume Next
        mlActiveField = 1
    End Sub
    Private Sub cboField2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField2.GotFocus
        On Error Resume Next
        mlActiveField = 2
    End Sub
    Private Sub cboField3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField3.GotFocus
        On Error Resume Next
        mlActiveField = 3
    End Sub
    Private Sub cboField4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField4.GotFocus
        On Error Resume Next
        mlActiveField = 4
    End Sub
    Private Sub cboField5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField5.GotFocus
        On Error Resume Next
        mlActiveField = 5
    End Sub
    Private Sub cboField6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField6.GotFocus
        On Error Resume Next
        mlActiveField = 6
    End Sub
    Private Sub cboField7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField7.GotFocus
        On Error Resume Next
        mlActiveField = 7
    End Sub
    Private Sub cboField8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField8.GotFocus
        On Error Resume Next
        mlActiveField = 8
    End Sub
    Private Sub cboField9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField9.GotFocus
        On Error Resume Next
        mlActiveField = 9
    End Sub
    Private Sub cboField10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField10.GotFocus
        On Error Resume Next
        mlActiveField = 10
    End Sub
    Private Sub cboField11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField11.GotFocus
        On Error Resume Next
        mlActiveField = 11
    End Sub
    Private Sub cboField12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField12.GotFocus
        On Error Resume Next
        mlActiveField = 12
    End Sub
    Private Sub cboField13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField13.GotFocus
        On Error Resume Next
        mlActiveField = 13
    End Sub
    Private Sub cboField14_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField14.GotFocus
        On Error Resume Next
        mlActiveField = 14
    End Sub
    Private Sub cboField15_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField15.GotFocus
        On Error Resume Next
        mlActiveField = 15
    End Sub
    Private Sub cboField16_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField16.GotFocus
        On Error Resume Next
        mlActiveField = 16
    End Sub
    Private Sub cboField17_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField17.GotFocus
        On Error Resume Next
        mlActiveField = 17
    End Sub
    Private Sub cboField18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField18.GotFocus
        On Error Resume Next
        mlActiveField = 18
    End Sub
    Private Sub cboField19_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField19.GotFocus
        On Error Resume Next
        mlActiveField = MaxIndex
    End Sub
#End Region

#Region "Validating events"
    ''' <summary>
    ''' Validating stores the value again when focus leaves the control. eventArgs.Cancel is never
    ''' set, so validation never keeps focus in a field.
    ''' </summary>
    Private Sub cboField0_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField0.Validating
        On Error Resume Next
        StoreValue0()
    End Sub
    Private Sub cboField1_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField1.Validating
        On Error Resume Next
        StoreValue1()
    End Sub
    Private Sub cboField2_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField2.Validating
        On Error Resume Next
        StoreValue2()
    End Sub
    Private Sub cboField3_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField3.Validating
        On Error Resume Next
        StoreValue3()
    End Sub
    Private Sub cboField4_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField4.Validating
        On Error Resume Next
        StoreValue4()
    End Sub
    Private Sub cboField5_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField5.Validating
        On Error Resume Next
        StoreValue5()
    End Sub
    Private Sub cboField6_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField6.Validating
        On Error Resume Next
        StoreValue6()
    End Sub
    Private Sub cboField7_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField7.Validating
        On Error Resume Next
        StoreValue7()
    End Sub
    Private Sub cboField8_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField8.Validating
        On Error Resume Next
        StoreValue8()
    End Sub
    Private Sub cboField9_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField9.Validating
        On Error Resume Next
        StoreValue9()
    End Sub
    Private Sub cboField10_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField10.Validating
        On Error Resume Next
        StoreValue10()
    End Sub
    Private Sub cboField11_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField11.Validating
        On Error Resume Next
        StoreValue11()
    End Sub
    Private Sub cboField12_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField12.Validating
        On Error Resume Next
        StoreValue12()
    End Sub
    Private Sub cboField13_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField13.Validating
        On Error Resume Next
        StoreValue13()
    End Sub
    Private Sub cboField14_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField14.Validating
        On Error Resume Next
        StoreValue14()
    End Sub
    Private Sub cboField15_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField15.Validating
        On Error Resume Next
        StoreValue15()
    End Sub
    Private Sub cboField16_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField16.Validating
        On Error Resume Next
        StoreValue16()
    End Sub
    Private Sub cboField17_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField17.Validating
        On Error Resume Next
        StoreValue17()
    End Sub
    Private Sub cboField18_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField18.Validating
        On Error Resume Next
        StoreValue18()
    End Sub
    Private Sub cboField19_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField19.Validating
        On Error Resume Next
        StoreValue19()
    End Sub
#End Region

#Region "Store values"
    ''' <summary>
    ''' Each StoreValue writes one field's trimmed text into one property of its entry: field n goes
    ''' to entry n \ 5, property chosen by n Mod 5. For example, "  555 " in cboField3 becomes
    ''' Number = "555" on entry 0. It skips the write when the field is locked or no entry is
    ''' attached.
    ''' </summary>
    Private Sub StoreValue0()
        On Error Resume Next
        If Not mbLocked(0) Then
            If Not mItemObject(0) Is Nothing Then mItemObject(0).Type = cboField0.Text.Trim
        End If
    End Sub
    Private Sub StoreValue1()
        On Error Resume Next
        If Not mbLocked(1) Then
            If Not mItemObject(0) Is Nothing Then mItemObject(0).Country = cboField1.Text.Trim
        End If
    End Sub
    Private Sub StoreValue2()
        On Error Resume Next
        If Not mbLocked(2) Then
            If Not mItemObject(0) Is Nothing Then mItemObject(0).AreaCode = cboField2.Text.Trim
        End If
    End Sub
    Private Sub StoreValue3()
        On Error Resume Next
        If Not mbLocked(3) Then
            If Not mItemObject(0) Is Nothing Then mItemObject(0).Number = cboField3.Text.Trim
        End If
    End Sub
    Private Sub StoreValue4()
        On Error Resume Next
        If Not mbLocked(4) Then
            If Not mItemObject(0) Is Nothing Then mItemObject(0).Extension = cboField4.Text.Trim
        End If
    End Sub
    ''' <summary>
    ''' Fields 5 to 9 feed entry 1 in the same order: type, country, area code, number, extension.
    ''' </summary>
    Private Sub StoreValue5()
        On Error Resume Next
        If Not mbLocked(5) Then
            If Not mItemObject(1) Is Nothing Then mItemObject(1).Type = cboField5.Text.Trim
        End If
    End Sub
    Private Sub StoreValue6()
        On Error Resume Next
        If Not mbLocked(6) Then
            If Not mItemObject(1) Is Nothing Then mItemObject(1).Country = cboField6.Text.Trim
        End If
    End Sub
    Private Sub StoreValue7()
        On Error Resume Next
        If Not mbLocked(7) Then
            If Not mItemObject(1) Is Nothing Then mItemObject(1).AreaCode = cboField7.Text.Trim
        End If
    End Sub
    Private Sub StoreValue8()
        On Error Resume Next
        If Not mbLocked(8) Then
            If Not mItemObject(1) Is Nothing Then mItemObject(1).Number = cboField8.Text.Trim
        End If
    End Sub
    Private Sub StoreValue9()
        On Error Resume Next
        If Not mbLocked(9) Then
            If Not mItemObject(1) Is Nothing Then mItemObject(1).Extension = cboField9.Text.Trim
        End If
    End Sub
    ''' <summary>
    ''' Fields 10 to 14 feed entry 2.
    ''' </summary>
    Private Sub StoreValue10()
        On Error Resume Next
        If Not mbLocked(10) Then
            If Not mItemObject(2) Is Nothing Then mItemObject(2).Type = cboField10.Text.Trim
        End If
    End Sub
    Private Sub StoreValue11()
        On Error Resume Next
        If Not mbLocked(11) Then
            If Not mItemObject(2) Is Nothing Then mItemObject(2).Country = cboField11.Text.Trim
        End If
    End Sub
    Private Sub StoreValue12()
        On Error Resume Next
        If Not mbLocked(12) Then
            If Not mItemObject(2) Is Nothing Then mItemObject(2).AreaCode = cboField12.Text.Trim
        End If
    End Sub
    Private Sub StoreValue13()
        On Error Resume Next
        If Not mbLocked(13) Then
            If Not mItemObject(2) Is Nothing Then mItemObject(2).Number = cboField13.Text.Trim
        End If
    End Sub
    Private Sub StoreValue14()
        On Error Resume Next
        If Not mbLocked(14) Then
            If Not mItemObject(2) Is Nothing Then mItemObject(2).Extension = cboField14.Text.Trim
        End If
    End Sub
    ''' <summary>
    ''' Fields 15 to 19 feed entry 3.
    ''' </summary>
    Private Sub StoreValue15()
        On Error Resume Next
        If Not mbLocked(15) Then
            If Not mItemObject(3) Is Nothing Then mItemObject(3).Type = cboField15.Text.Trim
        End If
    End Sub
    Private Sub StoreValue16()
        On Error Resume Next
        If Not mbLocked(16) Then
            If Not mItemObject(3) Is Nothing Then mItemObject(3).Country = cboField16.Text.Trim
        End If
    End Sub
    Private Sub StoreValue17()
        On Error Resume Next
        If Not mbLocked(17) Then
            If Not mItemObject(3) Is Nothing Then mItemObject(3).AreaCode = cboField17.Text.Trim
        End If
    End Sub
    Private Sub StoreValue18()
        On Error Resume Next
        If Not mbLocked(18) Then
            If Not mItemObject(3) Is Nothing Then mItemObject(3).Number = cboField18.Text.Trim
        End If
    End Sub
    Private Sub StoreValue19()
        On Error Resume Next
        If Not mbLocked(19) Then
            If Not mItemObject(3) Is Nothing Then mItemObject(3).Extension = cboField19.Text.Trim
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Configures all four entries the same way: a type combo followed by four text boxes. Each
    ''' control is looked up by a field ID in uFields. Any error is skipped, and setup carries on
    ''' with the next control.
    ''' </summary>
    Public Sub SetupFields(ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        On Error Resume Next
        SetupComboBox(cboField0, "{00000000-0000-0000-0000-203200000000}", uFields)
        SetupTextBox(cboField1, "{00000000-0000-0000-0000-203400000000}", uFields)
        SetupTextBox(cboField2, "{00000000-0000-0000-0000-203300000000}", uFields)
        SetupTextBox(cboField3, "{00000000-0000-0000-0000-203500000000}", uFields)
        ' IsPhoneNumber must be set after SetupTextBox, because SetupTextBox ends by setting it to
        ' False. Swapping these two lines would leave the number field unflagged.
        cboField3.IsPhoneNumber = True
        SetupTextBox(cboField4, "{00000000-0000-0000-0000-203600000000}", uFields)

        ' Entry 1 uses the same field IDs as entry 0, so all four entries share one format set and
        ' one type list.
        SetupComboBox(cboField5, "{00000000-0000-0000-0000-203200000000}", uFields)
        SetupTextBox(cboField6, "{00000000-0000-0000-0000-203400000000}", uFields)
        SetupTextBox(cboField7, "{00000000-0000-0000-0000-203300000000}", uFields)
        SetupTextBox(cboField8, "{00000000-0000-0000-0000-203500000000}", uFields)
        cboField8.IsPhoneNumber = True
        SetupTextBox(cboField9, "{00000000-0000-0000-0000-203600000000}", uFields)

        ' Entry 2, configured like entries 0 and 1.
        SetupComboBox(cboField10, "{00000000-0000-0000-0000-203200000000}", uFields)
        SetupTextBox(cboField11, "{00000000-0000-0000-0000-203400000000}", uFields)
        SetupTextBox(cboField12, "{00000000-0000-0000-0000-203300000000}", uFields)
        SetupTextBox(cboField13, "{00000000-0000-0000-0000-203500000000}", uFields)
        cboField13.IsPhoneNumber = True
        SetupTextBox(cboField14, "{00000000-0000-0000-0000-203600000000}", uFields)

        ' Entry 3, configured like the others.
        SetupComboBox(cboField15, "{00000000-0000-0000-0000-203200000000}", uFields)
        SetupTextBox(cboField16, "{00000000-0000-0000-0000-203400000000}", uFields)
        SetupTextBox(cboField17, "{00000000-0000-0000-0000-203300000000}", uFields)
        SetupTextBox(cboField18, "{00000000-0000-0000-0000-203500000000}", uFields)
        cboField18.IsPhoneNumber = True
        SetupTextBox(cboField19, "{00000000-0000-0000-0000-203600000000}", uFields)
    End Sub

    ''' <summary>
    ''' Clears the list first so that calling SetupFields again does not add the drop-down items
    ''' twice. The type starts as a plain text value with an empty default.
    ''' </summary>
    Private Sub SetupComboBox(ByRef uComboBox As rbComboBoxThin, ByVal fid As String, ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        uComboBox.ClearList()
        uComboBox.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        uComboBox.DefaultValue = ""
        ' List.Find returns the first standard field whose FieldID equals fid, or Nothing when
        ' none matches.
        Dim uItem As DorvaZa.FieldList.ContactEditStandardItem = uFields.StandardFields.Find(Function(p) p.FieldID = fid)
        If uItem IsNot Nothing Then
            With uItem
                uComboBox.FieldTextFormat = .TextFormat
                ' When Dropdowns is Nothing, the ?. operator yields Nothing, the comparison yields
                ' Nothing, and If treats that as False. So a missing list and an empty list both
                ' add no items.
                If .Dropdowns?.Count > 0 Then
                    For Each aOption In .Dropdowns
                        uComboBox.AddListItem(aOption.ListValue, aOption.Description)
                    Next
                End If
            End With
        Else
            ' An ID not found in the field list leaves the combo with no items and text kept as
            ' typed.
            uComboBox.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        End If
        ' Cleared here; SetupFields turns it back on only for the number fields.
        uComboBox.IsPhoneNumber = False
    End Sub
    ''' <summary>
    ''' Same lookup as SetupComboBox, but a text box has no list, so only the text format is taken
    ''' from the matching field.
    ''' </summary>
    Private Sub SetupTextBox(ByRef uTextBox As rbTextBoxThin, ByVal fid As String, ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        uTextBox.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        uTextBox.DefaultValue = ""
        Dim uItem As DorvaZa.FieldList.ContactEditStandardItem = uFields.StandardFields.Find(Function(p) p.FieldID = fid)
        If uItem IsNot Nothing Then
            uTextBox.FieldTextFormat = uItem.TextFormat
        Else
            uTextBox.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        End If
        uTextBox.IsPhoneNumber = False
    End Sub

    ''' <summary>
    ''' Returns the raw, untrimmed text of field lIndex, or "" for an index outside 0 to 19. myKeyUp
    ''' uses it to read both the area code and the country.
    ''' </summary>
    Private Function myFieldText(ByVal lIndex As Integer) As String
        On Error Resume Next
        myFieldText = ""
        Select Case lIndex
            Case 0 : myFieldText = cboField0.Text
            Case 1 : myFieldText = cboField1.Text
            Case 2 : myFieldText = cboField2.Text
            Case 3 : myFieldText = cboField3.Text
            Case 4 : myFieldText = cboField4.Text
            Case 5 : myFieldText = cboField5.Text
            Case 6 : myFieldText = cboField6.Text
            Case 7 : myFieldText = cboField7.Text
            Case 8 : myFieldText = cboField8.Text
            Case 9 : myFieldText = cboField9.Text
            Case 10 : myFieldText = cboField10.Text
            Case 11 : myFieldText = cboField11.Text
            Case 12 : myFieldText = cboField12.Text
            Case 13 : myFieldText = cboField13.Text
            Case 14 : myFieldText = cboField14.Text
            Case 15 : myFieldText = cboField15.Text
            Case 16 : myFieldText = cboField16.Text
            Case 17 : myFieldText = cboField17.Text
            Case 18 : myFieldText = cboField18.Text
            Case 19 : myFieldText = cboField19.Text
        End Select
    End Function

    ''' <summary>
    ''' Returns the current selection length of field lIndex. For an index outside 0 to 19, the
    ''' function's default of 0 is returned.
    ''' </summary>
    Private Function GetSelectLength(ByVal lIndex As Integer) As Integer
        On Error Resume Next
        Select Case lIndex
            Case 0 : GetSelectLength = cboField0.SelLength
            Case 1 : GetSelectLength = cboField1.SelLength
            Case 2 : GetSelectLength = cboField2.SelLength
            Case 3 : GetSelectLength = cboField3.SelLength
            Case 4 : GetSelectLength = cboField4.SelLength
            Case 5 : GetSelectLength = cboField5.SelLength
            Case 6 : GetSelectLength = cboField6.SelLength
            Case 7 : GetSelectLength = cboField7.SelLength
            Case 8 : GetSelectLength = cboField8.SelLength
            Case 9 : GetSelectLength = cboField9.SelLength
            Case 10 : GetSelectLength = cboField10.SelLength
            Case 11 : GetSelectLength = cboField11.SelLength
            Case 12 : GetSelectLength = cboField12.SelLength
            Case 13 : GetSelectLength = cboField13.SelLength
            Case 14 : GetSelectLength = cboField14.SelLength
            Case 15 : GetSelectLength = cboField15.SelLength
            Case 16 : GetSelectLength = cboField16.SelLength
            Case 17 : GetSelectLength = cboField17.SelLength
            Case 18 : GetSelectLength = cboField18.SelLength
            Case 19 : GetSelectLength = cboField19.SelLength
        End Select
    End Function

    ''' <summary>
    ''' Sets the non-US flag on the control at lIndex. Indexes outside 0 to 19 do nothing, and
    ''' myKeyUp only passes number fields (offset 3).
    ''' </summary>
    Private Sub SetIsNonUSPhoneNumber(ByVal lIndex As Integer, ByVal b As Boolean)
        On Error Resume Next
        Select Case lIndex
            Case 0 : cboField0.IsNonUSPhoneNumber = b
            Case 1 : cboField1.IsNonUSPhoneNumber = b
            Case 2 : cboField2.IsNonUSPhoneNumber = b
            Case 3 : cboField3.IsNonUSPhoneNumber = b
            Case 4 : cboField4.IsNonUSPhoneNumber = b
            Case 5 : cboField5.IsNonUSPhoneNumber = b
            Case 6 : cboField6.IsNonUSPhoneNumber = b
            Case 7 : cboField7.IsNonUSPhoneNumber = b
            Case 8 : cboField8.IsNonUSPhoneNumber = b
            Case 9 : cboField9.IsNonUSPhoneNumber = b
            Case 10 : cboField10.IsNonUSPhoneNumber = b
            Case 11 : cboField11.IsNonUSPhoneNumber = b
            Case 12 : cboField12.IsNonUSPhoneNumber = b
            Case 13 : cboField13.IsNonUSPhoneNumber = b
            Case 14 : cboField14.IsNonUSPhoneNumber = b
            Case 15 : cboField15.IsNonUSPhoneNumber = b
            Case 16 : cboField16.IsNonUSPhoneNumber = b
            Case 17 : cboField17.IsNonUSPhoneNumber = b
            Case 18 : cboField18.IsNonUSPhoneNumber = b
            Case 19 : cboField19.IsNonUSPhoneNumber = b
        End Select
    End Sub
    '*****************************************************************************************************************
    Private Sub myKeyUp(ByVal lIndex As Integer, ByVal KeyCode As Keys)
        ' Any error jumps to ErrProc, which resumes at ExitProc, so a failure during auto-text
        ' never reaches the key handler.
        On Error GoTo ErrProc
        Dim lFieldType As Integer, bIsNonUS As Boolean, sState As String = ""

        If Not mbDisableAutotext Then
            ' A bare Shift or Control key-up is ignored, so releasing a modifier does not trigger
            ' the area-code jump or re-evaluate the country.
            If Not (KeyCode = Keys.ShiftKey Or KeyCode = Keys.ControlKey) Then
                If (lIndex >= 0) And (lIndex <= MaxIndex) Then
                    ' The field's role within its entry. For example, field 7 gives 7 Mod 5 = 2,
                    ' an area code, and field 13 gives 3, a number.
                    lFieldType = lIndex Mod FieldsPerItem
                    Select Case lFieldType
                        Case FieldIndex_AreaCode
                            ' Jumps only when exactly three characters are present and nothing is
                            ' selected. Typing the third digit qualifies, but a key-up over
                            ' selected text does not.
                            If (myFieldText(lIndex).Length = 3) And (GetSelectLength(lIndex) = 0) Then
                                ' The country field sits one before the area code: lIndex - (2 -
                                ' 1). For example, area code field 7 reads country field 6.
                                sState = myFieldText(lIndex - (lFieldType - FieldIndex_Country))
                                ' A blank country or "1" is treated as the domestic case that
                                ' allows the jump.
                                If (sState.Length = 0) OrElse (sState = "1") Then
                                    ' Target is lIndex - 2 + 3, the number field right after the
                                    ' area code. For example, field 7 jumps to field 8.
                                    SetFocusTo(lIndex - lFieldType + FieldIndex_Number)
                                End If
                            End If
                        Case FieldIndex_Number
                            ' The country is two fields before the number: lIndex - (3 - 1). For
                            ' example, number field 13 reads country field 11.
                            sState = myFieldText(lIndex - (lFieldType - FieldIndex_Country))
                            If (sState.Length = 0) OrElse (sState = "1") Then
                                bIsNonUS = False
                            Else
                                bIsNonUS = True
                            End If
                            ' Evaluated on every qualifying key-up in the number field, so the
                            ' flag follows whatever the country text is at that moment.
                            SetIsNonUSPhoneNumber(lIndex, bIsNonUS)
                        Case Else
                            ' do nothing
                    End Select
                End If
            End If
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrProc:
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Copies the stored flag to each of the twenty controls, so every control's own auto-text
    ''' agrees with mbDisableAutotext.
    ''' </summary>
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
        cboField11.DisableAutotext = mbDisableAutotext
        cboField12.DisableAutotext = mbDisableAutotext
        cboField13.DisableAutotext = mbDisableAutotext
        cboField14.DisableAutotext = mbDisableAutotext
        cboField15.DisableAutotext = mbDisableAutotext
        cboField16.DisableAutotext = mbDisableAutotext
        cboField17.DisableAutotext = mbDisableAutotext
        cboField18.DisableAutotext = mbDisableAutotext
        cboField19.DisableAutotext = mbDisableAutotext
    End Sub

    ''' <summary>
    ''' Reapplies all twenty lock flags and then the shared Enabled value. It is called after any
    ''' change to either, including from LockItemFields.
    ''' </summary>
    Private Sub ShowControls()
        On Error Resume Next
        cboField0.Locked = mbLocked(0)
        cboField1.Locked = mbLocked(1)
        cboField2.Locked = mbLocked(2)
        cboField3.Locked = mbLocked(3)
        cboField4.Locked = mbLocked(4)
        cboField5.Locked = mbLocked(5)
        cboField6.Locked = mbLocked(6)
        cboField7.Locked = mbLocked(7)
        cboField8.Locked = mbLocked(8)
        cboField9.Locked = mbLocked(9)
        cboField10.Locked = mbLocked(10)
        cboField11.Locked = mbLocked(11)
        cboField12.Locked = mbLocked(12)
        cboField13.Locked = mbLocked(13)
        cboField14.Locked = mbLocked(14)
        cboField15.Locked = mbLocked(15)
        cboField16.Locked = mbLocked(16)
        cboField17.Locked = mbLocked(17)
        cboField18.Locked = mbLocked(18)
        cboField19.Locked = mbLocked(19)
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
        cboField11.Enabled = mbEnabled
        cboField12.Enabled = mbEnabled
        cboField13.Enabled = mbEnabled
        cboField14.Enabled = mbEnabled
        cboField15.Enabled = mbEnabled
        cboField16.Enabled = mbEnabled
        cboField17.Enabled = mbEnabled
        cboField18.Enabled = mbEnabled
        cboField19.Enabled = mbEnabled
    End Sub

    ''' <summary>
    ''' Every repaint calls myUserControlShow, which acts only on the first one.
    ''' </summary>
    Private Sub apiContactPhonesThin_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        myUserControlShow()
    End Sub
    ''' <summary>
    ''' Sets mbShowEventTriggered on the first call; later calls find it already True and do
    ''' nothing.
    ''' </summary>
    Private Sub myUserControlShow()
        On Error Resume Next
        If Not mbShowEventTriggered Then
            mbShowEventTriggered = True
        End If
    End Sub
#End Region

#Region "User-Supplied Custom Functions"
    ''' <summary>
    ''' Drops the references to all four entries but leaves the controls' text in place. Later edits
    ''' then store nothing, because each StoreValue skips a Nothing entry.
    ''' </summary>
    Public Sub ClearData()
        On Error Resume Next
        Dim lIndex As Integer
        For lIndex = 0 To MaxItemIndex
            mItemObject(lIndex) = Nothing
        Next lIndex
    End Sub
    ''' <summary>
    ''' Index is an entry number, 0 to 3. It blanks that entry's five controls, or only the last
    ''' four when bExcludeType is True. If an entry is still attached and unlocked, any Change
    ''' raised by these assignments stores the empty text into it. Calling ClearData first avoids
    ''' that.
    ''' </summary>
    Public Sub ClearFields(ByVal Index As Integer, Optional ByVal bExcludeType As Boolean = False)
        On Error Resume Next
        If (Index >= 0) And (Index <= MaxItemIndex) Then
            Select Case Index
                Case 0
                    If Not bExcludeType Then
                        cboField0.Text = ""
                    End If
                    cboField1.Text = ""
                    cboField2.Text = ""
                    cboField3.Text = ""
                    cboField4.Text = ""
                Case 1
                    If Not bExcludeType Then
                        cboField5.Text = ""
                    End If
                    cboField6.Text = ""
                    cboField7.Text = ""
                    cboField8.Text = ""
                    cboField9.Text = ""
                Case 2
                    If Not bExcludeType Then
                        cboField10.Text = ""
                    End If
                    cboField11.Text = ""
                    cboField12.Text = ""
                    cboField13.Text = ""
                    cboField14.Text = ""
                Case 3
                    If Not bExcludeType Then
                        cboField15.Text = ""
                    End If
                    cboField16.Text = ""
                    cboField17.Text = ""
                    cboField18.Text = ""
                    cboField19.Text = ""
                Case Else
                    'Nothing
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Runs ClearFields for entries 0 to 3 with the same bExcludeType value.
    ''' </summary>
    Public Sub ClearFieldsAll(Optional ByVal bExcludeType As Boolean = False)
        On Error Resume Next
        Dim lIndex As Integer
        For lIndex = 0 To MaxItemIndex
            ClearFields(lIndex, bExcludeType)
        Next lIndex
    End Sub

    ''' <summary>
    ''' Attaches pItemObject to slot Index and copies its five values into that slot's controls.
    ''' Returns 0 on success, or when Index is outside 0 to 3, in which case nothing changes;
    ''' returns -620 when any step raises an error. pItemObject is never reassigned.
    ''' </summary>
    Public Function ShowData(ByVal Index As Integer, ByRef pItemObject As DorvaZa.Contact.PhoneItem, Optional ByVal bReadOnly As Boolean = False) As Integer
        Dim lErrNum As Integer = 0
        On Error GoTo ErrProc
        If (Index >= 0) And (Index <= MaxItemIndex) Then
            ' The slot now shares the caller's object, so later StoreValue writes change that same
            ' object.
            mItemObject(Index) = pItemObject
            With mItemObject(Index)
                ' The entry's fields are locked before their text is set, so any Change raised by
                ' these assignments finds them locked and StoreValue writes nothing back.
                LockItemFields(Index, True)
                Select Case Index
                    Case 0
                        cboField0.Text = .Type
                        cboField1.Text = .Country
                        cboField2.Text = .AreaCode
                        cboField3.Text = .Number
                        cboField4.Text = .Extension
                    Case 1
                        cboField5.Text = .Type
                        cboField6.Text = .Country
                        cboField7.Text = .AreaCode
                        cboField8.Text = .Number
                        cboField9.Text = .Extension
                    Case 2
                        cboField10.Text = .Type
                        cboField11.Text = .Country
                        cboField12.Text = .AreaCode
                        cboField13.Text = .Number
                        cboField14.Text = .Extension
                    Case 3
                        cboField15.Text = .Type
                        cboField16.Text = .Country
                        cboField17.Text = .AreaCode
                        cboField18.Text = .Number
                        cboField19.Text = .Extension
                End Select
                ' Leaves the fields locked when bReadOnly is True and unlocks them otherwise. If
                ' pItemObject is Nothing, reading .Type raises an error first, so this line is
                ' skipped and the function returns -620 with the slot set to Nothing and its
                ' fields still locked.
                LockItemFields(Index, bReadOnly)
            End With
        End If
ExitProc:
        On Error Resume Next
        ShowData = lErrNum
        Exit Function
ErrProc:
        ' Every failure is reported as -620, whatever the underlying error was.
        lErrNum = -620
        Resume ExitProc
    End Function

    ''' <summary>
    ''' Sets the five lock flags of one entry and pushes them to the controls. For example, Index 2
    ''' covers fields 2 * 5 = 10 through 10 + 5 - 1 = 14.
    ''' </summary>
    Private Sub LockItemFields(ByVal Index As Integer, ByVal Value As Boolean)
        Dim lField As Integer
        For lField = Index * FieldsPerItem To Index * FieldsPerItem + FieldsPerItem - 1
            mbLocked(lField) = Value
        Next lField
        ShowControls()
    End Sub

    Private Sub TableLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanel1.SizeChanged
        ' Change by size to set extensions to field 4 in second grouping
        ' easier to program than changing visible flags when there
        Try
            ' Works only once the control sits on a visible form, so the widths it captures are
            ' real layout values.
            If Not FindForm() Is Nothing Then
                If FindForm.Visible Then
                    ' Widths are captured only on the first qualifying resize, giving a fixed
                    ' baseline for every later resize.
                    If miInitialAreaWidth <= 0 Then
                        miInitialAreaWidth = cboField2.Width
                        miInitialCountryWidth = cboField1.Width
                        miInitialExtWidth = cboField4.Width
                    End If
                    ' Spare width, scaled by 3 and divided by the three baseline widths, using
                    ' integer division. For example, a panel 400 wide with a type combo of 100 and
                    ' baselines of 40 each gives (400 - 100 - 120) * 3 \ 120 = 4; at 500 wide it
                    ' gives 7. If all three baselines are 0, the division raises an error and the
                    ' Catch ends the handler.
                    Dim iExpandBy = (TableLayoutPanel1.Width - cboField0.Width - miInitialExtWidth - miInitialAreaWidth - miInitialCountryWidth) * 3 \ (miInitialAreaWidth + miInitialCountryWidth + miInitialExtWidth)
                    Dim sArea As String = ""
                    Dim sCountry As String = ""
                    Dim sExt As String = ""
                    ' Values from 5 upward pad each label with that many spaces, capped at 10.
                    If iExpandBy >= 5 Then
                        ' Case # -"Cntry-", -"Area-, "-Number--", -"Ext"-
                        If iExpandBy >= 10 Then
                            iExpandBy = 10
                        End If
                        sArea = lblPhoneArea.Text.Trim & Space(iExpandBy)
                        sCountry = lblPhoneCountry.Text.Trim & Space(iExpandBy)
                        sExt = lblPhoneExt.Text.Trim & Space(iExpandBy)
                    ElseIf iExpandBy >= 3 Then
                        sArea = lblPhoneArea.Text.Trim & Space(iExpandBy - 2)
                        sCountry = lblPhoneCountry.Text.Trim & Space(iExpandBy - 2)
                        sExt = lblPhoneExt.Text.Trim & Space(iExpandBy - 2)
                    Else
                        ' Below 3, including negative values from a narrow panel, the labels are
                        ' set back to their trimmed text.
                        sArea = lblPhoneArea.Text.Trim
                        sCountry = lblPhoneCountry.Text.Trim
                        sExt = lblPhoneExt.Text.Trim
                    End If
                    ' Case # - "Cntry-, -"Area-, "-Number--", -"Ext"
                    If lblPhoneArea.Text <> sArea OrElse
                            lblPhoneCountry.Text <> sCountry OrElse
                            lblPhoneExt.Text <> sExt Then
                        ' Assigned only when at least one label differs, so a resize that gives
                        ' the same padding leaves all three labels untouched.
                        lblPhoneArea.Text = sArea
                        lblPhoneCountry.Text = sCountry
                        lblPhoneExt.Text = sExt
                    End If
                End If
            End If
        Catch
            ' keep going on error - case 42625 Controls not updated with new coe
        End Try
    End Sub
#End Region

End Class
End Namespace
