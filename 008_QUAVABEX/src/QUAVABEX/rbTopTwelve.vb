' Shows twelve label/value text box pairs in a two-column, six-row grid and lets the host load,
' clear and read each field by index. SetTop12 fills a pair, stores the field id in the label's
' Tag and keeps a copy of the value in msValue. DisableTop12 blanks a pair and hides its value
' box. GetTop12 reads a pair back and reports whether the value differs from that stored copy. The
' Enter handlers on the value boxes record lActiveIndex, which SetLastFocus and both InsertText
' routines use to find their target box. Refresh sizes every box to the client area, and each
' TextChanged handler shows a vertical scroll bar only when the text overflows its box.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports System.Drawing
Namespace QUAVABEX
''' <summary>
''' The twelve txtLabelN/txtValueN boxes are fields set up by InitializeComponent. There is no
''' control array, so every method that works on an index maps it to a box with its own Select Case.
''' Adding a field means changing mlFieldCount and every one of those mappings.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(rbTopTwelve), "rbTopTwelve.ToolboxBitmap")> Public Class rbTopTwelve
    Inherits rbControlBase

    ''' <summary>
    ''' Index 0 to 11 of the value box most recently entered, or -1 until one has been entered. The
    ''' Leave handlers do not reset it, so it still points at the last edited box after focus moves
    ''' to another control. That lets InsertText and SetLastFocus target that box from outside.
    ''' </summary>
    Dim lActiveIndex As Integer

    'cMaxText is the maximum number of characters per field
    Const cMaxText As Integer = 6000

    ''' <summary>
    ''' Preferred label column width in pixels. It starts at 88 and Refresh may narrow it to a
    ''' quarter of the client width.
    ''' </summary>
    Dim mlLabelWidth As Integer

    'number of label/value field pairs
    Const mlFieldCount As Integer = 12

    ''' <summary>
    ''' Baseline value per field, written by SetTop12 and cleared by DisableTop12. GetTop12 compares
    ''' the current box text against it to set bChanged.
    ''' </summary>
    Dim msValue(mlFieldCount - 1) As String

    ''' <summary>
    ''' The setter clamps the width to the range 60 to 150, so 40 becomes 60 and 200 becomes 150.
    ''' The new width is only read by Refresh, so the layout does not change until Refresh runs
    ''' again.
    ''' </summary>
    Public Property LabelWidth() As Integer
        Get
            LabelWidth = mlLabelWidth
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next

            If mlLabelWidth <> Value Then

                If Value < 60 Then
                    Value = 60
                ElseIf Value > 150 Then
                    Value = 150
                End If
                mlLabelWidth = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An index outside 0 to 11 is ignored. The label box shows sLabel and carries sFieldID in its
    ''' Tag, which GetTop12 reads back as the field id.
    ''' </summary>
    Public Sub SetTop12(ByVal Index As Integer, ByVal sFieldID As String, ByVal sLabel As String, ByVal sValue As String)
        On Error Resume Next
        Dim txtLabel As Windows.Forms.TextBox
        Dim txtValue As Windows.Forms.TextBox
        If Index >= 0 AndAlso Index < mlFieldCount Then
            txtLabel = Nothing
            txtValue = Nothing
            Select Case Index
                Case 0
                    txtLabel = txtLabel0
                    txtValue = txtValue0
                Case 1
                    txtLabel = txtLabel1
                    txtValue = txtValue1
                Case 2
                    txtLabel = txtLabel2
                    txtValue = txtValue2
                Case 3
                    txtLabel = txtLabel3
                    txtValue = txtValue3
                Case 4
                    txtLabel = txtLabel4
                    txtValue = txtValue4
                Case 5
                    txtLabel = txtLabel5
                    txtValue = txtValue5
                Case 6
                    txtLabel = txtLabel6
                    txtValue = txtValue6
                Case 7
                    txtLabel = txtLabel7
                    txtValue = txtValue7
                Case 8
                    txtLabel = txtLabel8
                    txtValue = txtValue8
                Case 9
                    txtLabel = txtLabel9
                    txtValue = txtValue9
                Case 10
                    txtLabel = txtLabel10
                    txtValue = txtValue10
                Case 11
                    txtLabel = txtLabel11
                    txtValue = txtValue11
            End Select
            ' Text is assigned only when it differs from the current text. SelectionStart is still
            ' reset to 0 in either case, so the caret moves to the first character.
            With txtLabel
                If .Text <> sLabel Then
                    .Text = sLabel
                End If
                .SelectionStart = 0
                .Tag = sFieldID
            End With
            With txtValue
                If .Text <> sValue Then
                    .Text = sValue
                End If
                .SelectionStart = 0
                ' Makes the value box visible again in case an earlier DisableTop12 hid it.
                .Visible = True
            End With
            ' Stores the value as the baseline for GetTop12's change check.
            msValue(Index) = sValue
        End If

    End Sub

    ''' <summary>
    ''' Clears the label, the field id and the value for one index and hides the value box; the
    ''' label box itself stays visible but empty. Resetting msValue to "" means a later GetTop12
    ''' reports no change while the box remains empty.
    ''' </summary>
    Public Sub DisableTop12(ByVal Index As Integer)
        On Error Resume Next
        Dim txtLabel As Windows.Forms.TextBox
        Dim txtValue As Windows.Forms.TextBox
        If Index >= 0 AndAlso Index < mlFieldCount Then
            txtLabel = Nothing
            txtValue = Nothing
            Select Case Index
                Case 0
                    txtLabel = txtLabel0
                    txtValue = txtValue0
                Case 1
                    txtLabel = txtLabel1
                    txtValue = txtValue1
                Case 2
                    txtLabel = txtLabel2
                    txtValue = txtValue2
                Case 3
                    txtLabel = txtLabel3
                    txtValue = txtValue3
                Case 4
                    txtLabel = txtLabel4
                    txtValue = txtValue4
                Case 5
                    txtLabel = txtLabel5
                    txtValue = txtValue5
                Case 6
                    txtLabel = txtLabel6
                    txtValue = txtValue6
                Case 7
                    txtLabel = txtLabel7
                    txtValue = txtValue7
                Case 8
                    txtLabel = txtLabel8
                    txtValue = txtValue8
                Case 9
                    txtLabel = txtLabel9
                    txtValue = txtValue9
                Case 10
                    txtLabel = txtLabel10
                    txtValue = txtValue10
                Case 11
                    txtLabel = txtLabel11
                    txtValue = txtValue11
            End Select

            With txtLabel
                .Text = ""
                .SelectionStart = 0
                .Tag = ""
            End With

            With txtValue
                .Text = ""
                .SelectionStart = 0
                .Tag = ""
                .Visible = False
            End With
            msValue(Index) = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns the pair through the ByRef arguments. bChanged is set to False before anything else,
    ''' so an out-of-range index yields three empty strings and False.
    ''' </summary>
    Public Sub GetTop12(ByVal Index As Integer, ByRef sFieldID As String, ByRef sLabel As String, ByRef sValue As String, ByRef bChanged As Boolean)
        On Error Resume Next
        Dim txtLabel As Windows.Forms.TextBox, txtValue As Windows.Forms.TextBox
        Dim i As Integer
        bChanged = False
        If Index >= 0 AndAlso Index < mlFieldCount Then
            txtLabel = Nothing
            txtValue = Nothing
            Select Case Index
                Case 0
                    txtLabel = txtLabel0
                    txtValue = txtValue0
                Case 1
                    txtLabel = txtLabel1
                    txtValue = txtValue1
                Case 2
                    txtLabel = txtLabel2
                    txtValue = txtValue2
                Case 3
                    txtLabel = txtLabel3
                    txtValue = txtValue3
                Case 4
                    txtLabel = txtLabel4
                    txtValue = txtValue4
                Case 5
                    txtLabel = txtLabel5
                    txtValue = txtValue5
                Case 6
                    txtLabel = txtLabel6
                    txtValue = txtValue6
                Case 7
                    txtLabel = txtLabel7
                    txtValue = txtValue7
                Case 8
                    txtLabel = txtLabel8
                    txtValue = txtValue8
                Case 9
                    txtLabel = txtLabel9
                    txtValue = txtValue9
                Case 10
                    txtLabel = txtLabel10
                    txtValue = txtValue10
                Case 11
                    txtLabel = txtLabel11
                    txtValue = txtValue11
            End Select
            sLabel = txtLabel.Text
            ' The field id comes from the label's Tag, as set by SetTop12 and cleared by
            ' DisableTop12.
            sFieldID = CStr(txtLabel.Tag)
            sValue = txtValue.Text
            ' Strips trailing line breaks, at most 20 of them, before the comparison. For example,
            ' "abc" followed by two line breaks becomes "abc". A value ending in 25 line breaks
            ' would keep 5. The counter i starts at 0 as a fresh local.
            While sValue.EndsWith(Environment.NewLine) AndAlso i < 20

                sValue = sValue.Substring(0, sValue.Length - Environment.NewLine.Length)
                i = i + 1
            End While

            ' bChanged is True only when the trimmed text differs from the baseline stored for
            ' this index.
            If sValue <> msValue(Index) Then bChanged = True

        Else
            sFieldID = ""
            sLabel = ""
            sValue = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns focus to the value box last entered. While lActiveIndex is still -1, it focuses the
    ''' first value box instead.
    ''' </summary>
    Public Sub SetLastFocus()
        On Error Resume Next
        If lActiveIndex >= 0 AndAlso lActiveIndex < mlFieldCount Then
            Select Case lActiveIndex
                Case 0
                    txtValue0.Focus()
                Case 1
                    txtValue1.Focus()
                Case 2
                    txtValue2.Focus()
                Case 3
                    txtValue3.Focus()
                Case 4
                    txtValue4.Focus()
                Case 5
                    txtValue5.Focus()
                Case 6
                    txtValue6.Focus()
                Case 7
                    txtValue7.Focus()
                Case 8
                    txtValue8.Focus()
                Case 9
                    txtValue9.Focus()
                Case 10
                    txtValue10.Focus()
                Case 11
                    txtValue11.Focus()
            End Select
        Else
            txtValue0.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Inserts the text at the caret of the last active value box, with no padding. Nothing happens
    ''' for an empty string or when no value box has been entered yet.
    ''' </summary>
    Public Sub InsertText(ByVal SText As String)
        On Error Resume Next
        If SText.Length > 0 Then
            If lActiveIndex >= 0 AndAlso lActiveIndex < mlFieldCount Then
                myInsertText(SText, lActiveIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Like InsertText, but pads the text with spaces so it does not run into its neighbours. The
    ''' caret position is read first, before the private overload changes anything.
    ''' </summary>
    Public Sub InsertText2(ByVal SText As String)
        On Error Resume Next
        Dim i As Integer
        If SText.Length > 0 Then
            If lActiveIndex >= 0 AndAlso lActiveIndex < mlFieldCount Then

                Select Case lActiveIndex
                    Case 0
                        i = txtValue0.SelectionStart
                    Case 1
                        i = txtValue1.SelectionStart
                    Case 2
                        i = txtValue2.SelectionStart
                    Case 3
                        i = txtValue3.SelectionStart
                    Case 4
                        i = txtValue4.SelectionStart
                    Case 5
                        i = txtValue5.SelectionStart
                    Case 6
                        i = txtValue6.SelectionStart
                    Case 7
                        i = txtValue7.SelectionStart
                    Case 8
                        i = txtValue8.SelectionStart
                    Case 9
                        i = txtValue9.SelectionStart
                    Case 10
                        i = txtValue10.SelectionStart
                    Case 11
                        i = txtValue11.SelectionStart
                End Select
                ' A leading space is added only when the caret is past the start. For example,
                ' with "hello" and the caret at 5, "world" is inserted as " world ", giving "hello
                ' world ". At position 0 the same call prepends "world ".
                If i > 0 Then
                    If Not SText.StartsWith(" ") Then
                        SText = " " & SText
                    End If

                End If

                ' A trailing space is added in every case unless the text already ends with one.
                If Not SText.EndsWith(" ") Then SText = SText & " "

                myInsertText(SText, lActiveIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the index to its value box and hands the text to the private InsertText2 overload.
    ''' </summary>
    Private Sub myInsertText(ByVal SText As String, ByVal index As Integer)
        On Error Resume Next
        Select Case index
            Case 0
                InsertText2(txtValue0, SText)
            Case 1
                InsertText2(txtValue1, SText)
            Case 2
                InsertText2(txtValue2, SText)
            Case 3
                InsertText2(txtValue3, SText)
            Case 4
                InsertText2(txtValue4, SText)
            Case 5
                InsertText2(txtValue5, SText)
            Case 6
                InsertText2(txtValue6, SText)
            Case 7
                InsertText2(txtValue7, SText)
            Case 8
                InsertText2(txtValue8, SText)
            Case 9
                InsertText2(txtValue9, SText)
            Case 10
                InsertText2(txtValue10, SText)
            Case 11
                InsertText2(txtValue11, SText)
        End Select

    End Sub

    ''' <summary>
    ''' Inserts sText at the caret of txt, using one of three cases: caret at the end, caret at the
    ''' start, or caret in the middle. Setting the Text property raises TextChanged, which re-runs
    ''' ShowScrollBars for that box.
    ''' </summary>
    Private Sub InsertText2(ByRef txt As TextBox, ByVal sText As String)
        On Error Resume Next
        Dim sTemp As String
        If sText.Length > 0 Then

            txt.SuspendLayout()

            ' Collapsing the selection means selected text is kept rather than replaced; the
            ' insertion goes at the selection start.
            txt.SelectionLength = 0

            ' When the caret is at the end, which includes an empty box, AppendText adds the text
            ' there and leaves the caret after it.
            If txt.SelectionStart = txt.TextLength Then
                ' If the caret is at the end of the text
                ' or if the text is empty, then add the text
                ' to the end.
                txt.AppendText(sText)
            Else
                If txt.SelectionStart = 0 Then
                    ' Cursor at beginning
                    txt.Text = sText & txt.Text
                    ' Puts the caret right after the prepended text, because the whole Text value
                    ' was replaced.
                    txt.SelectionStart = sText.Length
                Else
                    ' Cursor in-the-middle
                    sTemp = txt.Text.Substring(0, txt.SelectionStart)
                    txt.Text = sTemp & sText & txt.Text.Substring(txt.SelectionStart)
                    txt.SelectionStart = sTemp.Length + sText.Length
                    ' Scrolls so that the caret, now in the middle of the text, stays in view.
                    txt.ScrollToCaret()

                End If
            End If
            txt.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Each label Enter handler passes focus straight to its value box. Tabbing into or clicking a
    ''' label therefore lands in the value box, and its Enter handler records the index.
    ''' </summary>
    Private Sub txtLabel0_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel0.Enter
        On Error Resume Next
        txtValue0.Focus()
    End Sub

    Private Sub txtLabel1_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel1.Enter
        On Error Resume Next
        txtValue1.Focus()
    End Sub

    Private Sub txtLabel2_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel2.Enter
        On Error Resume Next
        txtValue2.Focus()
    End Sub

    Private Sub txtLabel3_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel3.Enter
        On Error Resume Next
        txtValue3.Focus()
    End Sub

    Private Sub txtLabel4_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel4.Enter
        On Error Resume Next
        txtValue4.Focus()
    End Sub

    Private Sub txtLabel5_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel5.Enter
        On Error Resume Next
        txtValue5.Focus()
    End Sub

    Private Sub txtLabel6_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel6.Enter
        On Error Resume Next
        txtValue6.Focus()
    End Sub

    Private Sub txtLabel7_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel7.Enter
        On Error Resume Next
        txtValue7.Focus()
    End Sub

    Private Sub txtLabel8_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel8.Enter
        On Error Resume Next
        txtValue8.Focus()
    End Sub

    Private Sub txtLabel9_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel9.Enter
        On Error Resume Next
        txtValue9.Focus()
    End Sub

    Private Sub txtLabel10_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel10.Enter
        On Error Resume Next
        txtValue10.Focus()
    End Sub

    Private Sub txtLabel11_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtLabel11.Enter
        On Error Resume Next
        txtValue11.Focus()
    End Sub

    ''' <summary>
    ''' Each TextChanged handler re-checks the scroll bar of its own value box. This covers typing,
    ''' SetTop12, DisableTop12 and both insert routines.
    ''' </summary>
    Private Sub txtValue0_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue0.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue0)
    End Sub

    Private Sub txtValue1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue1.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue1)
    End Sub

    Private Sub txtValue2_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue2.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue2)
    End Sub

    Private Sub txtValue3_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue3.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue3)
    End Sub

    Private Sub txtValue4_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue4.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue4)
    End Sub

    Private Sub txtValue5_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue5.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue5)
    End Sub

    Private Sub txtValue6_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue6.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue6)
    End Sub

    Private Sub txtValue7_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue7.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue7)
    End Sub

    Private Sub txtValue8_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue8.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue8)
    End Sub

    Private Sub txtValue9_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue9.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue9)
    End Sub

    Private Sub txtValue10_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue10.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue10)
    End Sub

    Private Sub txtValue11_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue11.TextChanged
        On Error Resume Next
        ShowScrollBars(txtValue11)
    End Sub

    ''' <summary>
    ''' Each value box's Enter handler records its index as the active field and draws its label in
    ''' the normal text colour. The matching Leave handler greys the label again.
    ''' </summary>
    Private Sub txtValue0_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue0.Enter
        On Error Resume Next
        lActiveIndex = 0
        txtLabel0.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue1_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue1.Enter
        On Error Resume Next
        lActiveIndex = 1
        txtLabel1.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue2_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue2.Enter
        On Error Resume Next
        lActiveIndex = 2
        txtLabel2.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue3_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue3.Enter
        On Error Resume Next
        lActiveIndex = 3
        txtLabel3.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue4_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue4.Enter
        On Error Resume Next
        lActiveIndex = 4
        txtLabel4.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue5_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue5.Enter
        On Error Resume Next
        lActiveIndex = 5
        txtLabel5.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue6_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue6.Enter
        On Error Resume Next
        lActiveIndex = 6
        txtLabel6.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue7_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue7.Enter
        On Error Resume Next
        lActiveIndex = 7
        txtLabel7.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue8_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue8.Enter
        On Error Resume Next
        lActiveIndex = 8
        txtLabel8.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue9_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue9.Enter
        On Error Resume Next
        lActiveIndex = 9
        txtLabel9.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue10_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue10.Enter
        On Error Resume Next
        lActiveIndex = 10
        txtLabel10.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    Private Sub txtValue11_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue11.Enter
        On Error Resume Next
        lActiveIndex = 11
        txtLabel11.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

    ''' <summary>
    ''' Leaving a value box only greys its label; lActiveIndex is left unchanged for SetLastFocus
    ''' and InsertText.
    ''' </summary>
    Private Sub txtValue0_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue0.Leave
        On Error Resume Next
        txtLabel0.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue1_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue1.Leave
        On Error Resume Next
        txtLabel1.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue2_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue2.Leave
        On Error Resume Next
        txtLabel2.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue3_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue3.Leave
        On Error Resume Next
        txtLabel3.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue4_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue4.Leave
        On Error Resume Next
        txtLabel4.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue5_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue5.Leave
        On Error Resume Next
        txtLabel5.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue6_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue6.Leave
        On Error Resume Next
        txtLabel6.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue7_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue7.Leave
        On Error Resume Next
        txtLabel7.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue8_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue8.Leave
        On Error Resume Next
        txtLabel8.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue9_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue9.Leave
        On Error Resume Next
        txtLabel9.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue10_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue10.Leave
        On Error Resume Next
        txtLabel10.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    Private Sub txtValue11_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtValue11.Leave
        On Error Resume Next
        txtLabel11.ForeColor = System.Drawing.SystemColors.GrayText
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' InitializeComponent must run before UserControl_Initialize, because the latter sets
        ' MaxLength on the value boxes that it creates.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        UserControl_Initialize()
    End Sub

    ''' <summary>
    ''' Sets the starting state: no active field (-1), a label width of 88, and a MaxLength of
    ''' cMaxText on each of the twelve value boxes.
    ''' </summary>
    Private Sub UserControl_Initialize()
        On Error Resume Next
        Dim i As Integer
        lActiveIndex = -1
        mlLabelWidth = 88
        For i = 0 To mlFieldCount - 1
            Select Case i
                Case 0
                    txtValue0.MaxLength = cMaxText
                Case 1
                    txtValue1.MaxLength = cMaxText
                Case 2
                    txtValue2.MaxLength = cMaxText
                Case 3
                    txtValue3.MaxLength = cMaxText
                Case 4
                    txtValue4.MaxLength = cMaxText
                Case 5
                    txtValue5.MaxLength = cMaxText
                Case 6
                    txtValue6.MaxLength = cMaxText
                Case 7
                    txtValue7.MaxLength = cMaxText
                Case 8
                    txtValue8.MaxLength = cMaxText
                Case 9
                    txtValue9.MaxLength = cMaxText
                Case 10
                    txtValue10.MaxLength = cMaxText
                Case 11
                    txtValue11.MaxLength = cMaxText
            End Select
        Next i

    End Sub
    'Sizes the controls to fit the area available

    Public Overrides Sub Refresh()
        ' The grid has four columns (label, value, label, value) and six rows. Fields 0 to 5 fill
        ' the left pair of columns and fields 6 to 11 fill the right pair, so field k shares a row
        ' with field k+6.
        On Error Resume Next
        Dim lLabelWidth1 As Integer
        Dim lValueWidth1 As Integer
        Dim lValueWidth2 As Integer
        Dim lLeft1 As Integer
        Dim lLeft2 As Integer
        Dim lLeft1B As Integer
        Dim lLeft2B As Integer
        Dim lRows As Integer
        Dim lHeight As Integer
        Dim lRemHeight As Integer
        Dim l As Integer
        Dim lTop As Integer
        Dim cmnLabel As Windows.Forms.TextBox
        Dim cmnValue As Windows.Forms.TextBox
        cmnLabel = Nothing
        cmnValue = Nothing

        lLabelWidth1 = mlLabelWidth '88
        ' If four label widths do not fit, each label gets a quarter of the client width. For a
        ' width of 300, 300 < 352, so the label width becomes 75.
        If (Me.ClientRectangle.Width < (lLabelWidth1 * 4)) Then
            lLabelWidth1 = Me.ClientRectangle.Width \ 4
        End If

        ' The two value columns split what the labels leave, and the second one takes the odd
        ' pixel. For a width of 500 with labels of 88, each value column gets 162 and the lefts
        ' are 0, 88, 250 and 338. For a width of 301, the labels are 75 and the value columns are
        ' 75 and 76.
        lValueWidth1 = (Me.ClientRectangle.Width - lLabelWidth1 - lLabelWidth1) \ 2

        lValueWidth2 = Me.ClientRectangle.Width - lLabelWidth1 - lLabelWidth1 - lValueWidth1

        lLeft1 = 0
        lLeft1B = lLeft1 + lLabelWidth1
        lLeft2 = lLeft1B + lValueWidth1
        lLeft2B = lLeft2 + lLabelWidth1
        'Always assume 12-fields

        lRows = 6

        l = lRows - 1

        ' Each row gets the client height divided by 6, and the last row takes the remainder. For
        ' a height of 100, rows 0 to 4 are 16 high at tops 0, 16, 32, 48 and 64. Row 5 starts at
        ' 80 and is 100 - 5 * 16 = 20 high.
        lHeight = Me.ClientRectangle.Height \ lRows

        lRemHeight = Me.ClientRectangle.Height - (l * lHeight)

        lTop = 0

        For l = 0 To lRows - 1

            If l = lRows - 1 Then lHeight = lRemHeight

            Select Case l
                Case 0
                    cmnLabel = txtLabel0
                    cmnValue = txtValue0
                Case 1
                    cmnLabel = txtLabel1
                    cmnValue = txtValue1
                Case 2
                    cmnLabel = txtLabel2
                    cmnValue = txtValue2
                Case 3
                    cmnLabel = txtLabel3
                    cmnValue = txtValue3
                Case 4
                    cmnLabel = txtLabel4
                    cmnValue = txtValue4
                Case 5
                    cmnLabel = txtLabel5
                    cmnValue = txtValue5
            End Select
            ' Label boxes sit 3 px lower and are 3 px shorter than their value box, and 2 px
            ' narrower than the column. This leaves a gap before the value column.
            cmnLabel.SetBounds(lLeft1, lTop + 3, lLabelWidth1 - 2, lHeight - 3)
            cmnValue.SetBounds(lLeft1B, lTop, lValueWidth1, lHeight)

            ' Adding lRows to l picks the right-hand field for the same row, index 6 to 11.
            Select Case l + lRows
                Case 6
                    cmnLabel = txtLabel6
                    cmnValue = txtValue6
                Case 7
                    cmnLabel = txtLabel7
                    cmnValue = txtValue7
                Case 8
                    cmnLabel = txtLabel8
                    cmnValue = txtValue8
                Case 9
                    cmnLabel = txtLabel9
                    cmnValue = txtValue9
                Case 10
                    cmnLabel = txtLabel10
                    cmnValue = txtValue10
                Case 11
                    cmnLabel = txtLabel11
                    cmnValue = txtValue11
            End Select
            cmnLabel.SetBounds(lLeft2, lTop + 3, lLabelWidth1 - 2, lHeight - 3)
            cmnValue.SetBounds(lLeft2B, lTop, lValueWidth2, lHeight)

            lTop = lTop + lHeight
        Next l
    End Sub

    ''' <summary>
    ''' Examines the screen position of the first and last characters. If either lies above the top
    ''' of the box or below its height, the text overflows and a vertical bar is shown. An empty box
    ''' gets no bar.
    ''' </summary>
    Private Sub ShowScrollBars(ByRef theTextbox As TextBox)
        'Shows/hides the scrollbar based on whether there
        'is text above or below the visible area
        On Error GoTo ErrorHandler
        Dim bShowBars As Boolean
        Dim ptStartPoint As Point
        bShowBars = False
        If theTextbox.TextLength > 0 Then
            ptStartPoint = theTextbox.GetPositionFromCharIndex(0)
            ' A first character with a negative Y means the text is scrolled down; one past the
            ' height means the box is too short to show even the first line.
            If ptStartPoint.Y < 0 OrElse ptStartPoint.Y > theTextbox.Height Then
                bShowBars = True
            Else
                ' The position is the top of the last character, so a last line that is only
                ' partly cut off at the bottom still counts as visible.
                ptStartPoint = theTextbox.GetPositionFromCharIndex(theTextbox.TextLength - 1)
                If ptStartPoint.Y < 0 OrElse ptStartPoint.Y > theTextbox.Height Then
                    bShowBars = True
                End If
            End If
        End If
        If bShowBars = True Then
            theTextbox.ScrollBars = ScrollBars.Vertical
        Else
            theTextbox.ScrollBars = ScrollBars.None
        End If
ExitHandler:
        On Error Resume Next
        Exit Sub
' Any error skips the ScrollBars assignment, so the box keeps whatever scroll bar setting it
' already had.
ErrorHandler:
        Resume ExitHandler
    End Sub
End Class
End Namespace
