' A composite entry control where Text1 holds the value and Combo1 holds value/description items
' behind it, opened with rbArrow. Picking a list item copies its value into Text1, Up/Down step
' the list selection, and each keystroke is filtered by field type and text format before
' autocompleting against the list. RefreshMe lays out Picture1, Combo1, rbArrow and Text1 and
' hides the list and arrow while there are no items. The setters, item methods and Resize handler
' call RefreshMe after changing anything it depends on, and Text1 and Combo1 events surface as
' Change and GotFocus.
Imports DorvaZa

Namespace QUAVABEX
Public Class rbComboBox
    Event Change(ByVal Sender As Object, ByVal e As System.EventArgs)
    Event GotFocus(ByVal Sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' One list entry. The item value is what gets copied into Text1; the description only affects
    ''' display and matching.
    ''' </summary>
    Private Structure rbComboBoxItemType
        Dim sItem As String
        Dim sDesc As String

        Public Sub New(ByVal _ItemValue As String, ByVal _DescValue As String)
            sItem = _ItemValue
            sDesc = _DescValue
        End Sub
        ''' <summary>
        ''' Combo1 displays items by this text, and MyKeyPress matches typed prefixes against it, so
        ''' a description is searchable too: ("CA","California") shows "CA - California", while a
        ''' blank or whitespace description shows just "CA".
        ''' </summary>
        Public Overrides Function ToString() As String
            If Not String.IsNullOrWhiteSpace(sDesc) Then
                Return sItem & " - " & sDesc
            Else
                Return sItem
            End If
        End Function
        Property ItemValue() As String
            Get
                Return sItem
            End Get
            Set(value As String)
                sItem = value
            End Set
        End Property

        Property DescValue() As String
            Get
                Return sDesc
            End Get
            Set(value As String)
                sDesc = value
            End Set
        End Property
    End Structure


    ''' <summary>
    ''' Cached state. The getter returns this cache rather than reading the child controls.
    ''' </summary>
    Private mbEnabled As Boolean = True
    ''' <summary>
    ''' Chooses between the two layout geometries in RefreshMe.
    ''' </summary>
    Private mbBorderOn As Boolean = False
    Private mFieldType As Constants.Custom.FieldType_Enum = Constants.Custom.FieldType_Enum.TextValue
    Private mFieldTextFormat As Constants.Custom.FieldText_Enum = Constants.Custom.FieldText_Enum.AsTyped
    ''' <summary>
    ''' When set, MyKeyPress skips case conversion, autocomplete and phone dash insertion, but still
    ''' applies the numeric and boolean key filters.
    ''' </summary>
    Private mbDisableAutotext As Boolean
    Private mbIsPhoneNumber As Boolean
    ''' <summary>
    ''' Written only by RefreshMe, so it reads zero until the first layout.
    ''' </summary>
    Private mlMinHeight As Integer

    Property Enabled() As Boolean
        Get
            Enabled = mbEnabled
        End Get
        Set(ByVal NewValue As Boolean)
            On Error Resume Next

            ' Skipping unchanged values avoids a needless relayout.
            If mbEnabled = NewValue Then Exit Property
            mbEnabled = NewValue

            Text1.Enabled = mbEnabled
            Combo1.Enabled = mbEnabled
            RefreshMe()
        End Set
    End Property
    Property BorderOn() As Boolean
        Get
            BorderOn = mbBorderOn
        End Get
        Set(ByVal Newvalue As Boolean)
            On Error Resume Next

            If mbBorderOn = Newvalue Then Exit Property
            mbBorderOn = Newvalue

            RefreshMe()
        End Set
    End Property
    ''' <summary>
    ''' Maps onto Text1. Assigning a different value raises Text1.TextChanged, and so Change, before
    ''' RefreshMe runs.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Text = Text1.Text
        End Get
        Set(ByVal NewValue As String)
            On Error Resume Next

            If Text1.Text = NewValue Then Exit Property
            Text1.Text = NewValue
            RefreshMe()
        End Set
    End Property
    ReadOnly Property MinHeight() As Integer
        Get
            Return mlMinHeight
        End Get
    End Property
    Public Property DisableAutotext() As Boolean
        Get
            Return mbDisableAutotext

        End Get
        Set(value As Boolean)
            On Error Resume Next

            mbDisableAutotext = value
        End Set
    End Property
    Property IsPhoneNumber() As Boolean
        Get
            Return mbIsPhoneNumber

        End Get
        Set(value As Boolean)
            On Error Resume Next

            mbIsPhoneNumber = value
        End Set
    End Property
    Public Property FieldType() As Constants.Custom.FieldType_Enum
        Get
            Return mFieldType
        End Get
        Set(ByVal NewValue As Constants.Custom.FieldType_Enum)
            On Error Resume Next

            mFieldType = NewValue
        End Set
    End Property

    Public Property FieldTextFormat() As Constants.Custom.FieldText_Enum
        Get
            Return mFieldTextFormat
        End Get
        Set(ByVal NewValue As Constants.Custom.FieldText_Enum)
            On Error Resume Next

            mFieldTextFormat = NewValue
        End Set
    End Property
    ''' <summary>
    ''' SelStart, SelLength and SelText all forward straight to Text1's selection.
    ''' </summary>
    Property SelStart() As Integer
        Get
            SelStart = Text1.SelectionStart
        End Get
        Set(ByVal NewValue As Integer)
            On Error Resume Next

            Text1.SelectionStart = NewValue
        End Set
    End Property
    Property SelLength() As Integer
        Get
            SelLength = Text1.SelectionLength
        End Get
        Set(ByVal NewValue As Integer)
            On Error Resume Next

            Text1.SelectionLength = NewValue
        End Set
    End Property
    Property SelText() As String
        Get
            SelText = Text1.SelectedText
        End Get
        Set(ByVal NewValue As String)
            On Error Resume Next

            Text1.SelectedText = NewValue
        End Set
    End Property
    ReadOnly Property ListCount() As Integer
        Get
            Return Combo1.Items.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when a new font was applied. A size of 4 or less means keep the current
    ''' size, so (0, True) on an 8.25pt regular font yields 8.25pt bold, while (10, False) on a 10pt
    ''' regular font changes nothing.
    ''' </summary>
    Function SetFontTo(ByVal iPointSize As Single, ByVal bBold As Boolean, Optional ByVal bDoRefresh As Boolean = True) As Boolean
        On Error Resume Next

        Dim bDoIt As Boolean
        bDoIt = False

        If iPointSize > 4 Then
            If (Me.Font.Size <> iPointSize) Then bDoIt = True
        End If
        If (Me.Font.Bold <> bBold) Then bDoIt = True

        If bDoIt Then
            ' Reached when only boldness differs, so the existing size is reused.
            If iPointSize <= 4 Then iPointSize = Me.Font.Size
            If bBold Then
                Me.Font = New System.Drawing.Font(Me.Font.FontFamily, iPointSize, FontStyle.Bold, GraphicsUnit.Point, 0)
            Else
                Me.Font = New System.Drawing.Font(Me.Font.FontFamily, iPointSize, FontStyle.Regular, GraphicsUnit.Point, 0)
            End If
        End If

        ' Passing bDoRefresh False lets a caller batch several changes and lay out once.
        If bDoIt Then
            If bDoRefresh Then RefreshMe()
        End If


        Return bDoIt

    End Function

    ''' <summary>
    ''' An empty list returns early without relayout; Text1's text is left untouched either way.
    ''' </summary>
    Public Sub Clear()
        On Error Resume Next

        If Combo1.Items.Count <= 0 Then Exit Sub
        Combo1.Items.Clear()
        RefreshMe()
    End Sub
    ''' <summary>
    ''' A negative lIndex appends. Layout is redone only when the count becomes 1, the point where
    ''' RefreshMe switches the list and arrow from hidden to shown.
    ''' </summary>
    Sub AddItem(ByVal sItem As String, Optional ByVal sDesc As String = "", Optional ByVal lIndex As Integer = -1)
        On Error Resume Next
        Dim tItem As rbComboBoxItemType = New rbComboBoxItemType(sItem, sDesc)
        If (lIndex >= 0) Then
            Combo1.Items.Insert(lIndex, tItem)
        Else
            Combo1.Items.Add(tItem)
        End If
        If (Combo1.Items.Count = 1) Then
            RefreshMe()
        End If
    End Sub

    Private Sub Combo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.GotFocus
        RaiseEvent GotFocus(sender, e)
    End Sub
    ''' <summary>
    ''' Copies the chosen item's value, not its description, into Text1 and selects all of it so the
    ''' next keystroke replaces it. Setting SelectedIndex to -1 also fires this handler, and the
    ''' range check makes that a no-op.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim cb As ComboBox

        On Error GoTo FormError

        cb = Combo1
        If (cb.SelectedIndex >= 0) AndAlso (cb.SelectedIndex < cb.Items.Count) Then
            ' SelectedItem is an Object, so this unboxes a copy of the stored structure.
            Dim tItem As rbComboBoxItemType = Combo1.SelectedItem
            Dim sValue As String
            sValue = tItem.ItemValue

            Text1.Text = sValue
            Text1.SelectionStart = 0
            Text1.SelectionLength = sValue.Length
            Text1.Focus()

        End If
        cb = Nothing

FormExit:
        On Error Resume Next
        Exit Sub
' Any error skips the remaining steps and leaves quietly.
FormError:
        Resume FormExit
    End Sub
    ''' <summary>
    ''' Focus goes to Text1 first so typing after the list opens lands in the text box.
    ''' </summary>
    Private Sub rbArrow_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rbArrow.Click

        On Error Resume Next
        Text1.Focus()
        DropDown()

    End Sub
    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.GotFocus
        RaiseEvent GotFocus(sender, e)
    End Sub
    ''' <summary>
    ''' Strips line breaks: Environment.NewLine first so a CRLF pair goes as a unit, then any lone
    ''' CR or LF. Each assignment re-enters this handler, which raises Change itself, so one edit
    ''' can raise Change more than once.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        If Text1.Text.Contains(System.Environment.NewLine) Then
            Text1.Text = Text1.Text.Replace(System.Environment.NewLine, "")
        End If
        If Text1.Text.Contains(vbCr) Then
            Text1.Text = Text1.Text.Replace(vbCr, "")
        End If
        If Text1.Text.Contains(vbLf) Then
            Text1.Text = Text1.Text.Replace(vbLf, "")
        End If

        RaiseEvent Change(Me, Nothing)

    End Sub
    ''' <summary>
    ''' Up and Down move Combo1's selection by one, and SelectedIndexChanged then fills Text1. Up
    ''' from index 0 gives -1, which clears the selection without touching the text; out-of-range
    ''' indexes raise an error that jumps to the exit.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error GoTo Err_Renamed
        Dim bResetShift As Boolean

        bResetShift = False

        If eventArgs.KeyCode = System.Windows.Forms.Keys.Up Then
            bResetShift = True
            Combo1.SelectedIndex = Combo1.SelectedIndex - 1

        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
            bResetShift = True
            Combo1.SelectedIndex = Combo1.SelectedIndex + 1

        End If

        ' Marks the arrow keys handled so the text box does not also act on them.
        eventArgs.SuppressKeyPress = bResetShift

ExitHere:
        On Error Resume Next
        Exit Sub
Err_Renamed:
        Resume ExitHere

    End Sub
    ''' <summary>
    ''' Enter is swapped for a Tab character and bare line feeds are dropped. Every other key goes
    ''' through MyKeyPress, where a zero result discards it and anything else replaces the typed
    ''' character.
    ''' </summary>
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            e.KeyChar = vbTab
        ElseIf e.KeyChar = vbLf Then
            e.Handled = True
        Else
            Dim KeyAscii As Integer = AscW(e.KeyChar)
            KeyAscii = MyKeyPress(KeyAscii)
            If KeyAscii = 0 Then
                e.Handled = True
            Else
                e.KeyChar = ChrW(KeyAscii)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Combo1's list; the combo sits under Text1 and the arrow, so mostly just the list
    ''' shows.
    ''' </summary>
    Sub DropDown()
        On Error Resume Next
        Combo1.DroppedDown = True

    End Sub

    ''' <summary>
    ''' Lays out the children from ClientRectangle. With a 120x24 client and a 17-wide arrow, border
    ''' on puts Picture1 at the client area, the arrow at (101,2) 20 high and Text1 at (3,3) 114x19,
    ''' or 97 wide with items. Border off puts Picture1 at (-2,-2) 124x28, the arrow at (103,0) 24
    ''' high and Text1 at (1,1) 118x22, or 101 wide with items.
    ''' </summary>
    Sub RefreshMe()
        On Error Resume Next
        Dim l As Integer
        Dim T As Integer
        Dim W As Integer
        Dim H As Integer

        Dim Warrow As Integer
        Dim Harrow As Integer

        Dim lArrowTOffset As Integer
        Dim lPic1TextW As Integer

        Dim lText1W As Integer
        Dim lText1H As Integer

        Dim lText1TOffset As Integer
        Dim lText1LOffset As Integer


        'set font of combo and text boxes
        Combo1.Font = Me.Font
        Text1.Font = Me.Font


        If (mbBorderOn) Then
            l = 0
            T = 0
            W = Me.ClientRectangle.Width
            H = Me.ClientRectangle.Height

            ' The combo's own height sets the reported minimum, less 4 when borderless.
            mlMinHeight = Combo1.Height

            Warrow = rbArrow.Width
            Harrow = Me.ClientRectangle.Height - 4

            lPic1TextW = Me.ClientRectangle.Width - Warrow - 2

            lArrowTOffset = 2

            lText1W = Me.ClientRectangle.Width - 6
            lText1H = Me.ClientRectangle.Height - 5
            lText1TOffset = 3
            lText1LOffset = 3

        Else
            l = -2
            T = -2
            W = Me.ClientRectangle.Width + 4
            H = Me.ClientRectangle.Height + 4

            mlMinHeight = Combo1.Height - 4

            Warrow = rbArrow.Width
            Harrow = Me.ClientRectangle.Height

            lPic1TextW = Me.ClientRectangle.Width - Warrow

            lArrowTOffset = 0
            lText1W = Me.ClientRectangle.Width - 2
            lText1H = Me.ClientRectangle.Height - 2
            lText1TOffset = 1
            lText1LOffset = 1

        End If

        Picture1.SetBounds(l, T, W, H)
        ' Height is left out of BoundsSpecified, so the combo keeps its own height.
        Combo1.SetBounds(0, 0, Me.ClientRectangle.Width, 0, BoundsSpecified.X Or BoundsSpecified.Y Or BoundsSpecified.Width)
        ' Z-order matters: the combo goes to the back and Text1 and the arrow come to the front to
        ' cover it.
        Combo1.SendToBack()

        rbArrow.SetBounds(lPic1TextW, lArrowTOffset, Warrow, Harrow)
        ' The list and arrow show only when there are items, and Text1 then gives up the arrow's
        ' width.
        If (Combo1.Items.Count > 0) Then
            Combo1.Visible = True
            rbArrow.Visible = True
            lText1W = lText1W - Warrow
        Else
            Combo1.Visible = False
            rbArrow.Visible = False
        End If

        Text1.SetBounds(lText1LOffset, lText1TOffset, lText1W, lText1H)

        Text1.BringToFront()
        rbArrow.BringToFront()

    End Sub


    ''' <summary>
    ''' Every resize relays out the children.
    ''' </summary>
    Private Sub rbComboBox_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        RefreshMe()

    End Sub
    ''' <summary>
    ''' Returns the key code to insert, or 0 to discard it. Backspace and "." bypass every check, so
    ''' "." gets through even in integer fields and never triggers autocomplete.
    ''' </summary>
    Private Function MyKeyPress(ByVal KeyAscii As Integer) As Integer
        Const sValidNumberChars As String = "0123456789-."

        Const sValidUnsignedNumberChars As String = "0123456789"
        Const sValidSignedNumberChars As String = "0123456789-"
        Const sValidCurrencyChars As String = "0123456789-.$"
        Dim sChar As String

        Dim i As Integer
        Dim sSoFar As String
        sSoFar = ""

        Dim lStart, lLen As Integer
        Dim sCurrText As String

        On Error Resume Next

        sChar = ""
        'now let's check
        Select Case KeyAscii
            Case Asc(vbBack) ' backup char
                'allow it
            Case Asc(".")
                'allow it
            Case Else
                'get the current cursor/selection positions
                lStart = Text1.SelectionStart
                lLen = Text1.SelectionLength
                'get the entire text in the box
                sCurrText = Text1.Text


                ' Rejects a space at position 0, including when a selection starts there.
                If (lStart = 0) AndAlso (KeyAscii = Asc(" ")) Then
                    'don't allow 1st char to be space
                    KeyAscii = 0
                Else
                    sChar = Convert.ToChar(KeyAscii)


                    Select Case mFieldType
                        Case Constants.Custom.FieldType_Enum.TextValue
                            Select Case mFieldTextFormat
                                Case Constants.Custom.FieldText_Enum.FirstCaps
                                    ' Special case for names...
                                    '      The first letter in every word is capitalized

                                    ' Simple rules:
                                    '     If this is the first character, cap it
                                    '     Else If the previous was a space or a valid separator char,
                                    '             then cap it
                                    '    Otherwise, downcase it
                                    If (Not mbDisableAutotext) Then
                                        Dim bCap As Boolean
                                        bCap = False
                                        ' Mid is 1-based, so position lStart is the character just
                                        ' before the caret. In "mary " with the caret at 5 that is
                                        ' the space, so a typed "a" becomes "A".
                                        If (lStart = 0) Then
                                            ' first char
                                            bCap = True
                                        ElseIf " -()[].',".Contains(Mid(sCurrText, lStart, 1)) Then
                                            bCap = True
                                        End If
                                        If bCap Then
                                            KeyAscii = AscW(sChar.ToUpper())
                                        Else
                                            KeyAscii = AscW(sChar.ToLower())
                                        End If

                                    End If
                                Case Constants.Custom.FieldText_Enum.AllCaps
                                    If (Not mbDisableAutotext) Then
                                        KeyAscii = AscW(sChar.ToUpper())
                                    End If
                                Case Constants.Custom.FieldText_Enum.LowerCase
                                    If (Not mbDisableAutotext) Then
                                        KeyAscii = AscW(sChar.ToLower())
                                    End If
                                ' Numeric text format accepts digits and $%,-.; other keys are
                                ' dropped.
                                Case Constants.Custom.FieldText_Enum.Numeric
                                    ' dont allow any wacky symbols or characters other then numbers and $%,-.
                                    If ("0123456789$%,-.".Contains(sChar)) Then
                                        ' all is good, keep it
                                    Else
                                        ' allow none below..
                                        KeyAscii = 0
                                    End If
                            End Select

                        Case Constants.Custom.FieldType_Enum.FloatValue

                            If (sValidNumberChars.Contains(sChar)) Then
                                ' all is good, keep it
                            Else
                                ' allow none below..
                                KeyAscii = 0
                            End If

                        Case Constants.Custom.FieldType_Enum.IntValue

                            If (sValidSignedNumberChars.Contains(sChar)) Then
                                ' all is good, keep it
                            Else
                                ' allow none below..
                                KeyAscii = 0
                            End If

                        Case Constants.Custom.FieldType_Enum.PosIntValue

                            If (sValidUnsignedNumberChars.Contains(sChar)) Then
                                ' all is good, keep it
                            Else
                                ' allow none below..
                                KeyAscii = 0
                            End If

                        Case Constants.Custom.FieldType_Enum.CurrencyValue
                            If (sValidCurrencyChars.Contains(sChar)) Then

                            Else
                                KeyAscii = 0
                            End If

                        ' Boolean fields take no typing: t or T replaces the whole text with
                        ' "True", f or F with "False", and every key is discarded.
                        Case Constants.Custom.FieldType_Enum.BooleanValue

                            If ("tT".Contains(sChar)) Then
                                Text1.Text = "True"
                            ElseIf "fF".Contains(sChar) Then
                                Text1.Text = "False"
                            End If
                            KeyAscii = 0

                        ' Date and time field types apply no key filter.
                        Case Constants.Custom.FieldType_Enum.DateValue

                        Case Constants.Custom.FieldType_Enum.TimeValue

                        Case Constants.Custom.FieldType_Enum.DateTimeValue

                    End Select

                    ' Autocomplete runs only for a key that survived filtering, with autotext
                    ' enabled and a non-empty list.
                    If (KeyAscii > 0) AndAlso (Not mbDisableAutotext) Then
                        'now select item in combo if exists
                        If (Combo1.Items.Count > 0) Then
                            'get the current cursor/selection positions
                            lStart = Text1.SelectionStart
                            lLen = Text1.SelectionLength
                            'get the entire text in the box
                            sCurrText = Text1.Text

                            ' You only want to autocomplete if you are adding to
                            ' the END of the current entry. Otherwise, this causes
                            ' the rest of the current returning string to "Die"
                            If (sCurrText.Length = 0) OrElse _
                                (sCurrText.Length = (lStart + lLen)) Then

                                ' The prefix is the text before the caret plus the new key,
                                ' uppercased: "Bo" with the caret at 2 and key "s" gives "BOS".
                                sSoFar = (Convert.ToChar(KeyAscii)).ToString()
                                sSoFar = sSoFar.ToUpper()
                                If (lStart > 0) Then
                                    If (sCurrText.Length > lStart) Then
                                        sSoFar = sCurrText.Substring(0, lStart).ToUpper() & sSoFar
                                    Else
                                        sSoFar = sCurrText.ToUpper() & sSoFar
                                    End If
                                End If

                                ' now go thru all items, and find 1st item that
                                ' begins with the so-far string
                                For i = 0 To (Combo1.Items.Count - 1)
                                    ' Case-insensitive match against each item's display text; the
                                    ' first match wins.
                                    If Combo1.Items(i).ToString().ToUpper().StartsWith(sSoFar) Then
                                        ' found it
                                        KeyAscii = 0

                                        ' Clearing the index first makes SelectedIndexChanged fire
                                        ' even when item i was already selected, so Text1 is
                                        ' always rewritten. The key is consumed because that value
                                        ' already holds it.
                                        Combo1.SelectedIndex = -1
                                        Combo1.SelectedIndex = i

                                        ' Highlights the completed tail: typing "b" against
                                        ' "Boston" leaves "oston" selected, so the next key
                                        ' overwrites it.
                                        Text1.SelectionStart = sSoFar.Length()
                                        Text1.SelectionLength = Text1.Text.Length()
                                        Exit For
                                    End If
                                Next i
                            End If
                        End If
                    End If

                    ' For phone numbers, a non-dash key typed at the end of exactly three
                    ' characters first appends "-", so "555" plus "1" becomes "555-1". The caret
                    ' is moved to the end because replacing Text1.Text resets it.
                    If mbIsPhoneNumber AndAlso KeyAscii > 0 AndAlso Not mbDisableAutotext Then
                        If Text1.SelectionStart = 3 AndAlso Text1.SelectionLength = 0 AndAlso Text1.Text.Length = 3 AndAlso
                            Convert.ToChar(KeyAscii) <> "-" Then
                            Text1.Text = Text1.Text & "-"
                            Text1.SelectionStart = Text1.Text.Length
                        End If
                    End If
                End If
        End Select

        ' The possibly changed or zeroed key code goes back to Text1_KeyPress.
        MyKeyPress = KeyAscii

    End Function
End Class
End Namespace
