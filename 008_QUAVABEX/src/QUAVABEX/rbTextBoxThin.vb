' A thin bordered text entry control that wraps the inner TextBox Text1. It passes Text1's focus,
' change and key events on as its own events, and exposes Text1's text and selection through
' pass-through properties. Each typed character goes from Text1_KeyPress through MyKeyPress, which
' filters or recases it by FieldType, FieldTextFormat and the phone flags; a result of 0 drops the
' key. Text1_TextChanged strips line breaks so the value stays on one line. At run time, Enabled
' and Locked are only stored until the first Paint sets mbShowEventTriggered, after which
' ShowControls copies them onto Text1; Paint also draws a sunken one-pixel border.
#Region " Imports "
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports DorvaZa.Constants.Custom
#End Region

Namespace QUAVABEX
'-------------------------------------------------------------------------------
' rbTextBoxThin
'-------------------------------------------------------------------------------
Partial Public Class rbTextBoxThin
	Inherits rbControlBase

	'-------------------------------------------------------------------------------
	' EVENTS
	'-------------------------------------------------------------------------------
	Public Shadows Event GotFocus(ByVal Sender As System.Object, ByVal e As System.EventArgs)
	''' <summary>
	''' Raised with this control as sender after Text1's text changes and its line breaks have been
	''' removed.
	''' </summary>
	Public Shadows Event Change(ByVal Sender As System.Object, ByVal e As System.EventArgs)

	Public Event CBKeyDown(ByVal Sender As System.Object, ByVal e As CBKeyDownEventArgs)
	<ProgId("CBKeyDownEventArgs_NET.CBKeyDownEventArgs")> Public NotInheritable Class CBKeyDownEventArgs
		Inherits System.EventArgs
		''' <summary>
		''' Key code as received in Text1_KeyDown, including the Up and Down keys that handler
		''' suppresses.
		''' </summary>
		Public KeyCode As Keys
		Public Sub New(ByVal KeyCode As Keys)
			Me.KeyCode = KeyCode
		End Sub
	End Class

	Public Event CBKeyUp(ByVal Sender As System.Object, ByVal e As CBKeyUpEventArgs)
	<ProgId("CBKeyUpEventArgs_NET.CBKeyUpEventArgs")> Public NotInheritable Class CBKeyUpEventArgs
		Inherits System.EventArgs
		Public KeyCode As Keys
		Public Sub New(ByVal KeyCode As Keys)
			Me.KeyCode = KeyCode
		End Sub
	End Class

	Public Event CBKeyPress(ByVal Sender As System.Object, ByVal e As CBKeyPressEventArgs)
	<ProgId("CBKeyPressEventArgs_NET.CBKeyPressEventArgs")> Public NotInheritable Class CBKeyPressEventArgs
		Inherits System.EventArgs
		''' <summary>
		''' Holds the character code after MyKeyPress has filtered or recased it, so it can differ
		''' from the key pressed; rejected keys, Enter and line feed raise no CBKeyPress at all.
		''' </summary>
		Public KeyAscii As Integer
		Public Sub New(ByVal KeyAscii As Integer)
			Me.KeyAscii = KeyAscii
		End Sub
	End Class

	'-------------------------------------------------------------------------------
	' PRIVATE VARIABLES
	'-------------------------------------------------------------------------------
	Private msDefaultValue As String = ""
	Private mbEnabled As Boolean = True
	Private mbLocked As Boolean = False
	Private mFieldID As String = ""
	Private mFieldKey As String = ""
	Private mFieldType As FieldType_Enum = 0
	Private mFieldTextFormat As FieldText_Enum = 0
	''' <summary>
	''' When true, MyKeyPress skips the case conversions and the automatic phone dash, but the
	''' character filters for numeric, float, integer, currency and Boolean fields still apply.
	''' </summary>
	Private mbDisableAutotext As Boolean = False
	''' <summary>
	''' Lets Numeric text fields accept a space, and enables the dash that MyKeyPress inserts after
	''' the third character.
	''' </summary>
	Private mbIsPhoneNumber As Boolean = False
	Private mbIsNonUSPhoneNumber As Boolean = False
	Private mbCanEdit As Boolean = False
	''' <summary>
	''' False until the first Paint; while it is false at run time, ShowControls returns early, so
	''' Enabled and Locked set before the control is first drawn are held until myUserControlShow
	''' applies them.
	''' </summary>
	Private mbShowEventTriggered As Boolean
	Private mIndex As Integer

	'-------------------------------------------------------------------------------
	' CONTROL VARIABLE
	'-------------------------------------------------------------------------------
	Public Property Index() As Integer
		Get
			Return mIndex
		End Get
		Set(ByVal Value As Integer)
			mIndex = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' DEFAULT
	'-------------------------------------------------------------------------------
	Public Property DefaultValue() As String
		Get
			Return msDefaultValue
		End Get
		Set(ByVal Value As String)
			msDefaultValue = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' ENABLED
	'-------------------------------------------------------------------------------
	Public Property Enabled() As Boolean
		Get
			Return mbEnabled
		End Get
		Set(ByVal Value As Boolean)
			' Only a real change calls ShowControls, which before the first paint just leaves the
			' stored value for later.
			If mbEnabled <> Value Then
				mbEnabled = Value
				ShowControls()
			End If
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' LOCKED
	'-------------------------------------------------------------------------------
	Public Shadows Property Locked() As Boolean
		Get
			Return mbLocked
		End Get
		Set(ByVal Value As Boolean)
			If mbLocked <> Value Then
				mbLocked = Value
				ShowControls()
			End If
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' TEXT
	'-------------------------------------------------------------------------------
	Public Overrides Property Text() As String
		Get
			Return Text1.Text
		End Get
		Set(ByVal Value As String)
			' Assigns only when the value differs, so re-setting the same text never reaches Text1
			' and cannot run Text1_TextChanged.
			If Text1.Text <> Value Then
				Text1.Text = Value
			End If
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' DISABLE AUTOTEXT
	'-------------------------------------------------------------------------------
	Public Property DisableAutotext() As Boolean
		Get
			Return mbDisableAutotext
		End Get
		Set(ByVal Value As Boolean)
			mbDisableAutotext = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' IS PHONE NUMBER
	'-------------------------------------------------------------------------------
	Public Property IsPhoneNumber() As Boolean
		Get
			Return mbIsPhoneNumber
		End Get
		Set(ByVal Value As Boolean)
			mbIsPhoneNumber = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' IS NON US PHONE NUMBER
	'-------------------------------------------------------------------------------
	Public Property IsNonUSPhoneNumber() As Boolean
		Get
			Return mbIsNonUSPhoneNumber
		End Get
		Set(ByVal Value As Boolean)
			mbIsNonUSPhoneNumber = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' CAN EDIT
	'-------------------------------------------------------------------------------
	Public Property CanEdit() As Boolean
		Get
			Return mbCanEdit
		End Get
		Set(ByVal Value As Boolean)
			mbCanEdit = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' FIELD ID
	'-------------------------------------------------------------------------------
	Public Property FieldID() As String
		Get
			Return mFieldID
		End Get
		Set(ByVal Value As String)
			mFieldID = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' FIELD KEY
	'-------------------------------------------------------------------------------
	Public Property FieldKey() As String
		Get
			Return mFieldKey
		End Get
		Set(ByVal Value As String)
			mFieldKey = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' FIELD TYPE
	'-------------------------------------------------------------------------------
	Public Property FieldType() As DorvaZa.Constants.Custom.FieldType_Enum
		Get
			Return mFieldType
		End Get
		Set(ByVal Value As DorvaZa.Constants.Custom.FieldType_Enum)
			mFieldType = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' FIELD TEXT FORMAT
	'-------------------------------------------------------------------------------
	Public Property FieldTextFormat() As DorvaZa.Constants.Custom.FieldText_Enum
		Get
			Return mFieldTextFormat
		End Get
		Set(ByVal Value As DorvaZa.Constants.Custom.FieldText_Enum)
			mFieldTextFormat = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' SELSTART
	'-------------------------------------------------------------------------------
	Public Property SelStart() As Integer
		Get
			Return Text1.SelectionStart
		End Get
		Set(ByVal Value As Integer)
			' TextBox throws for a negative start; On Error Resume Next drops the error and leaves
			' the selection as it was.
			On Error Resume Next
			Text1.SelectionStart = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' SELLENGTH
	'-------------------------------------------------------------------------------
	Public Property SelLength() As Integer
		Get
			Return Text1.SelectionLength
		End Get
		Set(ByVal Value As Integer)
			On Error Resume Next
			Text1.SelectionLength = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' SELECTED TEXT
	'-------------------------------------------------------------------------------
	Public Property SelText() As String
		Get
			Return Text1.SelectedText
		End Get
		Set(ByVal Value As String)
			' Replacing the selection changes Text1's text, so Text1_TextChanged runs and removes
			' any line breaks in the inserted string.
			On Error Resume Next
			Text1.SelectedText = Value
		End Set
	End Property

	'-------------------------------------------------------------------------------
	' EVENT HANDLERS
	'-------------------------------------------------------------------------------
	' GOT FOCUS
	'-------------------------------------------------------------------------------
	Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.GotFocus
		RaiseEvent GotFocus(sender, e)

	End Sub

	'-------------------------------------------------------------------------------
	' TEXT CHANGED
	'-------------------------------------------------------------------------------
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' Assigning Text1.Text below re-enters this handler, so a change that carried line breaks
        ' also raises Change from the nested call.
        On Error Resume Next

        ' Full CR LF pairs go first and then any stray CR or LF, so "a" CR LF "b" and "a" LF "b"
        ' both become "ab".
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

	'-------------------------------------------------------------------------------
	' ENTER
	'-------------------------------------------------------------------------------
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next ' TEXTBOX MAY NOT BE VISIBLE
		' Selects the whole text on entry only when nothing is selected yet, so a selection set
		' through SelStart and SelLength before focusing is kept.
		If Text1.SelectionLength = 0 Then
			Text1.SelectionStart = 0
			Text1.SelectionLength = Text1.Text.Length
		End If
	End Sub

	'-------------------------------------------------------------------------------
	' KEY DOWN
	'-------------------------------------------------------------------------------
	Private Sub Text1_KeyDown(ByVal Sender As Object, ByVal e As KeyEventArgs) Handles Text1.KeyDown
		On Error GoTo Text1_KeyDown_Error
		Dim SuppressKeyPress As Boolean = False
		If e.KeyCode = Keys.Up Then
			' The user pressed up arrow
			SuppressKeyPress = True
		ElseIf e.KeyCode = Keys.Down Then
			' The user pressed the down arrow
			SuppressKeyPress = True
		End If
		' Suppressing Up and Down keeps Text1 from moving the caret for them and stops any
		' KeyPress for them.
		e.SuppressKeyPress = SuppressKeyPress
		' Raised for every key, the suppressed arrows included; an error thrown by a subscriber
		' jumps to the handler below, which resumes at the exit and leaves quietly.
		RaiseEvent CBKeyDown(Me, New CBKeyDownEventArgs(e.KeyCode))
Text1_KeyDown_Resume_Next:
		On Error Resume Next
		Exit Sub
Text1_KeyDown_Error:
		Resume Text1_KeyDown_Resume_Next

	End Sub

	'-------------------------------------------------------------------------------
	' KEY UP
	'-------------------------------------------------------------------------------
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		On Error Resume Next
		RaiseEvent CBKeyUp(Me, New CBKeyUpEventArgs(eventArgs.KeyCode))

	End Sub

	'-------------------------------------------------------------------------------
	' KEY PRESS
	'-------------------------------------------------------------------------------
	Private Sub Text1_KeyPress(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles Text1.KeyPress
		On Error Resume Next
		If e.KeyChar = vbCr Then
			' ALREADY HANDLED BY UserControl_KeyPress SO ADDED DO THIS HERE FOR MEMO FIELDS
			e.KeyChar = vbTab
		ElseIf e.KeyChar = vbLf Then
			' A bare line feed is swallowed so it never reaches the text.
			e.Handled = True
		Else
			Dim KeyAscii As Integer
			KeyAscii = AscW(e.KeyChar)
			KeyAscii = MyKeyPress(KeyAscii)
			' A result of 0 means the key is rejected: it is marked handled and no CBKeyPress is
			' raised. Otherwise the possibly recased character replaces the typed one, so "a"
			' typed in an AllCaps field enters as "A".
			If KeyAscii = 0 Then
				e.Handled = True
			Else
				e.KeyChar = ChrW(KeyAscii)
				RaiseEvent CBKeyPress(Me, New CBKeyPressEventArgs(KeyAscii))
			End If
		End If
	End Sub

	'-------------------------------------------------------------------------------
	' SHOW CONTROLS
	'-------------------------------------------------------------------------------
	Private Sub ShowControls()
		On Error Resume Next
		' In design mode the properties apply at once; at run time they wait until the first Paint
		' has set mbShowEventTriggered.
		If Not Me.DesignMode Then
			If Not mbShowEventTriggered Then Exit Sub
		End If

		' Locked maps to ReadOnly, which still lets Text1 take focus and selection, while Enabled
		' false disables Text1 outright.
		Text1.Enabled = mbEnabled
		Text1.ReadOnly = mbLocked
	End Sub

	'-------------------------------------------------------------------------------
	' rbUserControlBaseThin CONTROLS
	'-------------------------------------------------------------------------------
	' GOT FOCUS
	'-------------------------------------------------------------------------------
	Private Sub rbTextBoxThin_GotFocus2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus ' THIS IS THE UC GOTFOCUS EVENT
		On Error Resume Next
		' Me.GotFocus here binds to the Shadows GotFocus event declared above, which
		' Text1_GotFocus raises; the base Control focus event is taken by the next handler. Both
		' forward focus into Text1.
		Text1.Focus()
	End Sub

    Private Sub rbTextBoxThin_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus
		On Error Resume Next
		Text1.Focus()
	End Sub

	'-------------------------------------------------------------------------------
	' PAINT
	'-------------------------------------------------------------------------------
    Private Sub rbTextBoxThin_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next
        ' myUserControlShow runs before drawing, so the first paint pushes pending Enabled and
        ' Locked values onto Text1; later paints find the flag already set.
        myUserControlShow()
        myPaint()

    End Sub

    Private Sub myPaint()
        On Error Resume Next

        ' CUSTOM PAINT
        Dim ctrlWidth As Integer
        Dim ctrlHeight As Integer

        ' The right and bottom edges sit on the last pixel column and row, so a 100 x 20 client
        ' area gives ctrlWidth 99 and ctrlHeight 19.
        ctrlWidth = Me.ClientRectangle.Width - 1
        ctrlHeight = Me.ClientRectangle.Height - 1

        ' Dark top and left edges with light bottom and right edges give a sunken look; the right
        ' edge runs to ctrlHeight + 1, one row past the bottom edge.
        Me.DrawLine(0, 0, 0, ctrlHeight, System.Drawing.SystemColors.ControlDark)
        Me.DrawLine(0, 0, ctrlWidth, 0, System.Drawing.SystemColors.ControlDark)
        Me.DrawLine(0, ctrlHeight, ctrlWidth, ctrlHeight, System.Drawing.SystemColors.ControlLightLight)
        Me.DrawLine(ctrlWidth, 0, ctrlWidth, ctrlHeight + 1, System.Drawing.SystemColors.ControlLightLight)
    End Sub


    '-------------------------------------------------------------------------------
    ' RESIZE
    '-------------------------------------------------------------------------------
    Private Sub rbTextBoxThin_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		On Error Resume Next
		' Resizing only reapplies Enabled and Locked through ShowControls once the first paint has
		' happened; nothing here depends on size.
		If mbShowEventTriggered Then ShowControls()
	End Sub

	'-------------------------------------------------------------------------------
	' USER CONTROL SHOW
	'-------------------------------------------------------------------------------
	Private Sub myUserControlShow()
		On Error Resume Next
		' Runs its body once per control instance, on the first Paint.
		If Not mbShowEventTriggered Then
			mbShowEventTriggered = True
			ShowControls()
		End If
	End Sub

	'-------------------------------------------------------------------------------
	' MY PRIVATE KEY PRESS
	'-------------------------------------------------------------------------------
	Private Function MyKeyPress(ByVal KeyAscii As Integer) As Integer
		' Returns the code to insert, a changed code, or 0 to reject the key, and Text1_KeyPress
		' applies the result. It reads the caret and text before the key lands, and for Boolean
		' fields and the phone dash it writes Text1 directly.
		On Error Resume Next
		Select Case KeyAscii
			' Backspace and the other control characters, such as Ctrl+C, Ctrl+V, Ctrl+X, Ctrl+Z and
			' Ctrl+A, pass unchanged for every field type.
			Case Is < CInt(Keys.Space)
			Case Else
				Dim mySelStart As Integer = Text1.SelectionStart
				' A space with the caret at position 0 is rejected for every field type, even when
				' a selection starting at 0 would be replaced.
				If mySelStart = 0 AndAlso KeyAscii = 32 Then
					KeyAscii = 0
				Else
					Dim mySelLength As Integer = Text1.SelectionLength
					Dim bIsCursorAtBegOfWord As Boolean
					Dim sText As String = Text1.Text
					Dim KeyChar As String = Convert.ToChar(KeyAscii)

					Select Case mFieldType
						Case FieldType_Enum.TextValue
							Select Case mFieldTextFormat
								Case FieldText_Enum.AllCaps
									If Not mbDisableAutotext Then
										KeyAscii = AscW(KeyChar.ToUpper)
									End If
								Case FieldText_Enum.FirstCaps
									If Not mbDisableAutotext Then
										bIsCursorAtBegOfWord = False
										' Mid is 1-based, so Mid(sText, mySelStart, 1) reads the
										' character just left of the caret. In "ab cd" with the
										' caret at 3 it returns the space and the next letter is
										' uppercased; after any other character the letter is
										' forced to lowercase, so typing "McD" gives "Mcd".
										If mySelStart = 0 Then
											bIsCursorAtBegOfWord = True
										ElseIf " -()[].',".Contains(Mid(sText, mySelStart, 1)) Then
											bIsCursorAtBegOfWord = True
										End If
										If bIsCursorAtBegOfWord Then
											KeyAscii = AscW(KeyChar.ToUpper)
										Else
											KeyAscii = AscW(KeyChar.ToLower)
										End If
									End If
								Case FieldText_Enum.LowerCase
									If Not mbDisableAutotext Then
										KeyAscii = AscW(KeyChar.ToLower)
									End If
								Case FieldText_Enum.Numeric
									' Numeric text accepts digits and $ % , - . *, and also a
									' space when IsPhoneNumber is set; every other printable key
									' returns 0.
									If "0123456789$%,-.*".Contains(KeyChar) Then
										' DO NOTHING
									ElseIf mbIsPhoneNumber Then
										If KeyChar <> " " Then
											KeyAscii = 0
										End If
									Else
										KeyAscii = 0
									End If
							End Select
						Case FieldType_Enum.FloatValue
							' Float fields take digits, minus and a point, checked one character
							' at a time.
							If "0123456789-.".Contains(KeyChar) Then
								' DO NOTHING
							Else
								KeyAscii = 0
							End If
						Case FieldType_Enum.IntValue
							' Integer fields take digits only, so a minus sign cannot be typed
							' there.
							If "0123456789".Contains(KeyChar) Then
								' DO NOTHING
							Else
								KeyAscii = 0
							End If
						' Alphanumeric (only digits and a dash) has no member in DorvaZa's
						' FieldType_Enum, so no field gets that filter.
						Case FieldType_Enum.CurrencyValue
							' Currency fields take digits, minus, a point and a dollar sign.
							If "0123456789-.$".Contains(KeyChar) Then
								' DO NOTHING
							Else
								KeyAscii = 0
							End If
						Case FieldType_Enum.BooleanValue
							' Boolean fields never take typed characters. A "t" or "T" replaces
							' the whole text with "True", an "f" or "F" with "False", and every
							' key, those included, returns 0.
							If "tT".Contains(KeyChar) Then
								Text1.Text = "True"
							ElseIf "fF".Contains(KeyChar) Then
								Text1.Text = "False"
							End If
							KeyAscii = 0
						' Date and time fields pass keys unchanged apart from the leading-space
						' rule above.
						Case FieldType_Enum.DateValue
							' DO NOTHING
						Case FieldType_Enum.TimeValue
							' DO NOTHING
						' E-mail has no member in DorvaZa's FieldType_Enum; like any type not
						' listed, it takes keys unchanged.
					End Select

					' Applies to any field type. For a US phone with autotext on, a key other than
					' "-", typed when the text is exactly three characters with the caret at its
					' end and no selection, first appends "-" and moves the caret past it. The key
					' then lands after the dash, so "555" plus "1" becomes "555-1".
					If mbIsPhoneNumber Then
						If KeyAscii > 0 Then
							If Not mbDisableAutotext Then
								If Not mbIsNonUSPhoneNumber Then
									If Text1.SelectionStart = 3 Then
										If Text1.SelectionLength = 0 Then
											If Text1.Text.Length = 3 Then
												If Convert.ToChar(KeyAscii) <> "-" Then
													Text1.Text = Text1.Text & "-"
													Text1.SelectionStart = Text1.Text.Length
												End If
											End If
										End If
									End If
								End If
							End If
						End If
					End If
				End If
		End Select
		' Control characters below space reach here with their code unchanged.
		MyKeyPress = KeyAscii

	End Function

End Class '[rbTextBoxThin]
End Namespace '[QUAVABEX]
'-------------------------------------------------------------------------------
