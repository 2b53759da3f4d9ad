' Binds one web contact item to two edit controls: a combo box for its type and a text box for its
' address. ShowData attaches an item and fills the controls while locked. After that, each Change
' or Validating event trims the control text and writes it back into the attached item, unless the
' control is locked or no item is attached. SetupFields configures text formats and the type list
' from the field definitions. Enabled, Locked and DisableAutotext are kept in fields and pushed to
' both controls when they change.
Namespace QUAVABEX
Public Class apiContactWebThin

    ''' <summary>
    ''' Item currently being edited; while it is Nothing, edits are not stored anywhere.
    ''' </summary>
    Private mItemObject As DorvaZa.Contact.WebItem

    Private mbEnabled As Boolean = True
    ''' <summary>
    ''' While True, StoreValue0 and StoreValue1 discard edits, which ShowData relies on while it
    ''' fills the controls.
    ''' </summary>
    Private mbLocked As Boolean = False
    Private mbNoTabOnEnter As Boolean
    Private mbDisableAutotext As Boolean = False

    ' Field array indexes
    Const MaxIndex As Integer = 1
    ''' <summary>
    ''' Index 0 is the type combo and index 1 the address text box; MaxIndex is the last index and
    ''' sizes and bounds the loops in SetupFields.
    ''' </summary>
    Const FieldIndex_Type As Integer = 0
    Const FieldIndex_Address As Integer = 1

    Public Property ItemIndex As Integer

    Public Property ItemObject As DorvaZa.Contact.WebItem
        Get
            Return mItemObject
        End Get
        Set(ByVal Value As DorvaZa.Contact.WebItem)
            On Error Resume Next
            mItemObject = Value
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return mbEnabled
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            ' Only a real change calls ShowControls, which reapplies both Enabled and Locked to
            ' both controls.
            If mbEnabled <> Value Then
                mbEnabled = Value
                ShowControls()
            End If
        End Set
    End Property

    Public Property Locked As Boolean
        Get
            Return mbLocked
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If mbLocked <> Value Then
                mbLocked = Value
                ShowControls()
            End If
        End Set
    End Property

    Public Property NoTabOnEnter As Boolean
        Get
            Return mbNoTabOnEnter
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            mbNoTabOnEnter = Value
        End Set
    End Property

    Public ReadOnly Property MinHeight() As Integer
        Get
            Return cboField0.Height
        End Get
    End Property

    Public Property DisableAutotext As Boolean
        Get
            Return mbDisableAutotext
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
    ''' Only the type combo uses this list box; the address box has none.
    ''' </summary>
    Public Property DropListBox As ListBox
        Get
            Return cboField0.DropListBox
        End Get
        Set(ByVal Value As ListBox)
            On Error Resume Next
            cboField0.DropListBox = Value
        End Set
    End Property


    ''' <summary>
    ''' Indexes follow the FieldIndex constants: 0 focuses the type combo, 1 the address box, and
    ''' any other value does nothing.
    ''' </summary>
    Public Sub SetFocusTo(Index As Integer)
        On Error Resume Next

        Select Case Index
            Case FieldIndex_Type
                cboField0.Focus()
            Case FieldIndex_Address
                cboField1.Focus()
        End Select
    End Sub

    Public Sub SetTextToListItem(Index As Integer, ListIndex As Integer)
        On Error Resume Next
        ' Only the type field at index 0 has a list, so other indexes are ignored.
        If Index <> 0 Then
            Exit Sub
        End If
        cboField0.SetTextToListItem(ListIndex)
    End Sub

    ''' <summary>
    ''' Change and Validating both store the value, so the item follows each edit and is written
    ''' again when focus leaves.
    ''' </summary>
    Private Sub cboField0_Change(Sender As Object, e As EventArgs) Handles cboField0.Change
        On Error Resume Next
        StoreValue0()
    End Sub

    Private Sub cboField1_Change(Sender As Object, e As EventArgs) Handles cboField1.Change
        On Error Resume Next
        StoreValue1()
    End Sub

    Private Sub cboField0_Validating(eventSender As System.Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField0.Validating
        On Error Resume Next
        StoreValue0()
    End Sub

    Private Sub cboField1_Validating(eventSender As System.Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField1.Validating
        On Error Resume Next
        StoreValue1()
    End Sub

    Private Sub StoreValue0()
        On Error Resume Next
        ' Locked is checked first so the text ShowData writes while loading is not stored back;
        ' the text is trimmed, so " home " is stored as "home".
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub
        mItemObject.Type = cboField0.Text.Trim
    End Sub

    Private Sub StoreValue1()
        On Error Resume Next
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub
        mItemObject.Address = cboField1.Text.Trim
    End Sub

    Public Sub SetupFields(uFields As DorvaZa.FieldList.ContactEditListResult)
        ' aFields maps each field index to the FieldID whose definition configures that control.
        Dim aFields(MaxIndex) As String
        Dim i As Integer

        For i = 0 To MaxIndex
            aFields(i) = ""
        Next i
        aFields(FieldIndex_Type) = "{00000000-0000-0000-0000-204100000000}"
        aFields(FieldIndex_Address) = "{00000000-0000-0000-0000-204200000000}"

        Dim uCombo As rbComboBoxThin = Nothing
        Dim uText As rbTextBoxThin = Nothing
        For i = 0 To MaxIndex
            Dim FieldID As String = aFields(i)
            ' When no definition matches, uField is Nothing and the control falls back to AsTyped
            ' text with no list items.
            Dim uField As DorvaZa.FieldList.ContactEditStandardItem = uFields.StandardFields.Find(Function(x) x.FieldID = FieldID)
            If i = FieldIndex_Type Then
                uCombo = cboField0
                ' The list is cleared before refilling, so calling SetupFields again does not
                ' duplicate items.
                uCombo.ClearList()
                uCombo.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
                uCombo.DefaultValue = ""
                If uField IsNot Nothing Then
                    uCombo.FieldTextFormat = uField.TextFormat
                    ' With ?. a Nothing Dropdowns makes the comparison Nothing, which If treats as
                    ' False, so the loop is skipped.
                    If uField.Dropdowns?.Count > 0 Then
                        For Each dropdown As DorvaZa.Fields.DropdownItem In uField.Dropdowns
                            uCombo.AddListItem(dropdown.ListValue, dropdown.Description)
                        Next
                    End If
                Else
                    uCombo.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
                End If
                uCombo.IsPhoneNumber = False
            Else
                ' Index 1 is the address text box, which gets the same format rules but no list.
                uText = cboField1
                uText.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
                uText.DefaultValue = ""
                If uField IsNot Nothing Then
                    uText.FieldTextFormat = uField.TextFormat
                Else
                    uText.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
                End If
                uText.IsPhoneNumber = False
            End If
        Next i
    End Sub

    Private Sub SetAutoText()
        On Error Resume Next
        cboField0.DisableAutotext = mbDisableAutotext
        cboField1.DisableAutotext = mbDisableAutotext
    End Sub

    Private Sub ShowControls()
        On Error Resume Next
        cboField0.Enabled = mbEnabled
        cboField0.Locked = mbLocked
        cboField1.Enabled = mbEnabled
        cboField1.Locked = mbLocked
    End Sub


    ''' <summary>
    ''' Only drops the item reference and leaves the control text as it is; ClearFields clears the
    ''' text.
    ''' </summary>
    Public Sub ClearData()
        ' Clear field buffers
        On Error Resume Next
        mItemObject = Nothing
    End Sub

    Public Sub ClearFields(Optional bExcludeType As Boolean = False)
        On Error Resume Next
        ' bExcludeType keeps the chosen type while the address is blanked.
        If Not bExcludeType Then cboField0.Text = ""
        cboField1.Text = ""
    End Sub


    ''' <summary>
    ''' Returns 0 when every step succeeds. mItemObject then refers to the item passed in, and later
    ''' edits are stored into it.
    ''' </summary>
    Public Function ShowData(ByRef pItemObject As DorvaZa.Contact.WebItem, Optional ByVal bReadOnly As Boolean = False) As Integer

        On Error GoTo tryerr

        mItemObject = pItemObject
        With mItemObject
            ' Locking during the two Text assignments keeps the store routines from writing the
            ' shown values back into the item. Locked is then set to bReadOnly, so the controls
            ' stay read-only only when that is requested.
            Locked = True

            cboField0.Text = .Type
            cboField1.Text = .Address

            Locked = bReadOnly
        End With
tryend:
        On Error Resume Next
        Exit Function
tryerr:
        ' Any error jumps here and skips the remaining steps, so Locked can stay True and the
        ' controls keep whatever was set before the failure. Callers then get -620 instead of 0.
        ShowData = -620
        Resume tryend
    End Function

End Class
End Namespace
