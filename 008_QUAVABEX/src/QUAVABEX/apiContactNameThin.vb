Option Strict On
Option Explicit On

Namespace QUAVABEX
''' <summary>
''' Edits one Contact.NameItem through eight combos, numbered 0 to 7 in the order Title, First,
''' Middle, Last, Post, Nickname, Company, ReferBy. Edits are written straight into the object
''' passed to ShowData, so the caller sees them without any save call.
''' </summary>
Public Class apiContactNameThin

#Region "Events/Delegates"
    ''' <summary>
    ''' Raised only after IsCompanyLink on the item has changed and the company field's lock has
    ''' been refreshed. Loads done by RefreshDisplay never raise it.
    ''' </summary>
    Public Event CompanyLinkedChange(ByVal Sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "Private data"
    ' primary data
    Private mItemObject As DorvaZa.Contact.NameItem

    ' control status
    Private mbLoading As Boolean                 ' on control load flag

    '   the read-only status properties are the individual lock/enable states.
    Private mbEnabled As Boolean = True         ' enabled state
    ''' <summary>
    ''' The Locked setter sets this flag. RefreshDisplay also forces it on for the length of a load
    ''' so that StoreValueN skips writing back.
    ''' </summary>
    Private mbLocked As Boolean = False         ' locked state

    Private mbNoTabOnEnter As Boolean           ' don't send Tab on Enter

    Private mbDisableAutotext As Boolean = False

    ' field indexes
    Private Const FieldIndex_Title As Integer = 0
    Private Const FieldIndex_First As Integer = 1
    Private Const FieldIndex_Middle As Integer = 2
    Private Const FieldIndex_Last As Integer = 3
    Private Const FieldIndex_Post As Integer = 4
    Private Const FieldIndex_Nickname As Integer = 5
    Private Const FieldIndex_Company As Integer = 6
    Private Const FieldIndex_ReferBy As Integer = 7
    ''' <summary>
    ''' Must equal the highest FieldIndex and the last combo number. SetupFields keeps its own copy
    ''' of this value, so both must change together.
    ''' </summary>
    Private Const MaxIndex As Integer = 7
#End Region

#Region "Public properties"
    ' status
    Public Shadows Property Enabled() As Boolean
        Get
            Return mbEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' Shadows UserControl.Enabled, so the panel itself stays enabled and only the eight
            ' combos follow this flag. Code that reaches the panel through a Control reference
            ' gets the base property instead.
            On Error Resume Next

            ' ShowControls runs only on a real change. Setting the same value again leaves any
            ' lock or enable state set elsewhere untouched.
            If mbEnabled <> Value Then
                mbEnabled = Value
                ShowControls()
            End If
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return mbLocked
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next

            ' Skipping equal values matters here because RefreshDisplay sets Locked twice on every
            ' load.
            If mbLocked <> Value Then
                mbLocked = Value
                ShowControls()
            End If
        End Set
    End Property

    ' behavior 
    Public Property NoTabOnEnter() As Boolean
        Get
            Return mbNoTabOnEnter
        End Get
        Set(ByVal Val As Boolean)

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
            On Error Resume Next

            mbNoTabOnEnter = Val
        End Set
    End Property

    Public Property DisableAutotext() As Boolean
        Get
            Return mbDisableAutotext
        End Get
        Set(ByVal value As Boolean)

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
            On Error Resume Next

            ' Only a change is pushed to the eight combos. The first push happens the first time
            ' the value is set to True.
            If Not mbDisableAutotext = value Then
                mbDisableAutotext = value
                SetAutoText()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter reports only cboField0's box. The setter gives the same ListBox instance to all
    ''' eight combos.
    ''' </summary>
    Public Property DropListBox() As ListBox
        Get
            Return cboField0.DropListBox
        End Get
        Set(ByVal Value As ListBox)

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
            On Error Resume Next

            cboField0.DropListBox = Value
            cboField1.DropListBox = Value
            cboField2.DropListBox = Value
            cboField3.DropListBox = Value
            cboField4.DropListBox = Value
            cboField5.DropListBox = Value
            cboField6.DropListBox = Value
            cboField7.DropListBox = Value
        End Set
    End Property
#End Region

    Public Sub SetFocusTo(ByVal Index As Integer)
'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' An index outside 0 to MaxIndex is ignored without raising an error.
        If Index < 0 OrElse Index > MaxIndex Then Exit Sub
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
            Case MaxIndex
                cboField7.Focus()
        End Select
    End Sub

    Public Sub SetTextToListItem(ByVal Index As Integer, ByVal ListIndex As Integer)
'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' An index outside 0 to MaxIndex is ignored. ListIndex is passed through unchecked.
        If Index < 0 OrElse Index > MaxIndex Then Exit Sub
        Select Case Index
            Case 0
                cboField0.SetTextToListItem(ListIndex)
            Case 1
                cboField1.SetTextToListItem(ListIndex)
            Case 2
                cboField2.SetTextToListItem(ListIndex)
            Case 3
                cboField3.SetTextToListItem(ListIndex)
            Case 4
                cboField4.SetTextToListItem(ListIndex)
            Case 5
                cboField5.SetTextToListItem(ListIndex)
            Case 6
                cboField6.SetTextToListItem(ListIndex)
            Case MaxIndex
                cboField7.SetTextToListItem(ListIndex)
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds each combo's drop list and text format from uFields.StandardFields. Any drop list
    ''' or format in place before the call is lost. This method has no error handler, so a Nothing
    ''' uFields or StandardFields throws to the caller.
    ''' </summary>
    Public Sub SetupFields(ByVal uFields As DorvaZa.FieldList.ContactEditListResult)
        ' This local constant shadows the class MaxIndex and must keep the same value.
        Const MaxIndex As Integer = 7
        Dim ctlX As rbComboBoxThin
        Dim i As Integer
        Dim sArr(MaxIndex) As String
        For i = 0 To MaxIndex
            sArr(i) = ""
        Next
        ' Entry i is the FieldID looked up for cboField i, so these must stay in combo order.
        sArr(0) = "{00000000-0000-0000-0000-200300000000}"
        sArr(1) = "{00000000-0000-0000-0000-200400000000}"
        sArr(2) = "{00000000-0000-0000-0000-200500000000}"
        sArr(3) = "{00000000-0000-0000-0000-200600000000}"
        sArr(4) = "{00000000-0000-0000-0000-200700000000}"
        sArr(5) = "{00000000-0000-0000-0000-200800000000}"
        sArr(6) = "{00000000-0000-0000-0000-200900000000}"
        sArr(7) = "{00000000-0000-0000-0000-201000000000}"

        ctlX = Nothing
        For i = 0 To MaxIndex
            Select Case i
                Case 0 : ctlX = cboField0
                Case 1 : ctlX = cboField1
                Case 2 : ctlX = cboField2
                Case 3 : ctlX = cboField3
                Case 4 : ctlX = cboField4
                Case 5 : ctlX = cboField5
                Case 6 : ctlX = cboField6
                Case 7 : ctlX = cboField7
            End Select
            '
            ctlX.ClearList()
            ' The value is copied into a local so the lambda below captures that string rather
            ' than the array slot.
            Dim fieldId = sArr(i)
            Dim sItem = uFields.StandardFields.Find(
            Function(p) p.FieldID = fieldId)
            ctlX.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
            ctlX.DefaultValue = ""
            ' A field ID not found in StandardFields leaves the combo as plain text with an empty
            ' list.
            If sItem IsNot Nothing Then
                With sItem
                    ctlX.FieldTextFormat = CType(.TextFormat, DorvaZa.Constants.Custom.FieldText_Enum)
                    ' If Dropdowns is Nothing, the ?. yields Nothing, and the comparison is then
                    ' treated as False, so no items are added.
                    If .Dropdowns?.Count > 0 Then
                        For Each item In .Dropdowns
                            ctlX.AddListItem(item.ListValue, item.Description)
                        Next
                    End If
                End With
            Else
                ctlX.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
            End If
            ctlX.IsPhoneNumber = False
        Next
    End Sub

#Region "Field change and validation"
    ' ----------------------------------------------------
    ' PROCEDURE:    cboField0_Change                   
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField0_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField0.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' Change and Validating both store the value. Typing updates the item at once, and leaving
        ' the field stores the final trimmed text again.
        StoreValue0()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField1_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField1_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cboField1.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue1()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField2_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField2_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField2.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue2()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField3_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField3_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField3.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue3()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField4_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField4_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField4.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue4()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField5_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField5_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField5.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue5()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField6_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField6_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField6.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue6()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField7_Change                     
    ' DESCRIPTION:  Handle the field change event       
    ' ----------------------------------------------------
    Private Sub cboField7_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboField7.Change

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue7()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField0_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField0_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField0.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue0()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField1_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField1.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue1()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField2_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField2.Validating
'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue2()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField3_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField3.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue3()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField4_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField4.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue4()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField5_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField5.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue5()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField6_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField6_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField6.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue6()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    cboField7_Validating                 
    ' DESCRIPTION:  Handle the validate field event     
    ' ----------------------------------------------------
    Private Sub cboField7_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboField7.Validating

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        StoreValue7()
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue0                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue0()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        ' ClearData sets the item to Nothing. After that, edits are dropped here while the combos
        ' still show the old text.
        If mItemObject Is Nothing Then Exit Sub

        ' Text is stored trimmed, so surrounding spaces never reach the item.
        mItemObject.Title = cboField0.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue1                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue1()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.First = cboField1.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue2                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue2()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Middle = cboField2.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue3                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue3()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Last = cboField3.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue4                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue4()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Post = cboField4.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue5                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue5()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Nickname = cboField5.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue6                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue6()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.Company = cboField6.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    StoreValue7                          
    ' DESCRIPTION:  Save value to the record object     
    ' ----------------------------------------------------
    Private Sub StoreValue7()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' (if possible)
        If mbLocked Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        mItemObject.ReferBy = cboField7.Text.Trim
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    chkCompLinked_CheckStateChanged
    ' DESCRIPTION:  Change company name display
    ' ----------------------------------------------------
    Private Sub chkCompLinked_CheckStateChanged(sender As Object, e As EventArgs) Handles chkCompLinked.CheckStateChanged
        'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' A hidden panel never changes IsCompanyLink, even when the checkbox is set from code.
        If Me.Visible = False Then Exit Sub
        'Is the code triggered by mouse click?
        'Skip the code trigger by data change.
        If mbLoading Then Exit Sub
        If mbLocked OrElse Not mbEnabled Then Exit Sub
        If mItemObject Is Nothing Then Exit Sub

        Dim bIsCompanyLinked As Boolean = chkCompLinked.Checked

        ' The item is only touched, and the event only raised, when the box disagrees with
        ' IsCompanyLink.
        If Not (mItemObject.IsCompanyLink = bIsCompanyLinked) Then
            mItemObject.IsCompanyLink = bIsCompanyLinked
            '
            SetCompanyField()
            '
            RaiseEvent CompanyLinkedChange(Me, e)
        End If
    End Sub
#End Region

#Region "Private helper functions"
    ' ----------------------------------------------------
    ' PROCEDURE:    SetAutoText                          
    ' DESCRIPTION:  Set the control enabled/locked stat
    ' ----------------------------------------------------
    Private Sub SetAutoText()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        cboField0.DisableAutotext = mbDisableAutotext
        cboField1.DisableAutotext = mbDisableAutotext
        cboField2.DisableAutotext = mbDisableAutotext
        cboField3.DisableAutotext = mbDisableAutotext
        cboField4.DisableAutotext = mbDisableAutotext
        cboField5.DisableAutotext = mbDisableAutotext
        cboField6.DisableAutotext = mbDisableAutotext
        cboField7.DisableAutotext = mbDisableAutotext
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    ShowControls                         
    ' DESCRIPTION:  Set the control enabled/locked stat
    ' ----------------------------------------------------
    Private Sub ShowControls()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' set up the enable states
        cboField0.Enabled = mbEnabled
        ' The company-link checkbox is usable only while the panel is enabled and not locked.
        chkCompLinked.Enabled = mbEnabled AndAlso Not mbLocked
        cboField1.Enabled = mbEnabled
        cboField2.Enabled = mbEnabled
        cboField3.Enabled = mbEnabled
        cboField4.Enabled = mbEnabled
        cboField5.Enabled = mbEnabled
        cboField6.Enabled = mbEnabled
        cboField7.Enabled = mbEnabled
        ' set up the lock states
        cboField0.Locked = mbLocked
        cboField1.Locked = mbLocked
        cboField2.Locked = mbLocked
        cboField3.Locked = mbLocked
        cboField4.Locked = mbLocked
        cboField5.Locked = mbLocked

        ' The company combo gets its lock from SetCompanyField rather than mbLocked alone, because
        ' a linked company stays locked even when the panel is unlocked.
        SetCompanyField()

        cboField7.Locked = mbLocked
    End Sub

    Private Sub SetCompanyField()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' The company name is editable only when it is not linked and the whole panel is not
        ' locked.
        If (mItemObject.IsCompanyLink = True OrElse mbLocked = True) Then
            cboField6.Locked = True
        Else
            cboField6.Locked = False
        End If
    End Sub
#End Region

#Region "Public read/data functions"
    ' ----------------------------------------------------
    ' PROCEDURE:    ClearData                            
    ' DESCRIPTION:  Clear all fields                    
    ' ----------------------------------------------------
    Public Sub ClearData()

'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ' Only the reference is dropped. The combos keep their text, and the item last shown is
        ' left as it was.
        mItemObject = Nothing
    End Sub

    ' ----------------------------------------------------
    ' PROCEDURE:    ShowData                             
    ' DESCRIPTION:  Set the record object & display     
    ' ----------------------------------------------------
    Public Function ShowData(ByRef ItemObject As DorvaZa.Contact.NameItem, Optional ByVal bReadOnly As Boolean = False) As Integer
        ' Defaults to 0, which is what the caller gets on success.
        Dim iReturn As Integer

'UPGRADE_NOTE: On Error GoTo ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error GoTo EH

        ' The reference is kept, not a copy, so all later StoreValueN writes land in the caller's
        ' object.
        mItemObject = ItemObject

        ' Set before RefreshDisplay, because RefreshDisplay saves this value and restores it after
        ' loading.
        Me.Locked = bReadOnly
        ' RefreshDisplay handles its own errors, so a load failure comes back here as -611 rather
        ' than -610.
        iReturn = RefreshDisplay()

EX:
'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        ShowData = iReturn
        Exit Function

EH:
        ' -610 marks a failure in ShowData itself.
        iReturn = -610
        Resume EX
    End Function

    ' ----------------------------------------------------
    ' PROCEDURE:    RefreshDisplay                       
    ' DESCRIPTION:  Display the data object value       
    ' ----------------------------------------------------
    Public Function RefreshDisplay() As Integer

        Dim iReturn As Integer
        Dim bxLocked As Boolean

'UPGRADE_NOTE: On Error GoTo ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error GoTo EH
        ' If mItemObject is Nothing, the first member access raises an error and the function
        ' returns -611.
        With mItemObject
            ' set the 'read-only' status
            bxLocked = Me.Locked
            ' While locked, the Change events fired by the Text assignments below hit StoreValueN
            ' and exit early. Without the lock, each loaded value would be written back into the
            ' item, trimmed.
            Me.Locked = True
            cboField0.Text = .Title
            cboField1.Text = .First
            cboField2.Text = .Middle
            cboField3.Text = .Last
            cboField4.Text = .Post
            cboField5.Text = .Nickname
            cboField6.Text = .Company
            ' Stops the CheckStateChanged handler from treating this load as a user click, so
            ' CompanyLinkedChange is not raised.
            mbLoading = True
            chkCompLinked.Checked = .IsCompanyLink
            ' Called directly because the handler above is suppressed. This call still sees Locked
            ' = True and so locks the company combo. The restore below runs ShowControls again and
            ' reapplies the real state.
            SetCompanyField()
            mbLoading = False
            cboField7.Text = .ReferBy
            ' restore the 'read-only' status
            Me.Locked = bxLocked
        End With
        ' set the return value

EX:
'UPGRADE_NOTE: On Error Resume Next ステートメントを含むプロシージャの検出中に "ContactNameThin.ctl" がアップグレードされました。詳細は http://www.vbtonet.com/ewis/ewi1065.aspx をクリックしてください。
        On Error Resume Next

        RefreshDisplay = iReturn
        Exit Function

EH:
        ' -611 marks a failure while copying item values into the combos.
        iReturn = -611
        Resume EX
    End Function

#End Region
    'For quick register
    Public Sub ShowReferBy(ByVal bIsVisible As Boolean)
        ' Only the ReferBy combo and its label are hidden. Their table rows stay in the layout.
        Try
            cboField7.Visible = bIsVisible
            lblField7.Visible = bIsVisible
        Catch
        End Try
    End Sub

End Class
End Namespace
