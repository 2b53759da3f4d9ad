' Hosts Top12 with two buttons and a month calendar, and inserts a date string into Top12, either
' the stored "today" string or a day picked from the calendar. Both insert paths format the date
' with constDateFormat, hand the text to Top12.InsertText2, then call Top12.SetLastFocus. MySize
' lays Top12 out above the buttons on each resize and calls PositionCal, so the calendar stays
' just above the Insert Date button. SetTop12, DisableTop12 and GetTop12 pass their arguments
' straight through to Top12.
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic

Namespace QUAVABEX
Public Class rbDataSheet
    ''' <summary>
    ''' Filled once by UserControl_Initialize; Insert Now reuses this string, so it inserts the day
    ''' the control was set up, not the day of the click.
    ''' </summary>
    Private msNow As String
    Const constDateFormat As String = "dd-MMM-yyyy"

    Private Sub calInsert2_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calInsert2.DateSelected
        ' Errors are ignored here, so a failed insert still reaches the lines that restore focus
        ' and hide the calendar.
        On Error Resume Next
        Dim msDate As String
        ' With MaxSelectionCount set to 1, SelectionStart is the single picked day.
        msDate = calInsert2.SelectionStart.ToString(constDateFormat)
        Top12.InsertText2(msDate)
        Top12.SetLastFocus()
        calInsert2.Visible = False

    End Sub
    Private Sub cmdInsertDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsertDate.Click

        If calInsert2.Visible Then 'User just clicked Insert Date button again; close the Calendar.
            calInsert2.Visible = False
            Exit Sub
        End If

        ' PositionCal runs both before and after the calendar is shown; each call recomputes the
        ' spot from the current sizes of the button, the calendar and the client area.
        Call PositionCal()

        calInsert2.BringToFront()
        calInsert2.Visible = True
        calInsert2.Focus()
        Call PositionCal()

    End Sub
    Private Sub cmdInsertNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsertNow.Click
        On Error Resume Next

        'Insert msNow into the Text
        calInsert2.Visible = False
        Top12.InsertText2(msNow)
        Top12.SetLastFocus()
    End Sub
    Private Sub UserControl_Initialize()
        On Error Resume Next
        msNow = Date.Now.ToString(constDateFormat)

        cmdInsertNow.Text = "&Insert " & msNow

        ' Limits the picker to one day between 1900 and 2100, starting on today.
        calInsert2.MinDate = New Date(1900, 1, 1)
        calInsert2.MaxDate = New Date(2100, 12, 31)
        calInsert2.MaxSelectionCount = 1
        calInsert2.SelectionStart = Now.Date

        Call MySize()

    End Sub
#Region "Resize Method"
    Private Sub rbDataSheet_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        Call MySize()

    End Sub
    Private Sub MySize()
        On Error Resume Next

        Dim lTop As Integer
        Dim lButtonHeight As Integer
        Dim lItemHeight As Integer
        Dim lWidth As Integer
        Dim lLabelWidth As Integer
        Dim blDidSomething As Boolean
        '
        lButtonHeight = cmdInsertNow.Height
        ' Both buttons sit on the bottom edge; Top12 gets the space above them.
        lTop = Me.ClientRectangle.Height - lButtonHeight
        cmdInsertNow.Top = lTop
        cmdInsertDate.Top = lTop
        Call PositionCal()

        lItemHeight = Me.ClientRectangle.Height - lButtonHeight - 8
        ' With a 200-pixel client and a 23-pixel button, 200-23-8 gives 169; 169 Mod 5 is 4, so
        ' Top12 gets 173.
        lItemHeight = lItemHeight + (lItemHeight Mod 5)
        lWidth = Me.ClientRectangle.Width
        ' A sixth of the width, kept within 88 to 120: 600 gives 100, 400 gives 66 raised to 88,
        ' and 900 gives 150 cut to 120.
        lLabelWidth = lWidth \ 6
        If lLabelWidth < 88 Then lLabelWidth = 88
        If lLabelWidth > 120 Then lLabelWidth = 120

        '
        With Top12
            blDidSomething = False
            If .LabelWidth <> lLabelWidth Then
                .LabelWidth = lLabelWidth
                blDidSomething = True
            End If

            ' Label width and bounds are set only when they differ, and Top12 is refreshed only if
            ' one changed, so a resize to the same size causes no redraw.
            If .Left <> 0 Or .Top <> 0 Or .Width <> lWidth Or .Height <> lItemHeight Then
                .SetBounds(0, 0, lWidth, lItemHeight)
                blDidSomething = True
            End If
            If blDidSomething Then .Refresh()
        End With

    End Sub
    Private Sub PositionCal()
        Dim lLeft As Integer
        Dim lWidth As Integer
        Dim lTop As Integer

        lLeft = cmdInsertDate.Left
        lWidth = calInsert2.Width
        lTop = cmdInsertDate.Top - calInsert2.Height
        ' Shifts the calendar left when it would overrun the right edge: client 300, button left
        ' 200, calendar 180 gives 380, so left becomes 120; a calendar wider than the client is
        ' pinned at 0.
        If (lLeft + lWidth) > ClientRectangle.Width Then
            lLeft = ClientRectangle.Width - lWidth
            If lLeft < 0 Then lLeft = 0
        End If
        If lTop < 0 Then lTop = 0

        calInsert2.Left = lLeft
        calInsert2.Top = lTop

    End Sub
#End Region

    Public Sub SetTop12(ByVal Index As Integer, ByVal sFieldID As String, ByVal sLabel As String, ByVal sValue As String)
        On Error Resume Next
        Top12.SetTop12(Index, sFieldID, sLabel, sValue)
    End Sub
    Public Sub DisableTop12(ByVal Index As Integer)
        On Error Resume Next
        Top12.DisableTop12(Index)
    End Sub

    Public Sub GetTop12(ByVal Index As Integer, ByRef sFieldID As String, ByRef sLabel As String, ByRef sValue As String, ByRef bChanged As Boolean)
        On Error Resume Next

        Top12.GetTop12(Index, sFieldID, sLabel, sValue, bChanged)
    End Sub
End Class
End Namespace
