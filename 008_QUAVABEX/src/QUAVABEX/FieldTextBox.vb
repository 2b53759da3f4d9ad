Namespace QUAVABEX
''' <summary>
''' A text box with an optional dropdown of FieldDropdownItem. The arrow exists only while the list
''' is non-empty, and the list box is built lazily on the parent form.
''' </summary>
Public Class FieldTextBox : Inherits TextBox
    'PURPOSE: Base class for fields that allows an exlusive list of items to be displayed with and automatically
    '         updated as user types
    Public Delegate Sub GotFocusEventHandler(ByVal Sender As Object, ByVal e As EventArgs)  'added event handler to enable dbmain to provide real-time reporting on active field based on dropdown selected (like F2 help), but it doesn't work
    Public Shadows Event GotFocus As GotFocusEventHandler
    Public Delegate Sub ChangeEventHandler(ByVal Sender As Object, ByVal e As EventArgs)  'call this Change instead of TextChanged
    ''' <summary>
    ''' Raised on every TextChanged, after line breaks and tabs are stripped.
    ''' </summary>
    Public Shadows Event Change As ChangeEventHandler

    Private WithEvents mListBox As ListBox  'can set nul to clear up resources, but then you have to recreate
    Private WithEvents mArrow As rbDropArrow 'holds drop arrow for enabled field

    'properties
    Public Property DisableAutoText As Boolean
    Public Property IsPhoneNumber As Boolean 'autoinserts dash
    Public Property FieldTextFormat As Integer
    Public ReadOnly Property IsFieldTextFormat_AllCaps As Boolean
        Get
            Return FieldTextFormat = Enum_oaTextFormat.eAllCaps
        End Get
    End Property

    ''' <summary>
    ''' Assigning a list rebuilds or removes the arrow and drops the cached list box, so the next
    ''' show repopulates from the new items. Nothing or an empty list removes the arrow.
    ''' </summary>
    Public Property ListItems As List(Of FieldDropdownItem)
        Set(value As List(Of FieldDropdownItem))
            If value Is Nothing Then
                mListItems = Nothing
            Else
                mListItems = value 'generic list
            End If
            Call UpdateDropArrow()
            If Not mListBox Is Nothing Then mListBox.Dispose()
            mListBox = Nothing  'recreate when asked for the first time
        End Set
        Get
            Return mListItems
        End Get
    End Property

    Private mListItems As List(Of FieldDropdownItem)

    Private Sub mListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles mListBox.SelectedIndexChanged
        On Error Resume Next
        If Not mListBox Is Nothing AndAlso mListBox.Visible = True Then
            ' SetTextToListItem treats ItemData as an index into mListItems. CreateListBox passes
            ' each item's index i, because the sorted display order can differ.
            Dim li As AccListBoxItem = mListBox.SelectedItem
            Call SetTextToListItem(li.ItemData)
        End If
    End Sub

    Private Sub mListBox_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles mListBox.KeyPress
        On Error Resume Next

        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        ' Enter is swallowed and focus goes back to the text box, which fires Leave and hides the
        ' list. The selection was already applied.
        If KeyAscii = 13 Then
            eventArgs.KeyChar = Convert.ToChar(0)
            eventArgs.Handled = True
            Me.Focus()
        End If

    End Sub

    ''' <summary>
    ''' This timestamp lets rbArrow_Click tell a close-click on the arrow from an open-click.
    ''' </summary>
    Private dListBoxLeave As Date
    Private Sub mListBox_Leave(sender As Object, e As EventArgs) Handles mListBox.Leave
        'OnLeavePane in vb6
        If Not mListBox Is Nothing Then
            dListBoxLeave = Now
            mListBox.Visible = False
        End If
    End Sub

    Private Sub mListBox_MouseUp(eventSender As Object, eventArgs As MouseEventArgs) Handles mListBox.MouseUp
        On Error Resume Next
        Me.Focus()
    End Sub

    'Procedures
    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        'NOTE: Change event in dodataex and dodate introduces delay when scrolling through list of entries
        On Error Resume Next

        ' Keeps the field single-line. A CRLF pair is removed first, then any lone CR or LF, and
        ' tabs become spaces.
        Dim sClean As String = Me.Text.Replace(Environment.NewLine, "").Replace(Chr(13), "").Replace(Chr(10), "").Replace(Chr(9), " ")
        If sClean <> Me.Text Then
            Dim iPos As Integer = Me.SelectionStart - (Me.Text.Length - sClean.Length)
            Me.Text = sClean
            Me.SelectionStart = Math.Max(0, iPos)
            Exit Sub
        End If

        RaiseEvent Change(Me, e)

    End Sub

    Private Sub Text1_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        'OnEnterPane in VB6
        On Error Resume Next
        ' Select-all happens only when entering with no existing selection, so a selection the
        ' user already made is kept.
        If Me.SelectionLength = 0 Then
            Me.SelectionStart = 0
            Me.SelectionLength = Me.Text.Length
        End If

    End Sub

    Private Sub Text1_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim iBlank As Boolean

        Try
            ' Up and Down are always suppressed. Down opens the list only when items exist.
            If e.KeyCode = Keys.Up Then
                iBlank = True

            ElseIf e.KeyCode = Keys.Down Then
                iBlank = True
                If Not mListItems Is Nothing Then
                    If mListItems.Count > 0 Then
                        Call rbArrow_Click(mArrow, Nothing)
                    End If
                End If

            End If

            e.SuppressKeyPress = iBlank

        Catch

        End Try

    End Sub

    Private Sub Text1_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            ' A carriage return is not inserted as is. It becomes a tab character, which
            ' TextChanged turns into a space.
            e.KeyChar = vbTab

        ElseIf e.KeyChar = vbLf Then
            ' A line feed (Ctrl+Enter) is dropped.
            e.Handled = True

        Else

            'INPUT
            Dim KeyAscii As Integer = AscW(e.KeyChar)

            'PROCESS
            'povide format edit and return key as zero if invalid
            KeyAscii = MyKeyPress(KeyAscii)

            'RESULTS
            If KeyAscii = 0 Then
                ' Zero means MyKeyPress rejected the key or autocomplete already wrote the text.
                e.Handled = True
            Else
                e.KeyChar = ChrW(KeyAscii)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Does nothing when there is no list or the index is out of range. It selects all so the next
    ''' key replaces the text.
    ''' </summary>
    Public Sub SetTextToListItem(ByVal ListIndex As Integer)
        On Error Resume Next
        If Not mListItems Is Nothing Then
            If mListItems.Count > 0 Then
                If ListIndex >= 0 AndAlso ListIndex < mListItems.Count Then
                    Me.Text = mListItems(ListIndex).ListValue
                    Me.SelectionStart = 0 'otherwise selects at the end
                    Me.SelectionLength = Me.Text.Length
                End If
            End If
        End If
    End Sub

    Private Sub ShowListBox()
        On Error Resume Next
        If Not mListItems Is Nothing Then
            If mListItems.Count > 0 Then

                Dim frm As Form = Me.FindForm, lst As ListBox
                Dim l As Integer
                If mListBox Is Nothing Then
                    Call CreateListBox()
                    ' The list box is added to the form rather than the text box so it can extend
                    ' past the field. That is why the bounds below are in form client coordinates.
                    frm.Controls.Add(mListBox)
                End If
                lst = mListBox
                l = frm.ClientRectangle.Height

                'appears to find screen loc of client area, then adds Height of control to get bottom (control is tooo high unless you put the account button in the middle of the form
                Dim pt As New Point(-2, -2)
                Dim xy As Point = frm.PointToScreen(pt)
                pt = Me.PointToScreen(pt)

                Dim Top1, Left1 As Integer
                Dim Width1, Height1 As Integer
                Dim ControlBottom As Integer

                ' Both points are shifted by (-2,-2), so the shift cancels in the difference. For
                ' example, a field at screen (300,250) with the client origin at (100,150) gives
                ' Top1 = 248-148-2 = 98 and Left1 = 198.
                Top1 = pt.Y - xy.Y - 2 'extra for border thickness
                Left1 = pt.X - xy.X - 2
                Width1 = Me.Width
                Height1 = Me.Height
                ControlBottom = Top1 + Height1
                Dim ListLeft As Integer = Left1

                'width: widen to fit the widest item
                Dim MaxItemWidth, ItemWidth As Integer
                For i As Integer = 0 To lst.Items.Count - 1
                    ItemWidth = TextRenderer.MeasureText(lst.GetItemText(lst.Items(i)), lst.Font).Width
                    If MaxItemWidth < ItemWidth Then
                        MaxItemWidth = ItemWidth
                    End If
                Next

                'height: show at most 12 items below the control, else above it
                Dim ItemHeight As Integer = lst.ItemHeight
                Dim BorderHeight As Integer = 4
                Dim ItemCount As Integer = lst.Items.Count
                ' At most 12 rows are visible. With 20 items and ItemHeight 17, the height is
                ' 12*17+4 = 208.
                If ItemCount > 12 Then
                    ItemCount = 12
                End If
                Dim ListHeight As Integer = ItemCount * ItemHeight + BorderHeight
                Dim ListWidth As Integer = Width1
                Dim ScrollWidth As Integer = SystemInformation.VerticalScrollBarWidth
                ' The list is never narrower than the field, and it grows to fit MaxItemWidth plus
                ' the border and scrollbar.
                If ListWidth < MaxItemWidth + BorderHeight + ScrollWidth Then
                    ListWidth = MaxItemWidth + BorderHeight + ScrollWidth
                End If

                ' If the list would pass the client bottom, it is shrunk to the rows that fit. For
                ' example, l=300, ControlBottom=220 and ItemHeight=17 give (300-220-4)\17 = 4
                ' rows, so 72 pixels below. Otherwise it goes above the field.
                If ListHeight + ControlBottom > l Then
                    ListHeight = (l - ControlBottom - BorderHeight) \ ItemHeight
                    If ListHeight < 4 Then
                        ListHeight = ItemCount * ItemHeight + BorderHeight
                        If ListHeight > Top1 Then
                            ListHeight = (Top1 - BorderHeight) \ ItemHeight
                            ListHeight = ListHeight * ItemHeight + BorderHeight
                        End If
                        ' The list's bottom edge is placed at the field's top.
                        ControlBottom = Top1 - ListHeight
                    Else
                        ListHeight = ListHeight * ItemHeight + BorderHeight
                    End If
                End If

                lst.SetBounds(ListLeft, ControlBottom, ListWidth, ListHeight)

                'look for the best match in order to select the correct item
                Dim FieldText As String = Me.Text.ToUpper

                For i As Integer = 0 To lst.Items.Count - 1
                    Dim li As AccListBoxItem = lst.Items(i)
                    Dim sText As String = mListItems(li.ItemData).ListValue.ToUpper
                    If sText = FieldText Then
                        ' The whole text is matched without regard to case.
                        lst.SelectedIndex = i
                        Exit For
                    End If
                Next

                lst.Visible = True 'OA script does bring to front so we can leave it here
                lst.BringToFront()
                ' Focus is required so Leave fires and hides the list.
                lst.Focus() 'required so that lost focus event will set this invible

                lst = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Called only from ShowListBox after mListItems is checked. A GUID name keeps several fields
    ''' on one form from clashing.
    ''' </summary>
    Private Sub CreateListBox()
        'Dynamically create Listbox object and populate it with values
        mListBox = New ListBox With {
            .BackColor = SystemColors.Window,
            .BorderStyle = BorderStyle.FixedSingle,
            .Cursor = Cursors.Default,
            .Font = Me.Font,
            .ForeColor = SystemColors.WindowText,
            .ItemHeight = 17,
            .Name = Guid.NewGuid.ToString("N").ToUpper,
            .Sorted = True,
            .Visible = False
        }

        For i As Integer = 0 To mListItems.Count - 1
            If String.IsNullOrWhiteSpace(mListItems(i).Description) Then
                mListBox.Items.Add(New AccListBoxItem(mListItems(i).ListValue, i))
            Else
                ' A description, when present, is shown as "value - description". Picking the item
                ' still sets only ListValue.
                mListBox.Items.Add(New AccListBoxItem(mListItems(i).ListValue & " - " & mListItems(i).Description, i))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the possibly changed key, or 0 to reject it. Zero is also returned when autocomplete
    ''' has already set the text.
    ''' </summary>
    Private Function MyKeyPress(ByVal KeyAscii As Integer) As Integer
        'PURPOSE: Apply Format Specification to keypresses
        'RETURN: Edited character, else zero if not approved
        On Error Resume Next
        Select Case KeyAscii

            Case Is < Keys.Space     'backspace or another control key (Ctrl+C, Ctrl+V, Ctrl+X, Ctrl+Z, Ctrl+A) pressed
                'no problem

            Case Keys.Delete
                'no problem

            Case Else

                Dim mPosition As Integer = Me.SelectionStart

                'if at beginning, no spaces
                If mPosition = 0 AndAlso KeyAscii = Keys.Space Then
                    KeyAscii = 0

                Else

                    Dim cOld As Integer = Me.SelectionLength   '  old = length of selection, if any
                    Dim FieldText As String = Me.Text
                    Dim sKey As String = CStr(Convert.ToChar(KeyAscii))

                    Dim bCapitalize As Boolean

                    'all field text formats: add capitalization if disabled
                    Select Case Me.FieldTextFormat

                        Case Enum_oaTextFormat.eAllCaps

                            'ALL CAPS
                            If Not DisableAutoText Then
                                KeyAscii = AscW(sKey.ToUpper)
                            End If

                        Case Enum_oaTextFormat.eProperCase

                            'Proper Case: Capitalize first letter after non-alpha char
                            If Not DisableAutoText Then
                                If mPosition = 0 Then
                                    bCapitalize = True
                                Else
                                    ' Mid is 1-based, so this is the character just before the
                                    ' caret. For example, "o'" with the caret at 2 gives "'", so
                                    ' the next letter is capitalized, as in O'Neil.
                                    If " -()[].',".Contains(Mid(FieldText, mPosition, 1)) Then
                                        bCapitalize = True
                                    End If
                                End If

                                If bCapitalize Then
                                    KeyAscii = AscW(sKey.ToUpper)
                                Else
                                    KeyAscii = AscW(sKey.ToLower)
                                End If
                            End If

                        Case Enum_oaTextFormat.eLowercase
                            'Lowercase
                            If Not DisableAutoText Then
                                KeyAscii = AscW(sKey.ToLower)
                            End If

                        Case Enum_oaTextFormat.eDollar
                            'Dollar: Allow only mathematic symbols and numbers
                            If Not "0123456789$%,-.*".Contains(sKey) Then
                                KeyAscii = 0
                            End If

                    End Select

                    'autocomplete to ListItems
                    If KeyAscii > 0 AndAlso Not DisableAutoText Then
                        If Not mListItems Is Nothing Then
                            If mListItems.Count > 0 Then

                                'Be sure that we are not editing a string already selected the user
                                'append text if at end of existing text
                                mPosition = Me.SelectionStart
                                cOld = Me.SelectionLength
                                FieldText = Me.Text

                                If FieldText.Length = 0 OrElse FieldText.Length = (mPosition + cOld) Then
                                    'find available selections
                                    Dim sSearch As String = (Convert.ToChar(KeyAscii).ToString.ToUpper)
                                    ' The search is the text before the caret plus the new key, in
                                    ' uppercase. With "SMITHSON" and "SON" selected at 5, typing
                                    ' "h" searches "SMITHH".
                                    If mPosition > 0 Then
                                        If FieldText.Length > mPosition Then
                                            sSearch = FieldText.Substring(0, mPosition).ToUpper & sSearch
                                        Else
                                            sSearch = FieldText.ToUpper & sSearch
                                        End If
                                    End If

                                    Dim iLen As Integer = sSearch.Length

                                    'look for the best match in order to select the correct item
                                    For i As Integer = 0 To mListItems.Count - 1
                                        Dim sText As String = mListItems(i).ListValue.ToUpper
                                        ' The first item in list order wins. The key is consumed
                                        ' and the completed tail is selected, so "S" then "m"
                                        ' shows "Smith" with "ith" selected.
                                        If sText.StartsWith(sSearch) = True Then

                                            KeyAscii = 0
                                            Me.Text = mListItems(i).ListValue
                                            Me.SelectionStart = iLen
                                            Me.SelectionLength = Me.Text.Length

                                            Exit For
                                        End If
                                    Next
                                End If

                            End If
                        End If
                    End If

                    'NOT USER-OVERRIDABLE: Phone number: Auto-insert dash after area code
                    If Me.IsPhoneNumber AndAlso KeyAscii > 0 AndAlso Not DisableAutoText Then
                        ' The dash is added only at exactly three typed characters with the caret
                        ' at the end. "555" then "1" gives "555-1". A key consumed by autocomplete
                        ' never adds it.
                        If Me.SelectionStart = 3 AndAlso Me.SelectionLength = 0 AndAlso Me.Text.Length = 3 AndAlso Convert.ToChar(KeyAscii) <> "-" Then
                            Me.Text = Me.Text & "-"
                            Me.SelectionStart = Me.Text.Length
                        End If
                    End If

                End If

        End Select

        Return KeyAscii

    End Function

    Private Sub rbArrow_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles mArrow.Click
        On Error Resume Next
        If Not mListBox Is Nothing Then
            ' Clicking the arrow while the list is open first fires Leave, which hides the list.
            ' The 100 ms window treats that click as a close instead of reopening.
            If mListBox.Visible = True OrElse dListBoxLeave.AddMilliseconds(100) > Now() Then  'this has been key code to make my listbox handle a click to close on the pushbutton essentualy, otherwise closes here and popens upon listbox click
                Me.Focus()
                mListBox.Visible = False
                Exit Sub
            End If
        End If

        Call ShowListBox()

    End Sub

    Private Sub rbArrow_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mArrow.GotFocus
        RaiseEvent GotFocus(sender, e)
    End Sub

    ''' <summary>
    ''' The arrow is created once inside the text box. The right anchor keeps it at the edge on
    ''' resize, and it is removed once the list is empty or Nothing.
    ''' </summary>
    Private Sub UpdateDropArrow()
        If Not mListItems Is Nothing AndAlso mListItems.Count > 0 Then

            If mArrow Is Nothing Then

                'Add Drop Arrow to Combobox
                Dim cx As Integer = SystemInformation.VerticalScrollBarWidth
                mArrow = New rbDropArrow
                With mArrow
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    .ArrowDirection = rbDropArrow.rbArrowDirection.rbArrowDirection_Down
                    .BorderIsThin = True 'always a thin border because scroll bar arrow is always disabled in this verion
                    .Cursor = Cursors.Arrow
                    .IsDown = False
                    ' For example, Width 150 and a 17-pixel scrollbar give x = 131.
                    .Location = New Point(Me.Width - cx - 2, 1)
                    .Margin = New Padding(0, 0, 1, 0)
                    .MaxArrowWidth = 0
                    .Name = Guid.NewGuid.ToString("N").ToUpper
                    .Size = New Size(cx, Me.Height - 4)
                    .TabIndex = 1
                    ' This keeps the arrow out of the tab order.
                    .TabStop = False
                    .Visible = True
                End With

                Me.Controls.Add(mArrow)
                mArrow.BringToFront()

            End If

        ElseIf Not mArrow Is Nothing Then
            If Me.Controls.Contains(mArrow) Then
                Me.Controls.Remove(mArrow) 'OnCloseForm in vb6
            End If
            mArrow = Nothing

        End If
    End Sub
End Class
End Namespace
