' Binds one contact email entry, a type and an address, to two input controls: a combo box for the
' type and a text box for the address. SetupFields configures both controls from a field list.
' ShowData attaches an item and fills the controls, and later edits flow back into that item
' through the Change and Validating handlers and the two store routines. The Enabled and Locked
' flags are shared state that ShowControls pushes to both controls, and Locked also blocks
' write-back, so the controls are filled while temporarily locked. Most errors are ignored; only
' ShowData and RefreshData report failure, through negative return codes.
Namespace QUAVABEX
Public Class apiContactEmailThin
    Private mItemObject As DorvaZa.Contact.EmailItem
    ''' <summary>
    ''' mbLocked also decides whether control text is written into the bound item; mbNoTabOnEnter is
    ''' only stored and read back in this class.
    ''' </summary>
    Private mbEnabled As Boolean = True, mbLocked As Boolean = False, mbNoTabOnEnter As Boolean
    Private mbDisableAutotext As Boolean = False

    ''' <summary>
    ''' Highest field index: 0 is the type combo and 1 is the address box.
    ''' </summary>
    Private Const MaxIndex As Integer = 1
    Private Const FieldIndex_Type As Integer = 0
    Private Const FieldIndex_Address As Integer = 1

    Property ItemIndex As Integer

    Property ItemObject() As DorvaZa.Contact.EmailItem
        Set(ByVal value As DorvaZa.Contact.EmailItem)
            On Error Resume Next
            mItemObject = value
        End Set
        Get
            Return mItemObject
        End Get
    End Property

    Property Enabled() As Boolean
        Set(ByVal value As Boolean)
            On Error Resume Next
            ' Only a real change calls ShowControls, so setting the same value again leaves the
            ' controls untouched.
            If mbEnabled <> value Then
                mbEnabled = value
                ShowControls()
            End If
        End Set
        Get
            Return mbEnabled
        End Get
    End Property

    Property Locked() As Boolean
        Set(ByVal value As Boolean)
            On Error Resume Next
            If mbLocked <> value Then
                mbLocked = value
                ShowControls()
            End If
        End Set
        Get
            Return mbLocked
        End Get
    End Property

    Property NoTabOnEnter() As Boolean
        Set(ByVal value As Boolean)
            On Error Resume Next
            mbNoTabOnEnter = value
        End Set
        Get
            Return mbNoTabOnEnter
        End Get
    End Property

    ''' <summary>
    ''' The minimum height is taken from the type combo's height.
    ''' </summary>
    ReadOnly Property MinHeight As Integer
        Get
            Return cboField0.Height
        End Get
    End Property

    Property DisableAutotext() As Boolean
        Set(ByVal value As Boolean)
            On Error Resume Next
            If mbDisableAutotext <> value Then
                mbDisableAutotext = value
                SetAutoText()
            End If
        End Set
        Get
            Return mbDisableAutotext
        End Get
    End Property

    Property DropListBox() As System.Windows.Forms.ListBox
        Set(ByVal value As System.Windows.Forms.ListBox)
            On Error Resume Next
            cboField0.DropListBox = value
        End Set
        Get
            Return cboField0.DropListBox
        End Get
    End Property

    ''' <summary>
    ''' Index values other than 0 or 1 do nothing.
    ''' </summary>
    Sub SetFocusTo(Index As Integer)
        On Error Resume Next
        Select Case Index
            Case FieldIndex_Type
                cboField0.Focus()
            Case FieldIndex_Address
                cboField1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Only the type field has a list, so any Index other than 0 is ignored.
    ''' </summary>
    Sub SetTextToListItem(Index As Integer, ListIndex As Integer)
        On Error Resume Next
        Select Case Index
            Case FieldIndex_Type
                cboField0.SetTextToListItem(ListIndex)
        End Select
    End Sub

    ''' <summary>
    ''' Both Change and Validating store the current text, so the bound item follows the control
    ''' without an explicit save step.
    ''' </summary>
    Private Sub cboField0_Change(Sender As Object, e As EventArgs) Handles cboField0.Change
        On Error Resume Next
        StoreValue0()
    End Sub

    Private Sub cboField1_Change(Sender As Object, e As EventArgs) Handles cboField1.Change
        On Error Resume Next
        StoreValue1()
    End Sub

    Private Sub cboField0_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField0.Validating
        On Error Resume Next
        StoreValue0()
    End Sub

    Private Sub cboField1_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField1.Validating
        On Error Resume Next
        StoreValue1()
    End Sub

    Private Sub StoreValue0()
        On Error Resume Next
        ' Nothing is stored while locked or when no item is bound, and the stored text is trimmed,
        ' so " Work " becomes "Work".
        If mbLocked = False AndAlso Not mItemObject Is Nothing Then
            mItemObject.Type = cboField0.Text.Trim()
        End If
    End Sub

    Private Sub StoreValue1()
        On Error Resume Next
        If mbLocked = False AndAlso Not mItemObject Is Nothing Then
            mItemObject.Address = cboField1.Text.Trim()
        End If
    End Sub

    ''' <summary>
    ''' Each field's definition is looked up by identifier in uFields.StandardFields; if none is
    ''' found, the control falls back to AsTyped formatting and gets no list entries.
    ''' </summary>
    Sub SetupFields(ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        Dim Index As Integer
        ' With MaxIndex at 1 this array has two slots, indexes 0 and 1.
        Dim paFieldName(MaxIndex) As String
        For Index = 0 To MaxIndex
            paFieldName(Index) = ""
        Next
        paFieldName(0) = "{00000000-0000-0000-0000-203800000000}" 'Main Contact Email Type
        paFieldName(1) = "{00000000-0000-0000-0000-203900000000}" 'Email Address
        Dim cbo0 As rbComboBoxThin = Nothing
        Dim cbo1 As rbTextBoxThin = Nothing
        For Index = 0 To MaxIndex
            Dim uInfo = uFields.StandardFields.Find(Function(p) p.FieldID = paFieldName(Index))
            Select Case Index
                Case FieldIndex_Type
                    cbo0 = cboField0
                    ' The list is cleared first, so calling SetupFields again does not add the
                    ' entries twice.
                    cbo0.ClearList()
                    cbo0.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
                    cbo0.DefaultValue = ""
                    If Not uInfo Is Nothing Then
                        cbo0.FieldTextFormat = CType(uInfo.TextFormat, DorvaZa.Constants.Custom.FieldText_Enum)
                        ' If Dropdowns is Nothing, the null-conditional Count gives Nothing, the
                        ' test is not true, and no items are added.
                        If uInfo.Dropdowns?.Count > 0 Then
                            Dim pDropdown As DorvaZa.Fields.DropdownItem
                            For Each pDropdown In uInfo.Dropdowns
                                cbo0.AddListItem(pDropdown.ListValue, pDropdown.Description)
                            Next
                        End If
                    Else
                        cbo0.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
                    End If
                    cbo0.IsPhoneNumber = False
                ' Any index other than 0 configures the address box, which gets no dropdown list.
                Case Else
                    cbo1 = cboField1
                    cbo1.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
                    cbo1.DefaultValue = ""
                    If Not uInfo Is Nothing Then
                        cbo1.FieldTextFormat = CType(uInfo.TextFormat, DorvaZa.Constants.Custom.FieldText_Enum)
                    Else
                        cbo1.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
                    End If
                    cbo1.IsPhoneNumber = False
            End Select
        Next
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

    Sub ClearData()
        On Error Resume Next
        mItemObject = Nothing
    End Sub

    ''' <summary>
    ''' Passing bExcludeType as True keeps the type text and blanks only the address.
    ''' </summary>
    Sub ClearFields(Optional bExcludeType As Boolean = False)
        On Error Resume Next
        If bExcludeType = False Then cboField0.Text = ""
        cboField1.Text = ""
    End Sub

    Function ShowData(ByRef pItemObject As DorvaZa.Contact.EmailItem,
                      Optional bReadOnly As Boolean = False) As Int32

        On Error GoTo ErrorHandler
        ' The item is kept in mItemObject, and later store calls write into this same reference.
        mItemObject = pItemObject
        With mItemObject
            ' Locking before assigning text keeps the store routines from writing the loaded
            ' values back into the item; the lock is then set to bReadOnly.
            Locked = True
            cboField0.Text = .Type
            cboField1.Text = .Address
            Locked = bReadOnly
        End With
' On success ShowData is never assigned, so it returns 0; any error, such as a Nothing item,
' returns -620.
ExitProc:
        On Error Resume Next
        Return ShowData

ErrorHandler:
        ShowData = -620
        Resume ExitProc

    End Function

    Function RefreshData() As Int32

        On Error GoTo ErrorHandler
        Dim bKeepLocked As Boolean

        ' If no item is bound, reading .Type raises an error, and the handler returns -621.
        With mItemObject
            ' The lock state in effect before the reload is saved so it can be put back after the
            ' temporary lock, on success and on error alike.
            bKeepLocked = Locked
            Locked = True
            cboField0.Text = .Type
            cboField1.Text = .Address
            Locked = bKeepLocked
        End With

ExitProc:
        On Error Resume Next
        Return RefreshData

ErrorHandler:
        RefreshData = -621
        ' This restores the saved lock state even when the error happened after Locked was set to
        ' True.
        Locked = bKeepLocked
        Resume ExitProc

    End Function


End Class
End Namespace
