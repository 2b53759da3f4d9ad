' Implements a thin combo box made of a text box (Text1) and an arrow button (rbArrow), whose
' dropdown is a ListBox handed in through DropListBox. Items live in parallel item and description
' arrays whose valid length is mlListCount. The arrow or the Down key calls ShowListBox, which
' fills, sizes and places that list box and hooks its events through mListBox until it loses
' focus. Each typed character passes through MyKeyPress, which filters it by field type and text
' format, completes it against the item list and can insert a phone dash. Enabled, Locked and the
' item count are applied by ShowControls, which does nothing outside design mode until the first
' Paint sets mbShowEventTriggered.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports DorvaZa.Constants.Custom
Namespace QUAVABEX
Public Class rbComboBoxThin
    Public Shadows Event GotFocus(Sender As Object, ByVal e As EventArgs) ' raised when the text or arrow button receives the focus
    Public Event Change(ByVal Sender As Object, ByVal e As EventArgs) ' combobox text has changed
    Public Event CBKeyDown(ByVal Sender As Object, ByVal e As CBKeyDownEventArgs) ' letter has been typed in the text box
    Public Event CBKeyUp(ByVal Sender As Object, ByVal e As CBKeyUpEventArgs) ' letter has been released in the text box
    ''' <summary>
    ''' Raised only for characters that MyKeyPress lets through, and it carries the code after any
    ''' case change; Enter, line feed and rejected keys raise nothing.
    ''' </summary>
    Public Event CBKeyPress(ByVal Sender As Object, ByVal e As CBKeyPressEventArgs) ' letter has been pressed in the text box

    ''' <summary>
    ''' Event-argument types that carry key values to the CBKey events; the ProgId attributes name
    ''' them for COM clients.
    ''' </summary>
    <ProgId("CBKeyPressEventArgs_NET.CBKeyPressEventArgs")>
    Public NotInheritable Class CBKeyPressEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Character code after MyKeyPress has run, so it can differ from the key actually typed.
        ''' </summary>
        Public KeyAscii As Integer

        Public Sub New(KeyAscii As Integer)
            Me.KeyAscii = KeyAscii
        End Sub
    End Class
    <ProgId("CBKeyUpEventArgs_NET.CBKeyUpEventArgs")>
    Public NotInheritable Class CBKeyUpEventArgs
        Inherits EventArgs
        Public KeyCode As System.Windows.Forms.Keys

        Public Sub New(KeyCode As System.Windows.Forms.Keys)
            Me.KeyCode = KeyCode
        End Sub
    End Class
    <ProgId("CBKeyDownEventArgs_NET.CBKeyDownEventArgs")>
    Public NotInheritable Class CBKeyDownEventArgs
        Inherits EventArgs
        Public KeyCode As System.Windows.Forms.Keys

        Public Sub New(KeyCode As System.Windows.Forms.Keys)
            Me.KeyCode = KeyCode
        End Sub
    End Class

    ''' <summary>
    ''' Only stored and returned by DefaultValue; nothing in this class copies it into Text.
    ''' </summary>
    Private msDefaultValue As String = "" ' default value for the Text property
    Private mbEnabled As Boolean = True ' disables the text entry box
    Private mbLocked As Boolean = False ' set when combobox is locked
    Private mFieldID As String = ""
    Private mFieldKey As String = ""
    Private mFieldType As FieldType_Enum = FieldType_Enum.TextValue
    Private mFieldTextFormat As FieldText_Enum = FieldText_Enum.AsTyped
    Private mbDisableAutotext As Boolean = False ' disable auto completing
    Private mbIsPhoneNumber As Boolean = False ' must be formatted like a phone number
    Private mbIsNonUSPhoneNumber As Boolean = False ' an international phone number; autoadd "-"
    Private mbCanEdit As Boolean = False
    ''' <summary>
    ''' Stays False until the first Paint. Until then ShowControls returns early outside design
    ''' mode, so earlier changes to Enabled, Locked or the list take effect on that first paint.
    ''' </summary>
    Private mbShowEventTriggered As Boolean

    ''' <summary>
    ''' Number of valid entries. The arrays can be longer than this after ClearList, and the stale
    ''' slots beyond it are overwritten by later AddListItem calls.
    ''' </summary>
    Private mlListCount As Integer
    Private msListItems As String() ' list of items in the dropdown
    ''' <summary>
    ''' Parallel to msListItems by index; an empty description shows the item alone in the dropdown.
    ''' </summary>
    Private msListDescs As String() ' list of item description
    Private mIndex As Integer

    Public Property Index() As Integer
        Get
            Index = mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property

    Public Property DefaultValue() As String
        Get
            DefaultValue = msDefaultValue
        End Get
        Set(ByVal valMasterFocus As String)
            msDefaultValue = valMasterFocus
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Enabled = mbEnabled
        End Get
        Set(ByVal valMasterFocus As Boolean)
            ' Only a real change refreshes Text1 and the arrow through ShowControls.
            If mbEnabled <> valMasterFocus Then
                mbEnabled = valMasterFocus
                ShowControls()
            End If
        End Set
    End Property
    Public Property Locked() As Boolean
        Get
            Locked = mbLocked
        End Get
        Set(ByVal valMasterFocus As Boolean)
            If (mbLocked <> valMasterFocus) Then
                mbLocked = valMasterFocus
                ShowControls()
            End If
        End Set
    End Property
    Public Overrides Property Text() As String
        Get
            Text = Text1.Text
        End Get
        Set(ByVal valMasterFocus As String)
            ' Comparing first avoids assigning equal text, which would run Text1_TextChanged and
            ' raise Change with nothing edited.
            If (Text1.Text <> valMasterFocus) Then Text1.Text = valMasterFocus
        End Set
    End Property

    Public Property DisableAutotext As Boolean
        Get
            Return mbDisableAutotext
        End Get
        Set(value As Boolean)
            mbDisableAutotext = value
        End Set
    End Property
    Public Property IsPhoneNumber As Boolean
        Get
            Return mbIsPhoneNumber
        End Get
        Set(value As Boolean)
            mbIsPhoneNumber = value
        End Set
    End Property
    Public Property IsNonUSPhoneNumber As Boolean
        Get
            Return mbIsNonUSPhoneNumber
        End Get
        Set(value As Boolean)
            mbIsNonUSPhoneNumber = value
        End Set
    End Property

    Public Property CanEdit As Boolean
        Get
            Return mbCanEdit
        End Get
        Set(value As Boolean)
            mbCanEdit = value
        End Set
    End Property

    Public Property FieldID() As String
        Get
            Return mFieldID
        End Get
        Set(value As String)
            mFieldID = value
        End Set
    End Property
    Public Property FieldKey() As String
        Get
            Return mFieldKey
        End Get
        Set(value As String)
            mFieldKey = value
        End Set
    End Property
    Public Property FieldType() As FieldType_Enum
        Get
            Return mFieldType
        End Get
        Set(value As FieldType_Enum)
            mFieldType = value
        End Set
    End Property
    Public Property FieldTextFormat() As FieldText_Enum
        Get
            Return mFieldTextFormat
        End Get
        Set(value As FieldText_Enum)
            mFieldTextFormat = value
        End Set
    End Property
    Public ReadOnly Property IsFieldTextFormat_AllCaps As Boolean
        Get
            Return mFieldTextFormat = FieldText_Enum.AllCaps
        End Get
    End Property

    Public Property SelStart() As Integer
        Get
            Return Text1.SelectionStart
        End Get
        Set(ByVal valMasterFocus As Integer)
            ' Errors from the text box setter are ignored, so a rejected value such as a negative
            ' start leaves the selection as it was.
            On Error Resume Next
            Text1.SelectionStart = valMasterFocus
        End Set
    End Property

    Public Property SelLength() As Integer
        Get
            Return Text1.SelectionLength
        End Get
        Set(ByVal valMasterFocus As Integer)
            On Error Resume Next
            Text1.SelectionLength = valMasterFocus
        End Set
    End Property

    Public Property SelText() As String
        Get
            Return Text1.SelectedText
        End Get
        Set(ByVal valMasterFocus As String)
            On Error Resume Next
            Text1.SelectedText = valMasterFocus
        End Set
    End Property
    Public ReadOnly Property ListCount() As Integer
        Get
            ListCount = mlListCount
        End Get
    End Property

    Default Public ReadOnly Property ListItem(ByVal iIndex As Integer) As String
        Get
            ' Any index outside 0 to mlListCount - 1 returns an empty string instead of throwing,
            ' including stale slots left by ClearList.
            If ((iIndex >= 0) AndAlso (iIndex < mlListCount)) Then
                Return msListItems(iIndex)
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property ListDesc(iIndex As Integer) As String
        Get
            If iIndex >= 0 AndAlso iIndex < mlListCount Then
                Return msListDescs(iIndex)
            End If
            Return ""
        End Get
    End Property

    Private mDropListBox As ListBox
    Public Property DropListBox As ListBox
        Get
            Return mDropListBox
        End Get
        Set(value As ListBox)
            mDropListBox = value
        End Set
    End Property

    Public Sub ClearList()
        ' Only the count is reset, and ShowControls then hides the arrow. The old array contents
        ' stay in place but can no longer be reached through ListItem or ListDesc.
        mlListCount = 0
        ShowControls()
    End Sub
    ''' <summary>
    ''' Each call grows both arrays to upper bound mlListCount, one slot longer than before, and
    ''' stores the pair in that new slot. For example, with 2 items the arrays become bound 2 and
    ''' the third item lands at index 2. Only the first item calls ShowControls, because that is
    ''' when the arrow can first appear.
    ''' </summary>
    Public Sub AddListItem(sItem As String, Optional sDesc As String = "")
        On Error Resume Next
        If (mlListCount < 0) Then
            mlListCount = 0
        End If
        ReDim Preserve msListItems(mlListCount)
        ReDim Preserve msListDescs(mlListCount)
        msListItems(mlListCount) = sItem
        msListDescs(mlListCount) = sDesc
        mlListCount += 1
        If (mlListCount = 1) Then ShowControls()
    End Sub
    Private WithEvents mListBox As ListBox
    ''' <summary>
    ''' Holds the stamp ShowListBox writes into the list box Tag. The handlers below act only while
    ''' the box's Tag still equals it, so they ignore events from a box that has since been filled
    ''' by other code or reopened.
    ''' </summary>
    Private msListBoxTag As String
    Private mbListClosedByArrow As Boolean ' set when pressing the arrow took the focus from the open list
    ' handes selected index change of list box
    Private Sub mListBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mListBox.SelectedIndexChanged
        On Error Resume Next
        If (CStr(mListBox.Tag) = msListBoxTag) Then
            ' Nothing happens while the box is hidden, so selecting an item before showing the
            ' list does not rewrite the text.
            If (mListBox.Visible) Then
                Dim oLBItem As AccListBoxItem
                oLBItem = CType(mListBox.SelectedItem, AccListBoxItem)
                ' ItemData is the item's index in msListItems, so the text comes from the item
                ' array without the appended description.
                SetTextToListItem(oLBItem.ItemData)
            End If
        End If
    End Sub
    ' catch return in list box
    Private Sub mListBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mListBox.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        If (CStr(mListBox.Tag) = msListBoxTag) Then
            ' Enter is cleared so the list box ignores it. Focus moves back to the text box, which
            ' runs mListBox_Leave and closes the list.
            If (KeyAscii = 13) Then ' return hit in list box
                eventArgs.KeyChar = Chr(0)
                eventArgs.Handled = True
                Text1.Focus()
            End If
        End If
    End Sub
    ' listbox has lost the focus. make it go away
    Private Sub mListBox_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mListBox.Leave
        If (Not mListBox Is Nothing) Then
            If (CStr(mListBox.Tag) = msListBoxTag) Then
                ' Notes whether focus left because the left button is down over the arrow. The
                ' click that follows then finds the flag in rbArrow_Click and does not reopen the
                ' list it just closed.
                mbListClosedByArrow = (Control.MouseButtons = System.Windows.Forms.MouseButtons.Left) AndAlso rbArrow.ClientRectangle.Contains(rbArrow.PointToClient(Control.MousePosition))
                mListBox.Visible = False
            End If
            ' Clearing the WithEvents field unhooks all these handlers until ShowListBox assigns
            ' the box again.
            mListBox = Nothing
        End If
    End Sub

    Private Sub mListBox_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles mListBox.MouseUp
        On Error Resume Next
        ' A mouse release returns focus to the text box, which closes the list through
        ' mListBox_Leave. The clicked item's text has already been set by the selection change.
        If (CStr(mListBox.Tag) = msListBoxTag) Then Text1.Focus()
    End Sub

    Private Sub rbArrow_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles rbArrow.Click
        On Error Resume Next

        ' Does nothing until a list box has been supplied through DropListBox.
        If (Not (mDropListBox Is Nothing)) Then
            If (mbListClosedByArrow) Then
                ' The press on the arrow already closed the list; this click must not reopen it.
                mbListClosedByArrow = False
                Text1.Focus()
            ElseIf (mDropListBox.Visible) Then
                Text1.Focus()
                mDropListBox.Visible = False
            Else
                ShowListBox()
            End If
        End If
    End Sub

    Private Sub Text1_GotFocus(sender As Object, e As System.EventArgs) Handles Text1.GotFocus
        RaiseEvent GotFocus(sender, e)
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        ' Keeps the value on a single line. Each Replace reassigns Text, which re-enters this
        ' handler before this call goes on to raise Change.
        If Text1.Text.Contains(Environment.NewLine) Then
            Text1.Text = Text1.Text.Replace(Environment.NewLine, "")
        End If
        If Text1.Text.Contains(vbCr) Then
            Text1.Text = Text1.Text.Replace(vbCr, "")
        End If
        If Text1.Text.Contains(vbLf) Then
            Text1.Text = Text1.Text.Replace(vbLf, "")
        End If
        RaiseEvent Change(Me, eventArgs)
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        ' Entering with no selection selects the whole text, so the first keystroke replaces it.
        If (Text1.SelectionLength = 0) Then
            Text1.SelectionStart = 0
            Text1.SelectionLength = Text1.Text.Length
        End If
    End Sub

    Private Sub Text1_KeyDown(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        ' Any error jumps to myexit, so an error before the RaiseEvent leaves the handler without
        ' raising CBKeyDown.
        On Error GoTo myerror
        Dim KeyCode As Keys = e.KeyCode
        Dim SuppressKeyPress As Boolean = False

        ' Up is swallowed. Down is also swallowed and toggles the list through rbArrow_Click, but
        ' only under the same conditions DropdownIsActive checks. CBKeyDown is raised for every
        ' key, suppressed or not.
        If KeyCode = Keys.Up Then
            SuppressKeyPress = True

        ElseIf KeyCode = Keys.Down Then
            SuppressKeyPress = True
            If (mlListCount > 0) AndAlso Enabled AndAlso Not mbLocked Then rbArrow_Click(rbArrow, Nothing)

        End If
        e.SuppressKeyPress = SuppressKeyPress
        RaiseEvent CBKeyDown(Me, New CBKeyDownEventArgs(KeyCode))
myexit:
        On Error Resume Next
        Exit Sub
myerror:
        Resume myexit
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        RaiseEvent CBKeyUp(Me, New CBKeyUpEventArgs(eventArgs.KeyCode))
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' Enter is replaced by a Tab character, and a line feed is dropped. Any other character
        ' goes through MyKeyPress, where a result of 0 discards the key.
        If (e.KeyChar = vbCr) Then
            e.KeyChar = vbTab
        ElseIf (e.KeyChar = vbLf) Then
            e.Handled = True
        Else
            Dim KeyAscii As Integer
            KeyAscii = MyKeyPress(AscW(e.KeyChar))
            If KeyAscii = 0 Then
                e.Handled = True
            Else
                e.KeyChar = ChrW(KeyAscii)
                RaiseEvent CBKeyPress(Me, New CBKeyPressEventArgs(KeyAscii))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Public entry point also used by the list selection handler. Indexes outside the list are
    ''' ignored, and the whole new text is selected so the next keystroke replaces it.
    ''' </summary>
    Public Sub SetTextToListItem(ListIndex As Integer)
        On Error Resume Next
        If (ListIndex >= 0) AndAlso (ListIndex < mlListCount) Then
            Text1.Text = msListItems(ListIndex)
            Text1.SelectionStart = 0
            Text1.SelectionLength = Text1.Text.Length
        End If

    End Sub

    Private Sub ShowListBox()
        On Error Resume Next
        Dim iListIndex As Integer
        Dim sString As String = ""
        Dim lStringWidth As Integer
        Dim lMaxStringWidth As Integer
        Dim lStringHeight As Integer
        Dim lListBoxLeft As Integer
        Dim lListBoxTop As Integer
        Dim lListBoxWidth As Integer
        Dim lListBoxHeight As Integer
        Dim lBorderSize As Integer
        Dim posLB As Point
        Dim posWin As Point

        ' Stays -1 unless an item equals the current text, ignoring case. Later matches overwrite
        ' earlier ones, so the last equal item is the one preselected.
        Dim lListSelectIndex As Integer = -1
        Dim sText As String = Text1.Text.ToUpper
        Dim oLBItem As AccListBoxItem
        Dim lWinHeight As Integer
        Dim lTextHeight As Integer
        With mDropListBox
            ' The Tag joins the current time with a random number, so each opening gets a fresh
            ' stamp for the handlers to check.
            msListBoxTag = DateTime.Now.ToString("yyyyMMddHHmmss") & Format(Rnd(), "")
            .Tag = CType(msListBoxTag, Object)
            .Items.Clear()
            If (mlListCount > 0) Then
                ' The WithEvents field is hooked only when there are items. With none, the box is
                ' just cleared and mListBox is reset at the Else branch.
                mListBox = mDropListBox
                For iListIndex = 0 To mlListCount - 1
                    sString = msListItems(iListIndex)
                    If (sString.ToUpper = sText) Then lListSelectIndex = iListIndex
                    If msListDescs(iListIndex).Length > 0 Then
                        sString = sString & " - " & msListDescs(iListIndex)
                    End If
                    .Items.Add(New AccListBoxItem(sString, iListIndex))
                Next
                .Font = Me.Font
                ' Heights are compared against the form's client area. ltop and lleft are the
                ' control's offset from the form client origin, found by mapping point (0,0) of
                ' each to screen coordinates.
                lWinHeight = .FindForm.ClientRectangle.Height
                posLB = New Point(0, 0)
                posWin = Me.FindForm.PointToScreen(posLB)
                posLB = Me.PointToScreen(posLB)
                Dim ltop As Integer = posLB.Y - posWin.Y
                Dim lleft As Integer = posLB.X - posWin.X
                Dim UCWidth As Integer = Me.ClientRectangle.Width
                Dim UCHeight As Integer = Me.ClientRectangle.Height
                ' By default the list opens directly below the control and is left-aligned with
                ' it.
                lListBoxTop = ltop + UCHeight
                lListBoxLeft = lleft
                For iListIndex = 0 To .Items.Count - 1
                    ' The widest item text, measured by StringSize into lStringWidth, sets the
                    ' minimum list width.
                    StringSize(.Items(iListIndex).ToString(), lStringWidth, lTextHeight)
                    If (lMaxStringWidth < lStringWidth) Then
                        lMaxStringWidth = lStringWidth
                    End If
                Next
                lStringHeight = .ItemHeight
                If (.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle) Then
                    lBorderSize = SystemInformation.BorderSize.Width * 2
                ElseIf (.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D) Then
                    lBorderSize = SystemInformation.Border3DSize.Width * 2
                Else
                    lBorderSize = 0
                End If
                iListIndex = .Items.Count
                ' Shows at most 12 rows at once; any further items scroll.
                If (iListIndex > 12) Then
                    iListIndex = 12
                End If
                lListBoxHeight = iListIndex * lStringHeight + lBorderSize
                lListBoxWidth = UCWidth
                ' Starts at the control's width and widens to fit the widest entry plus both
                ' borders and a vertical scrollbar.
                If (lListBoxWidth < lMaxStringWidth + lBorderSize + SystemInformation.VerticalScrollBarWidth) Then
                    lListBoxWidth = lMaxStringWidth + lBorderSize + SystemInformation.VerticalScrollBarWidth
                End If
                ' Example with 20 items, ItemHeight 15 and a 2-pixel border: the full height is
                ' 12*15+2=182. With the top at 400 and a form 500 high, (500-400-2)\15 = 6 rows
                ' fit, so the height becomes 6*15+2=92. If fewer than 4 rows fit below, the list
                ' opens above the control at full height instead, trimmed to the rows that fit
                ' above ltop.
                If lListBoxHeight + lListBoxTop > lWinHeight Then
                    lListBoxHeight = (lWinHeight - lListBoxTop - lBorderSize) \ lStringHeight
                    If lListBoxHeight < 4 Then
                        lListBoxHeight = iListIndex * lStringHeight + lBorderSize
                        If (lListBoxHeight > ltop) Then
                            lListBoxHeight = (ltop - lBorderSize) \ lStringHeight
                            lListBoxHeight = lListBoxHeight * lStringHeight + lBorderSize
                        End If
                        lListBoxTop = ltop - lListBoxHeight
                    Else
                        lListBoxHeight = lListBoxHeight * lStringHeight + lBorderSize
                    End If
                End If
                .SetBounds(lListBoxLeft, lListBoxTop, lListBoxWidth, lListBoxHeight)
                ' Finds the list box position whose ItemData equals the matched array index. Items
                ' were added in array order, so the two positions are the same here.
                If (lListSelectIndex >= 0) Then
                    For iListIndex = 0 To mlListCount - 1
                        oLBItem = CType(mDropListBox.Items(iListIndex), AccListBoxItem)
                        If (oLBItem.ItemData = lListSelectIndex) Then
                            .SelectedIndex = iListIndex
                            Exit For
                        End If
                    Next
                End If
                ' The list is shown, raised above its siblings and given focus, so losing focus
                ' later runs mListBox_Leave and closes it.
                .Visible = True
                .BringToFront()
                .Focus()
            Else
                mListBox = Nothing
            End If
        End With
    End Sub

    Private Function DropdownIsActive() As Boolean
        On Error Resume Next
        ' True only with at least one item, the control enabled and not locked; ShowControls uses
        ' it to decide whether the arrow is visible.
        If mlListCount > 0 AndAlso mbEnabled AndAlso Not mbLocked Then
            DropdownIsActive = True
        Else
            DropdownIsActive = False
        End If
    End Function

    Private Sub ShowControls()
        On Error Resume Next
        ' At run time nothing is applied before the first paint has set mbShowEventTriggered.
        If Not Me.DesignMode Then
            If Not mbShowEventTriggered Then Return
        End If
        Text1.Enabled = mbEnabled
        Text1.ReadOnly = mbLocked
        rbArrow.Visible = DropdownIsActive()
    End Sub

    ''' <summary>
    ''' Both focus handlers hand the focus straight to Text1, so the control itself never keeps it.
    ''' </summary>
    Private Sub rbComboBoxThin_GotFocus2(eventSender As Object, eventArgs As EventArgs) Handles Me.GotFocus
        On Error Resume Next
        Text1.Focus()
    End Sub

    Private Sub rbComboBoxThin_GotFocus(eventSender As Object, eventArgs As EventArgs) Handles MyBase.GotFocus
        On Error Resume Next
        Text1.Focus()
    End Sub
    Private Sub rbComboBoxThin_Paint(eventSender As Object, eventArgs As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        ' The first paint sets the flag and applies the pending state; after that each paint only
        ' redraws the frame.
        myUserControlShow()
        myPaint()
    End Sub

    Private Sub myPaint()
        On Error Resume Next
        Dim x As Integer = Me.ClientRectangle.Width - 1
        Dim y As Integer = Me.ClientRectangle.Height - 1
        Dim c As Color
        ' Keeps the arrow the same height as the text box.
        rbArrow.Height = Text1.Height
        c = SystemColors.ControlDark
        ' Draws a sunken frame: ControlDark along the left and top edges and ControlLightLight
        ' along the bottom and right.
        DrawLine(0, 0, 0, y, c)
        DrawLine(0, 0, x, 0, c)

        c = SystemColors.ControlLightLight
        DrawLine(0, y, x, y, c)
        DrawLine(x, 0, x, y + 1, c)
    End Sub

    Private Sub rbComboBoxThin_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Reapplies state on resize, but only once the control has been shown.
        If mbShowEventTriggered Then ShowControls()
    End Sub

    Private Sub myUserControlShow()
        On Error Resume Next
        If Not mbShowEventTriggered Then
            mbShowEventTriggered = True
            ShowControls()
        End If
    End Sub

    Private Sub UserControl_Terminate()
        On Error Resume Next

        ' Clearing the WithEvents field also detaches this control's list box handlers.
        mListBox = Nothing
        mDropListBox = Nothing
    End Sub


    ' This function makes sure the field format is followed for text Or accept the number.
    ' It returns 0 Or the KeyAscii as appropriate.
    Private Function MyKeyPress(KeyAscii As Integer) As Integer
        ' Changes the text directly in some cases (Boolean values, list completion, the phone
        ' dash) and returns 0 when the key is consumed. The phone dash is the one case where the
        ' returned character is still inserted afterward.
        On Error Resume Next
        ' Backspace (8) and the other control characters below 32, such as Ctrl+C, Ctrl+V, Ctrl+X,
        ' Ctrl+Z and Ctrl+A, and '.' (46) return unchanged, skipping field-type filtering, list
        ' completion and phone formatting.
        If (KeyAscii < 32) OrElse (KeyAscii = 46) Then ' go early
        Else
            Dim iItemIndex As Integer
            Dim iTextLength As Integer
            Dim iSelectStart As Integer
            Dim iSelectLength As Integer
            Dim sHelper As String = ""
            Dim sText As String
            Dim sTextChar As String
            Dim bIsAtStartOfText As Boolean
            Dim iLength As Integer

            iSelectStart = Text1.SelectionStart
            ' A space typed at the very start is rejected. Exiting here leaves the function's
            ' result at its default of 0, so the key is dropped.
            If (iSelectStart = 0) AndAlso (KeyAscii = 32) Then
                KeyAscii = 0
                Exit Function
            End If
            iSelectLength = Text1.SelectionLength
            sText = Text1.Text
            ' One-character string used for the case changes and the membership tests below.
            sTextChar = Convert.ToChar(KeyAscii)
            Select Case (mFieldType)
                Case FieldType_Enum.TextValue
                    Select Case (mFieldTextFormat)
                        Case FieldText_Enum.AllCaps
                            ' Unless DisableAutotext is set, every letter is forced to upper case.
                            If (Not mbDisableAutotext) Then KeyAscii = AscW(sTextChar.ToUpper)
                        Case FieldText_Enum.FirstCaps

                            If Not mbDisableAutotext Then
                                ' end for test for e.g. O'Connry
                                bIsAtStartOfText = False
                                ' Mid is 1-based, so Mid(sText, iSelectStart, 1) reads the
                                ' character just before the caret. Typing "c" after "O'" reads
                                ' "'", so the letter is capitalized and gives "O'C". Only the
                                ' character before the caret is checked.
                                If iSelectStart = 0 Then
                                    bIsAtStartOfText = True
                                ElseIf " -()[].',".Contains(Mid(sText, iSelectStart, 1)) Then
                                    bIsAtStartOfText = True
                                End If
                                If bIsAtStartOfText Then
                                    KeyAscii = AscW(sTextChar.ToUpper)
                                Else
                                    KeyAscii = AscW(sTextChar.ToLower)
                                End If
                            End If
                        Case FieldText_Enum.LowerCase
                            If (Not mbDisableAutotext) Then KeyAscii = AscW(sTextChar.ToLower)
                        Case FieldText_Enum.Numeric  ' numeric
                            ' Digits and $%,-.* pass; a space passes only for phone numbers, and
                            ' any other character is rejected.
                            If Not "0123456789$%,-.*".Contains(sTextChar) Then
                                If (mbIsPhoneNumber) Then ' allow space as part of phone number
                                    If sTextChar <> " " Then KeyAscii = 0
                                Else
                                    KeyAscii = 0
                                End If
                            End If
                    End Select
                Case FieldType_Enum.FloatValue
                    ' These filters only test whether the character is in the allowed set; they do
                    ' not check its position or how often it repeats.
                    If Not "0123456789-.".Contains(sTextChar) Then KeyAscii = 0
                Case FieldType_Enum.IntValue
                    If Not "0123456789".Contains(sTextChar) Then KeyAscii = 0
                Case FieldType_Enum.DateValue
                    If Not "0123456789-".Contains(sTextChar) Then KeyAscii = 0
                Case FieldType_Enum.CurrencyValue
                    If Not "0123456789-.$".Contains(sTextChar) Then KeyAscii = 0
                Case FieldType_Enum.BooleanValue
                    ' T or F replaces the whole text with True or False, and every other key is
                    ' dropped as well.
                    If ("tT".Contains(sTextChar)) Then
                        Text1.Text = "True"
                    ElseIf ("fF".Contains(sTextChar)) Then
                        Text1.Text = "False"
                    End If
                    KeyAscii = 0
                ' Entity, Group and User fields have no member in DorvaZa's FieldType_Enum; like any
                ' type not listed, they accept keys unchanged.
            End Select
            ' key ascii 46 decimal point, 08 backspace and the other control keys below 32 skip this
            If ((KeyAscii > 0) AndAlso (Not mbDisableAutotext)) Then
                ' Completion runs only when a key survived filtering, autotext is on and the
                ' dropdown is active.
                If (mlListCount > 0) AndAlso Enabled AndAlso (Not mbLocked) Then
                    iSelectStart = Text1.SelectionStart
                    iSelectLength = Text1.SelectionLength
                    sText = Text1.Text
                    iTextLength = sText.Length
                    ' Completion applies only when the text is empty or the caret or selection
                    ' reaches its end. The prefix is the text before the selection, upper-cased,
                    ' plus the new character.
                    If (iTextLength = 0) OrElse (iTextLength = (iSelectStart + iSelectLength)) Then ' at the end of the text
                        sHelper = Convert.ToChar(KeyAscii).ToString.ToUpper
                        If (iSelectStart > 0) Then
                            If (sText.Length > iSelectStart) Then
                                sHelper = sText.Substring(0, iSelectStart).ToUpper & sHelper
                            Else
                                sHelper = sText.ToUpper & sHelper
                            End If
                        End If
                        iLength = sHelper.Length
                        For iItemIndex = 0 To mlListCount - 1
                            ' The first item that starts with the prefix, ignoring case, wins. Its
                            ' text replaces the box and the key is consumed.
                            If (msListItems(iItemIndex).ToUpper.StartsWith(sHelper)) Then
                                KeyAscii = 0
                                Text1.Text = msListItems(iItemIndex)
                                ' Example: with items "Apple" and "Apricot", text "Ap" and the
                                ' caret at 2, typing "r" builds the prefix "APR", so the text
                                ' becomes "Apricot" with "icot" selected after the typed part.
                                Text1.SelectionStart = iLength
                                Text1.SelectionLength = Text1.Text.Length
                                Exit For
                            End If
                        Next iItemIndex
                    End If
                End If
            End If
            If mbIsPhoneNumber AndAlso KeyAscii > 0 AndAlso Not mbDisableAutotext AndAlso Not mbIsNonUSPhoneNumber Then
                ' For non-international phone numbers, typing a fourth character other than "-"
                ' right after exactly three characters appends "-" first. The key is then inserted
                ' after it, so "555" plus "1" gives "555-1".
                If Text1.SelectionStart = 3 AndAlso Text1.SelectionLength = 0 AndAlso Text1.Text.Length = 3 Then
                    If Convert.ToChar(KeyAscii) <> "-" Then ' not a real phone number
                        Text1.Text = Text1.Text & "-"
                        Text1.SelectionStart = Text1.Text.Length
                    End If
                End If

            End If

        End If

        MyKeyPress = KeyAscii

    End Function

    Private Sub rbArrow_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbArrow.GotFocus
        ' Focus on the arrow raises the same GotFocus event as focus on the text box.
        RaiseEvent GotFocus(sender, e)
    End Sub

End Class
End Namespace
