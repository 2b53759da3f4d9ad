' Shows a dialog where the user picks which day colors apply to a starting date and whether that
' choice repeats over later dates. It returns the choice as lists of color-date links to add or
' delete. The caller calls SetupForm, which loads defaults through myFormLoad, renders the full
' color key and the current selection into two web views, and seeds the selection from the
' existing links. Clicks in those views call AddColorID or RemoveColorID on the shared selection
' list and then redraw it. Save compares the selection with the existing links over the computed
' dates, fills LinksToAdd and LinksToDelete, sets bSaved and hides the form so the caller can read
' them.
Namespace QUAVABEX
Friend Class frmDayColorSelectApi
    Inherits System.Windows.Forms.Form
    '
    Public bSaved As Boolean
    '
    Const mcDaysMax As Integer = 99
    '
    Private mdDateStart As Date
    ''' <summary>
    ''' Filled only by a successful save; the caller must check bSaved before reading this or
    ''' LinksToDelete, since both stay Nothing otherwise.
    ''' </summary>
    Public LinksToAdd As List(Of DorvaZa.CalColorDate.ColorDateLink)
    Public LinksToDelete As List(Of DorvaZa.CalColorDate.ColorDateLink)
    ''' <summary>
    ''' Links already on the calendar for the start date; save uses them to tell colors to keep from
    ''' colors to add or delete.
    ''' </summary>
    Private mColorLinks As DorvaZa.CalColorDate.ColorDateListResult
    ''' <summary>
    ''' Every color the user may choose from, drawn in rbWebColorKey.
    ''' </summary>
    Private mDayColorKeys As DorvaZa.CalDayColor.DayColorListResult
    ''' <summary>
    ''' The working selection, seeded from the existing links and changed by clicks in either web
    ''' view.
    ''' </summary>
    Private mSelectedColorKeys As DorvaZa.CalDayColor.DayColorListResult
    Private muSettings As AccCalUserSettingsNet

    ''' <summary>
    ''' Returns 0, or -912 if any step raises an error, after which the remaining setup steps are
    ''' skipped.
    ''' </summary>
    Public Function SetupForm(ByRef dDateStart As Date,
                          ByRef uColorKeys As DorvaZa.CalDayColor.DayColorListResult,
                          ByVal uColorLinks As DorvaZa.CalColorDate.ColorDateListResult,
                          ByRef uSettings As AccCalUserSettingsNet,
                          ByVal sUserName As String) As Integer
        'Setup for user to select day tag colors
        'This version does NOT update db.  It only returns collections of links to add/delete
        'RETURNS 0 if OK else a negative error code
        '
        On Error GoTo ErrorHandler
        Dim iReturn As Integer


        Dim sProcName As String = ""
        Dim sHtml As String = ""

        ' Runs first so its calendar range and default focus are replaced by the start date set
        ' below.
        myFormLoad()

        muSettings = uSettings
        mdDateStart = dDateStart
        lblHeading.Text = "Day Colors on " & mdDateStart.ToString("dddd, MMMM d, yyyy")

        spinDayCount.Maximum = mcDaysMax

        sProcName = "Day Colors"
        sUserName = Trim(sUserName)
        If (sUserName.Length > 0) Then sProcName = sProcName & " for " & sUserName
        Me.Text = sProcName


        ' Setting the minimum to the start date keeps the repeat-until date from falling before
        ' the start.
        calDate.MinDate = mdDateStart
        calDate.FocusDate = mdDateStart
        If (muSettings IsNot Nothing) Then calDate.StartOnMonday = muSettings.StartOnMonday

        Me.mDayColorKeys = uColorKeys
        ' An empty list is put in place so the Find calls in save and AddColorID work on a key set
        ' with no colors.
        If (mDayColorKeys.DayColors Is Nothing) Then
            mDayColorKeys.DayColors = New List(Of DorvaZa.CalDayColor.DayColorItem)
        End If
        '
        mColorLinks = uColorLinks
        mSelectedColorKeys = New DorvaZa.CalDayColor.DayColorListResult
        mSelectedColorKeys.DayColors = New List(Of DorvaZa.CalDayColor.DayColorItem)
        ' Each existing link becomes one selected item, with no duplicate check, and takes its
        ' owner from the key set because the link carries none.
        For Each deColorDate In uColorLinks.ColorDates
            Dim deDayColor As New DorvaZa.CalDayColor.DayColorItem
            With deColorDate
                deDayColor.ColorBack = .ColorBack
                deDayColor.ColorFore = .ColorFore
                deDayColor.ColorID = .ColorID
                deDayColor.ColorName = .ColorName
                deDayColor.IsInactive = .IsInactive
                deDayColor.OwnerUid = uColorKeys.OwnerUid

            End With
            Me.mSelectedColorKeys.DayColors.Add(deDayColor)
        Next
        Dim oHtml As New QUAVABEX.HtmlCalDayColors
        Dim sWeb As String

        oHtml.SetupDayColorSelectKey()
        sWeb = oHtml.FormatDayColorsApi(mDayColorKeys)
        rbWebColorKey.WriteWebBrowser(sWeb)

        'Show currently selected day colors
        ShowSelectedDayColors()

ExitHandler:
        On Error Resume Next
        Return iReturn

ErrorHandler:
        iReturn = -912
        Resume ExitHandler

    End Function


    ''' <summary>
    ''' Redraws only the selected-colors view from mSelectedColorKeys; returns 0, or -915 on error.
    ''' </summary>
    Private Function ShowSelectedDayColors() As Integer
        'Show currently selected day colors
        'RETURNS 0 if ok else a negative error code
        '
        On Error GoTo ErrorHandler
        Dim iReturn As Integer

        Dim oHtml As New QUAVABEX.HtmlCalDayColors
        Dim sWeb As String

        oHtml.SetupDayColorSelectList()
        sWeb = oHtml.FormatDayColorsApi(mSelectedColorKeys)
        rbWebSelectedColors.WriteWebBrowser(sWeb)

ExitHandler:
        On Error Resume Next
        Return iReturn

ErrorHandler:
        iReturn = -915
        Resume ExitHandler

    End Function


    ''' <summary>
    ''' The Visible test stops setup-time changes to the calendar from switching the repeat option
    ''' before the user sees the form; a later change selects repeat-until.
    ''' </summary>
    Private Sub calDate_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles calDate.Change
        On Error Resume Next
        If Me.Visible = True Then
            optRepeat2.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Picking a repeat interval implies repeat-until, guarded by Visible for the same reason as
    ''' the calendar handler.
    ''' </summary>
    Private Sub cboRepeat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRepeat.SelectedIndexChanged

        On Error Resume Next
        If Me.Visible = True Then
            optRepeat2.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the caller keeps the form object and reads bSaved as False.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click


        On Error Resume Next
        bSaved = False
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Builds the date list from the start date and the repeat option, then produces links. A
    ''' rejected date count leaves the form open. Any other error is swallowed, leaving bOK False,
    ''' so the form hides with bSaved False.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        '
        Dim bOK As Boolean
        Dim bTooMany As Boolean

        Try
            ' The start date is always the first entry, so later loops test the count against a
            ' list that already holds one date.
            Dim deDateStart As System.DateTime = CType(mdDateStart.Date, DateTime)



            Dim uDates As New List(Of DateTime)
            uDates.Add(deDateStart)

            '
            If (optRepeat1.Checked = True) Then
                'Repeat N days
                Dim iCount As Integer = CType(spinDayCount.Value, Integer)
                ' Spinner value N adds N more days, so 98 gives 99 dates in all; 99 or more is
                ' rejected.
                If (iCount >= mcDaysMax) Then
                    bTooMany = True
                Else
                    If (iCount > 0) Then
                        Dim i As Integer
                        For i = 1 To iCount
                            uDates.Add(deDateStart.AddDays(i))
                        Next
                    End If
                End If
            ElseIf (optRepeat2.Checked = True) Then
                'Repeat until
                Dim deDateFinal As DateTime = calDate.FocusDate
                ' Only the date part is compared, so the time of day on the calendar focus does
                ' not cut off the last occurrence.
                Dim deDateStop As DateTime = deDateFinal.Date
                ' When the stop date is before the first repeat, each loop adds nothing and only
                ' the start date is used. For example, a weekly repeat with a stop three weeks
                ' after the start gives four dates.
                Select Case cboRepeat.SelectedIndex
                    Case 0 'Every year
                        Dim deDate As DateTime = deDateStart.AddYears(1)
                        Do While deDate <= deDateStop
                            uDates.Add(deDate)
                            deDate = deDate.AddYears(1)
                            ' The list starts with one date, so the loop stops once it holds 100
                            ' dates; the message then reports the 99 limit.
                            If (uDates.Count > mcDaysMax) Then
                                bTooMany = True
                                Exit Do
                            End If
                        Loop
                    Case 1 'Every month
                        Dim deDate As DateTime = deDateStart.AddMonths(1)
                        Dim iMonths As Integer = 1
                        Do While deDate <= deDateStop
                            uDates.Add(deDate)
                            ' Each step counts from the start date, so a clamped day is not
                            ' carried on: Jan 31 gives Feb 28, then Mar 31.
                            iMonths += 1
                            deDate = deDateStart.AddMonths(iMonths)
                            If (uDates.Count > mcDaysMax) Then
                                bTooMany = True
                                Exit Do
                            End If
                        Loop
                    Case 2 'Every week
                        Dim deDate As DateTime = deDateStart.AddDays(7)
                        Do While deDate <= deDateStop
                            uDates.Add(deDate)
                            deDate = deDate.AddDays(7)
                            If (uDates.Count > mcDaysMax) Then
                                bTooMany = True
                                Exit Do
                            End If
                        Loop
                    ' Covers index 3, the daily repeat, and also any index not matched above.
                    Case Else  'day
                        Dim deDate As DateTime = deDateStart.AddDays(1)
                        Do While deDate <= deDateStop
                            uDates.Add(deDate)
                            deDate = deDate.AddDays(1)
                            If (uDates.Count > mcDaysMax) Then
                                bTooMany = True
                                Exit Do
                            End If
                        Loop
                End Select
            End If

            ' Nothing is returned when the date count is rejected; the user can change the range
            ' and save again.
            If (bTooMany = True) Then
                oaMsgBox(Me, "The colors can be repeated for a maximum of " & mcDaysMax.ToString & " days.")
                Exit Sub
            Else
                'Which colors to add/delete
                Dim uIDsDelete As New List(Of String)
                Dim uIDsAdd As New List(Of String)
                Dim uIDsKeep As New List(Of String)
                ' Each key is classed by two lookups. Selected and already linked means keep,
                ' selected but not linked means add, and linked but no longer selected means
                ' delete. Unselected and unlinked keys are ignored.
                For Each uKey As DorvaZa.CalDayColor.DayColorItem In mDayColorKeys.DayColors
                    Dim ukKey As DorvaZa.CalDayColor.DayColorItem = mSelectedColorKeys.DayColors.Find(Function(p) p.ColorID = uKey.ColorID)
                    Dim ukLink As DorvaZa.CalColorDate.ColorDateItem = mColorLinks.ColorDates.Find(Function(p) p.ColorID = uKey.ColorID)
                    If ukKey IsNot Nothing Then
                        If (ukLink IsNot Nothing) Then
                            'already here
                            uIDsKeep.Add(uKey.ColorID)
                        Else
                            'not yet on calendar
                            uIDsAdd.Add(uKey.ColorID)
                        End If
                    Else
                        If (ukLink IsNot Nothing) Then
                            'on calendar but no longer selected
                            uIDsDelete.Add(uKey.ColorID)
                        End If
                    End If
                Next

                ' uDates always holds the start date, so this is true whenever the code reaches
                ' it.
                bOK = (uIDsDelete.Count > 0 OrElse uIDsAdd.Count > 0 OrElse uDates.Count > 0)
                If (bOK = True) Then
                    LinksToAdd = New List(Of DorvaZa.CalColorDate.ColorDateLink)
                    LinksToDelete = New List(Of DorvaZa.CalColorDate.ColorDateLink)

                    ' A deselected color is removed from the start date and every repeat date. For
                    ' example, three dates give three delete links.
                    For Each sColorID As String In uIDsDelete
                        For i As Integer = 0 To uDates.Count - 1
                            Dim ukLink As New DorvaZa.CalColorDate.ColorDateLink With {.ColorID = sColorID, .ColorDate = uDates(i)}
                            LinksToDelete.Add(ukLink)
                        Next
                    Next

                    ' A newly chosen color is linked on every date, the start date included.
                    For Each sColorID As String In uIDsAdd
                        For i As Integer = 0 To uDates.Count - 1
                            Dim ukLink As New DorvaZa.CalColorDate.ColorDateLink With {.ColorID = sColorID, .ColorDate = uDates(i)}
                            LinksToAdd.Add(ukLink)
                        Next
                    Next

                    ' A kept color is already linked on the start date, so the loop begins at
                    ' index 1 and only the repeat dates are added. With three dates this gives two
                    ' links.
                    For Each sColorID As String In uIDsKeep
                        For i As Integer = 1 To uDates.Count - 1
                            Dim ukLink As New DorvaZa.CalColorDate.ColorDateLink With {.ColorID = sColorID, .ColorDate = uDates(i)}
                            LinksToAdd.Add(ukLink)
                        Next
                    Next


                End If
            End If
        Catch ex As Exception
        End Try

        ' bOK stays False if an exception was caught above, so the caller then sees an unsaved
        ' result.
        bSaved = bOK
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Errors are ignored, so a failed step leaves the form as it stands and the following steps
    ''' still run.
    ''' </summary>
    Private Sub myFormLoad()
        'Set Icon, defaults
        '
        On Error Resume Next

        Me.Icon = My.Resources.ico101
        bSaved = False

        'setup Repeat option
        Dim deDateCurrent As DateTime = Now()
        Dim deDateStart As DateTime = deDateCurrent.Date

        ' The calendar range is set before FocusDate so the focus date falls inside the allowed
        ' range.
        With Me.calDate
            .MinDate = New System.DateTime(1900, 1, 1)
            .MaxDate = New System.DateTime(2099, 12, 31)
            .MinDate = New System.DateTime(1900, 1, 1)
            .FocusDate = deDateStart
        End With

        ' The item order fixes the indexes that the Select Case in save reads: 0 year, 1 month, 2
        ' week, 3 day.
        With Me.cboRepeat
            .Items.Add("Repeat Every Year")
            .Items.Add("Repeat Every Month")
            .Items.Add("Repeat Every Week")
            .Items.Add("Repeat Every Day")
            .SelectedIndex = 0
        End With


    End Sub

    'UPGRADE_WARNING: Event rbWebSelectedColors.ExecuteCommand may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub rbWebSelectedColors_ExecuteCommand(ByVal Sender As System.Object, ByVal e As ExecuteCommandEventArgs) Handles rbWebSelectedColors.ExecuteCommand

        Dim sCmd As String = e.WebCommand
        Dim sData As String = e.WebEntryID
        Dim sColorID As String

        On Error Resume Next

        Select Case sCmd

            Case "daycolorkeyselect"
                sColorID = sData
                If (RemoveColorID(sColorID) = 0) Then
                    ShowSelectedDayColors()
                End If
        End Select

    End Sub

    'UPGRADE_WARNING: Event rbWebColorKey.ExecuteCommand may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub rbWebColorKey_ExecuteCommand(ByVal Sender As System.Object, ByVal e As ExecuteCommandEventArgs) Handles rbWebColorKey.ExecuteCommand
        Dim sCmd As String = e.WebCommand
        Dim sData As String = e.WebEntryID
        Dim sColorID As String

        On Error Resume Next

        Select Case sCmd

            Case "daycolorkeyselect"
                sColorID = sData
                'Use this color ID
                If (AddColorID(sColorID) = 0) Then
                    ShowSelectedDayColors()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Adds nothing if the ID is already selected or is not in the key set, so the selection holds
    ''' at most one item per ID from this path. On an exception it shows the message and returns
    ''' -344.
    ''' </summary>
    Private Function AddColorID(ByVal sColorID As String) As Integer
        'Add this color ID to the Selected list
        'RETURNS 0 if OK else a negative error code
        '
        Dim iReturn As Integer
        Dim sProcName As String = ""

        Try
            ' Looked up first so a repeated click on the same color adds no duplicate.
            Dim ukSelected As DorvaZa.CalDayColor.DayColorItem = mSelectedColorKeys.DayColors.Find(Function(p) p.ColorID = sColorID)
            If (ukSelected Is Nothing) Then
                ' The item added is the one from the key set itself, found by its ID.
                Dim ukItem As DorvaZa.CalDayColor.DayColorItem = mDayColorKeys.DayColors.Find(Function(p) p.ColorID = sColorID)
                If (ukItem IsNot Nothing) Then
                    mSelectedColorKeys.DayColors.Add(ukItem)
                End If
            End If

        Catch ex As Exception
            sProcName = "Unable to add the color" & Environment.NewLine & ex.ToString
            iReturn = -344
        Finally
            If (sProcName.Length > 0) Then
                oaMsgBox(Me, sProcName)
            End If
        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Removes only the first item whose ID matches. An unknown ID is a no-op that still returns 0,
    ''' and an exception shows a message and returns -344.
    ''' </summary>
    Private Function RemoveColorID(ByVal sColorID As String) As Integer
        'Remove this color ID from the Selected list
        'RETURNS 0 if OK else a negative error code
        '
        Dim iReturn As Integer
        Dim sProcName As String = ""

        Try
            Dim ukSelected As DorvaZa.CalDayColor.DayColorItem = mSelectedColorKeys.DayColors.Find(Function(p) p.ColorID = sColorID)
            If (ukSelected IsNot Nothing) Then
                mSelectedColorKeys.DayColors.Remove(ukSelected)
            End If
        Catch ex As Exception
            sProcName = "Unable to add the color" & Environment.NewLine & ex.ToString
            iReturn = -344
        Finally
            If (sProcName.Length > 0) Then
                oaMsgBox(Me, sProcName)
            End If
        End Try

        Return iReturn

    End Function

    ''' <summary>
    ''' Changing the day count implies the repeat-N-days option, once the form is visible.
    ''' </summary>
    Private Sub spinDayCount_ValueChanged(sender As Object, e As EventArgs) Handles spinDayCount.ValueChanged
        On Error Resume Next
        If Me.Visible = True Then
            optRepeat1.Checked = True
        End If

    End Sub
End Class
End Namespace
