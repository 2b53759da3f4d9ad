' Shows email scores for one website: overall totals plus the three latest months of opened
' emails, positive responses and referrals, with the two newest months colored red where they
' fell. SetupForm must run first; it stores the user settings and calls myLoadScores, which picks
' a website the user can access, fetches its summary, fills the labels and saves the chosen
' website ID back into the settings. The detail buttons and labels open a bar chart dialog, and
' the change-website label opens a picker whose choice is loaded again through myLoadScores. Each
' worker returns 0 on success, or a negative code with ErrorDescription set, which the click
' handlers show in a message box.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmEMScoresConsole
    ''' <summary>
    ''' Set by SetupForm; myLoadScores writes the website it settled on into EmWebsiteID after a
    ''' successful load.
    ''' </summary>
    Private mUserSettings As AccPBUserSettingsNet
    Public Property ErrorDescription As String
    ''' <summary>
    ''' The website whose scores are shown, empty when none could be chosen; it is handed to the
    ''' picker as the current selection.
    ''' </summary>
    Private msWebsiteID As String

    ''' <summary>
    ''' Returns 0 on success, -815 when no settings are given, -211 on an exception, or whatever
    ''' myLoadScores returns.
    ''' </summary>
    Public Function SetupForm(uUserSettings As AccPBUserSettingsNet) As Integer
        ErrorDescription = ""
        Try

            Me.Icon = My.Resources.ico101
            'Setup the score	- update width to add space in case the beginning looks crushes into it
            lblScoreInterest.AutoSize = True
            ' Measures the label at its natural width, then fixes it 4 pixels wider, so a natural
            ' width of 120 becomes a fixed 124.
            lblScoreInterest.Refresh()
            Dim lLocal As Integer = lblScoreInterest.Width
            lblScoreInterest.AutoSize = False
            lblScoreInterest.Width = lLocal + 4

            'Validate
            If (uUserSettings Is Nothing) Then
                ' Exits before the settings are stored, so nothing is loaded.
                SetupForm = -815
                ErrorDescription = "Unable to setup the form. UserSettings is not set."
                Exit Function
            End If

            ' Kept before loading because myLoadScores writes the chosen website ID back into
            ' these settings.
            mUserSettings = uUserSettings

            'Load
            SetupForm = myLoadScores(mUserSettings.EmWebsiteID)
        Catch ex As Exception
            SetupForm = -211
            ErrorDescription = "Unable to setup form: " & ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Tries sWebsiteID first and falls back to the first accessible website; returns 0, -101 when
    ''' the list or summary can't be fetched, -102 on denied permission, or -135 on an exception.
    ''' </summary>
    Private Function myLoadScores(sWebsiteID As String) As Integer
        Try
            Dim iReturn As Integer

            ' Cleared first, so a failed lookup leaves no ID from an earlier load.
            msWebsiteID = ""

            'Look for a score
            Dim oScore As EScore.GetSummaryResult = Nothing
            Dim oWebsites As List(Of EWebsite.ListItem)
            ' A missing list sets -101, which skips every later step and leaves the labels as they
            ' were.
            oWebsites = ApiEWebsiteList.GetWebsiteListAccessViewAsList(ErrorDescription)
            If (oWebsites Is Nothing) Then
                iReturn = -101
            End If

            'Look for a websiteid
            If (iReturn = 0) Then
                ' The requested ID is used only if it appears in the accessible list.
                Dim bFound As Boolean = ApiEWebsiteList.IsWebsiteIDFound(oWebsites, sWebsiteID)
                If (bFound) Then
                    msWebsiteID = sWebsiteID
                ElseIf (AccGuidHelper.IsValidGuidAndNotNullGuid(msWebsiteID, "B")) Then
                    bFound = ApiEWebsiteList.IsWebsiteIDFound(oWebsites, sWebsiteID)
                    If Not bFound Then
                        msWebsiteID = ""
                    End If
                End If
                ' Falls back to the first website, so a saved ID missing from a list of three
                ' still shows the first site, with the change link visible.
                If (Not bFound And oWebsites.Count > 0) Then
                    msWebsiteID = oWebsites(0).WebsiteID
                    bFound = True
                End If
                If (bFound) Then
                    ' The name shown comes from the list entry matching the chosen ID.
                    Dim oW As EWebsite.ListItem = ApiEWebsiteList.FindByWebsiteID(oWebsites, msWebsiteID)
                    lblSelectedWebsite1.Text = "For"
                    lblSelectedWebsite2.Text = oW.Name
                    ' Changing makes sense only when more than one website is available.
                    lblChangeWebsite.Visible = (oWebsites.Count > 1)
                Else
                    lblSelectedWebsite1.Text = ""
                    lblSelectedWebsite2.Text = ""
                    lblChangeWebsite.Visible = False
                End If
            End If

            ' With an empty website list no ID is chosen and no summary is fetched, yet iReturn
            ' stays 0, so the labels below show a total of 0 and blank figures and an empty ID is
            ' saved to the settings.
            If (iReturn = 0 AndAlso msWebsiteID.Length > 0) Then
                oScore = ApiEScore.GetSummary(msWebsiteID, False, ErrorDescription)
                ' A missing summary gives -101; a summary flagged PermissionDenied gives -102 with
                ' its own message.
                If (oScore Is Nothing) Then
                    iReturn = -101
                ElseIf (oScore.PermissionDenied) Then
                    ErrorDescription = "Permission denied"
                    iReturn = -102
                End If
            End If

            If (iReturn = 0) Then

                'Set the color of the arrows
                Dim bGreen As Color = Color.SeaGreen
                Dim bRed As Color = Color.Firebrick

                'Set the months and totals
                Dim sMOpen(3) As String
                Dim sMResponse(3) As String
                Dim sMRefer(3) As String
                Dim iMColorOpen(3) As Color
                Dim iMColorResponse(3) As Color
                Dim iMColorRefer(3) As Color
                Dim sMMonth(3) As String
                Dim iTotal As Integer = 0
                Dim i As Integer
                ' Slot 0 of each array holds the overall total and slots 1 to 3 hold Months(0) to
                ' Months(2); every color starts green.
                For i = 0 To 3
                    sMOpen(i) = ""
                    sMResponse(0) = ""
                    sMRefer(i) = ""
                    iMColorOpen(i) = bGreen
                    iMColorResponse(i) = bGreen
                    iMColorRefer(i) = bGreen
                    sMMonth(i) = ""
                Next

                'Set the totals
                If (oScore IsNot Nothing) Then
                    sMOpen(0) = oScore.TotalOpenEmail.ToString
                    sMResponse(0) = oScore.TotalPositiveResponse.ToString
                    sMRefer(0) = oScore.TotalReferral.ToString
                    ' The big number is the sum of the three totals, so 10 opens, 3 responses and
                    ' 2 referrals show as " 15", and 1234 shows as " 1,234".
                    iTotal = oScore.TotalOpenEmail + oScore.TotalPositiveResponse + oScore.TotalReferral

                    'Set the values for each month
                    For i = 0 To 2
                        ' When the summary has fewer than three months the rest read "0" with a
                        ' blank month heading.
                        If (oScore.Months.Count > i) Then
                            sMOpen(i + 1) = oScore.Months(i).TotalOpenEmail.ToString
                            sMResponse(i + 1) = oScore.Months(i).TotalPositiveResponse.ToString
                            sMRefer(i + 1) = oScore.Months(i).TotalReferral.ToString
                            ' "MMM" gives the abbreviated month name in the current culture.
                            sMMonth(i + 1) = oScore.Months(i).MonthDate.ToString("MMM")
                        Else
                            sMOpen(i + 1) = "0"
                            sMResponse(i + 1) = "0"
                            sMRefer(i + 1) = "0"
                            sMMonth(i + 1) = ""
                        End If
                    Next

                    'Set the colors
                    For i = 1 To 2
                        ' The values were stored as text above and CInt reads them back. Every
                        ' compared slot must hold a number, which the "0" fallback ensures for
                        ' missing months. A month turns red when it is smaller than the month after
                        ' it in Months, the month before it in time.
                        If (CInt(sMOpen(i)) < CInt(sMOpen(i + 1))) Then
                            ' For example, sMOpen(1) = "5" and sMOpen(2) = "8" turns slot 1 red;
                            ' equal values stay green.
                            iMColorOpen(i) = bRed
                        End If
                        If (CInt(sMResponse(i)) < CInt(sMResponse(i + 1))) Then
                            iMColorResponse(i) = bRed
                        End If
                        If (CInt(sMRefer(i)) < CInt(sMRefer(i + 1))) Then
                            iMColorRefer(i) = bRed
                        End If
                    Next

                End If

                'Set the text
                lblScoreTotal.Text = " " & iTotal.ToString("#,##0")
                ' Column 1 holds the totals, and columns 2 to 4 hold slots 1 to 3, the newest
                ' month first.
                lblHeadMonth1.Text = sMMonth(1)
                lblHeadMonth2.Text = sMMonth(2)
                lblHeadMonth3.Text = sMMonth(3)
                ' The total labels read as a sum, open plus responses plus referrals equals the
                ' figure in lblScoreTotal.
                lblScoreOpen1.Text = sMOpen(0) & " Looks +"
                lblScorePosRes1.Text = sMResponse(0) & " Looks +"
                lblScoreRefer1.Text = sMRefer(0) & " Looks ="
                lblScoreOpen2.Text = sMOpen(1)
                lblScorePosRes2.Text = sMResponse(1)
                lblScoreRefer2.Text = sMRefer(1)
                lblScoreOpen3.Text = sMOpen(2)
                lblScorePosRes3.Text = sMResponse(2)
                lblScoreRefer3.Text = sMRefer(2)
                lblScoreOpen4.Text = sMOpen(3)
                lblScorePosRes4.Text = sMResponse(3)
                lblScoreRefer4.Text = sMRefer(3)

                'Set the colors -> always turn color, so this can be refreshed
                lblScoreOpen1.ForeColor = Color.Black
                lblScorePosRes1.ForeColor = Color.Black
                lblScoreRefer1.ForeColor = Color.Black
                lblScoreOpen2.ForeColor = iMColorOpen(1)
                lblScorePosRes2.ForeColor = iMColorResponse(1)
                lblScoreRefer2.ForeColor = iMColorRefer(1)
                lblScoreOpen3.ForeColor = iMColorOpen(2)
                lblScorePosRes3.ForeColor = iMColorResponse(2)
                lblScoreRefer3.ForeColor = iMColorRefer(2)
                ' The last column, the oldest month shown, has no older month to compare with, so
                ' it stays black.
                lblScoreOpen4.ForeColor = Color.Black
                lblScorePosRes4.ForeColor = Color.Black
                lblScoreRefer4.ForeColor = Color.Black

                'Set score
                tblScore.Height = lblScoreTotal.Height
                ' Matches the height of the total label, as the table is above, so the row lines
                ' up.
                lblScoreInterest.Height = lblScoreTotal.Height

            End If

            'UPDATE WEBSITE ID
            If (iReturn = 0) Then
                ' Saved only on success, so the next SetupForm starts with the same website.
                mUserSettings.EmWebsiteID = msWebsiteID
            End If

            Return iReturn
        Catch ex As Exception
            ErrorDescription = "Unable to load the OA Scores: " & ex.ToString
            ' Any exception during loading leaves the labels partly filled and the settings
            ' unchanged.
            Return -135
        End Try
    End Function

    ''' <summary>
    ''' The button and its label share this handler.
    ''' </summary>
    Private Sub btnSnapshot_Click(sender As Object, e As EventArgs) Handles btnSnapshot.Click, lblSnapshot.Click
        If myShapshot() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the bar chart form in snapshot mode as a modal dialog; the Using block disposes it
    ''' once it is closed. Returns 0, the form's own setup code, or -211 on an exception.
    ''' </summary>
    Private Function myShapshot() As Integer
        ErrorDescription = ""
        Try
            Dim iReturn As Integer
            Using cForm As New frmEMScoresBarChartApi
                With cForm
                    ' The dialog is shown only if setup returns 0; otherwise the form's error text
                    ' is passed on.
                    iReturn = .SetupForSnapshot("", False)
                    If (iReturn = 0) Then
                        .ShowDialog(Me)
                        .Close()
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
            Return iReturn
        Catch ex As Exception
            ErrorDescription = "Error in myShapshot: " & ex.ToString
            Return -211
        End Try
    End Function

    Private Sub btnPositiveResponse_Click(sender As Object, e As EventArgs) Handles btnPositiveResponse.Click, lblPositiveResponse.Click
        If myPositiveResponse() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as myShapshot but sets up the positive-response chart; -211 on an exception.
    ''' </summary>
    Private Function myPositiveResponse() As Integer
        ErrorDescription = ""
        Try
            Dim iReturn As Integer
            Using cForm As New frmEMScoresBarChartApi
                With cForm
                    iReturn = .SetupForPositiveResponse(0, Nothing, False)
                    If (iReturn = 0) Then
                        .ShowDialog(Me)
                        .Close()
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
            Return iReturn
        Catch ex As Exception
            ErrorDescription = "Error in myPositiveResponse: " & ex.ToString
            Return -211
        End Try
    End Function

    Private Sub btnOpenEmail_Click(sender As Object, e As EventArgs) Handles btnOpenEmail.Click, lblOpenEmail.Click
        'Console OE
        If myOpenEmail() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Same flow, set up for the opened-email chart; -212 on an exception.
    ''' </summary>
    Private Function myOpenEmail() As Integer
        ErrorDescription = ""
        Try
            Dim iReturn As Integer
            Using cForm As New frmEMScoresBarChartApi
                With cForm
                    iReturn = .SetupForOpenEmail(0, Nothing, False)
                    If (iReturn = 0) Then
                        .ShowDialog(Me)
                        .Close()
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
            Return iReturn
        Catch ex As Exception
            ErrorDescription = "Error in myOpenEmail: " & ex.ToString
            Return -212
        End Try
    End Function

    Private Sub btnReferral_Click(sender As Object, e As EventArgs) Handles btnReferral.Click, lblReferral.Click
        'Console Referral
        If myReferral() <> 0 Then
            oaMsgBox(Me, ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Same flow, set up for the referral chart; -213 on an exception.
    ''' </summary>
    Private Function myReferral() As Integer
        ErrorDescription = ""
        Try
            Dim iReturn As Integer
            Using cForm As New frmEMScoresBarChartApi
                With cForm
                    iReturn = .SetupForReferral(0, Nothing, False)
                    If (iReturn = 0) Then
                        .ShowDialog(Me)
                        .Close()
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
            Return iReturn
        Catch ex As Exception
            ErrorDescription = "Error in myReferral: " & ex.ToString
            Return -213
        End Try
    End Function

    ''' <summary>
    ''' Shared by the four link labels to underline the hovered label; the old font is disposed only
    ''' after the new one is assigned, so the label never holds a disposed font.
    ''' </summary>
    Private Sub lblSnapshot_MouseEnter(sender As Object, e As EventArgs) Handles lblSnapshot.MouseEnter, lblPositiveResponse.MouseEnter, lblOpenEmail.MouseEnter, lblReferral.MouseEnter
        Dim ls As Label = TryCast(sender, Label)
        If (ls IsNot Nothing) Then
            Dim oOld As Font = ls.Font
            ls.Font = New Font(oOld, FontStyle.Underline Or FontStyle.Bold)
            oOld.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Drops the underline but keeps bold, undoing the MouseEnter change.
    ''' </summary>
    Private Sub lblSnapshot_MouseLeave(sender As Object, e As EventArgs) Handles lblSnapshot.MouseLeave, lblPositiveResponse.MouseLeave, lblOpenEmail.MouseLeave, lblReferral.MouseLeave
        Dim ls As Label = TryCast(sender, Label)
        If (ls IsNot Nothing) Then
            Dim oOld As Font = ls.Font
            ls.Font = New Font(oOld, FontStyle.Bold)
            oOld.Dispose()
        End If
    End Sub

    Private Sub lblChangeWebsite_Click(sender As Object, e As EventArgs) Handles lblChangeWebsite.Click
        'Bring up lookup table, similar to frmEMWebsiteConsoleApi

        On Error Resume Next
        ' The error text is prefixed here; On Error Resume Next skips any exception raised in this
        ' handler itself.
        If (myChangeWebsite() <> 0) Then
            oaMsgBox(Me, "Error in myChangeWebsite: " & ErrorDescription, "")
        End If

    End Sub

    ''' <summary>
    ''' Uses its own function name as the status: the picker's setup code, the result of reloading,
    ''' or -134 on an exception.
    ''' </summary>
    Private Function myChangeWebsite() As Integer
        Try
            Dim bChanged As Boolean
            Dim sReturnID As String = ""
            Using cForm As New frmEMWebsiteConsoleApi()
                With cForm
                    ' The current ID is passed so the picker can start from it.
                    myChangeWebsite = .SetupForSelect(msWebsiteID)
                    If (myChangeWebsite = 0) Then
                        .ShowDialog(Me)
                        bChanged = .Changed
                        sReturnID = .SelectedID
                    Else
                        ErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
            ' Reloads when the picker reports a change or returns an ID; an ID that isn't
            ' accessible makes myLoadScores fall back to the first website.
            If (myChangeWebsite = 0 And (bChanged Or sReturnID.Length > 0)) Then
                myChangeWebsite = myLoadScores(sReturnID)
            End If
        Catch ex As Exception
            myChangeWebsite = -134
            ErrorDescription = ex.ToString
        End Try
    End Function


    ''' <summary>
    ''' Resizes the form only when it already fits the working area: each side becomes 800 on
    ''' screens larger than 800, otherwise the screen size at position 0. A 600-wide form moves left
    ''' by CInt((800 - 600) / 2) = 100 as it grows to 800, keeping its center. An exception leaves
    ''' the form at its designed size.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim screenSize As Drawing.Size
            Dim frmSize As Drawing.Size
            Dim frmLoc As Drawing.Point
            screenSize = My.Computer.Screen.WorkingArea.Size
            If screenSize.Width >= Me.Size.Width Then
                If screenSize.Height >= Me.Size.Height Then
                    'fit screen
                    frmLoc = Me.Location
                    frmSize = My.Computer.Screen.WorkingArea.Size
                    If screenSize.Width > 800 Then
                        frmLoc.X = frmLoc.X - CInt((800 - Me.Size.Width) / 2)
                        frmSize.Width = 800
                    ElseIf screenSize.Width < Me.MinimumSize.Width Then
                        frmLoc.X = 0
                        frmSize.Width = Me.MinimumSize.Width
                    Else
                        frmLoc.X = 0
                        frmSize.Width = screenSize.Width
                    End If
                    If screenSize.Height > 800 Then
                        frmLoc.Y = frmLoc.Y - CInt((800 - Me.Size.Height) / 2)
                        frmSize.Height = 800
                    ElseIf screenSize.Height < Me.MinimumSize.Height Then
                        frmLoc.Y = 0
                        frmSize.Height = Me.MinimumSize.Height
                    Else
                        frmLoc.Y = 0
                        frmSize.Height = screenSize.Height
                    End If
                    Me.Size = frmSize
                    Me.Location = frmLoc
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
End Namespace
