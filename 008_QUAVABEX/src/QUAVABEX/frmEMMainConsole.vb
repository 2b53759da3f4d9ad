' Runs a console window that shows an email-marketing score total for one chosen website and opens
' the related tool windows from paired buttons and labels. SetupForm must run first: it stores the
' settings, category cache and search result, then calls myLoadScores, which picks the website,
' shows its name and fetches the score summary. Each my* helper returns 0 on success or a negative
' code and leaves the reason in msErrorDescription, which its click handler shows in a message
' box. The website-editing and website-selection actions both call myLoadScores again, and it
' writes the chosen website back into the shared user settings.
Imports DorvaZa
Imports DorvaZa.CatCache

Namespace QUAVABEX
Public Class frmEMMainConsole

    ''' <summary>
    ''' Last error text, set by whichever call failed most recently; read through ErrorDescription.
    ''' </summary>
    Private msErrorDescription As String
    Private mUserSettings As AccPBUserSettingsNet
    Private mCats As CacheListResult
    Private mSearchResult As AccPBSearchResult
    Private msCurrentEntryID As String
    ''' <summary>
    ''' Website whose scores are on screen, or "" when none could be chosen; myChangeWebsite passes
    ''' it as the current selection.
    ''' </summary>
    Private msWebsiteID As String

    ''' <summary>
    ''' Turns a never-set error into "" so callers can concatenate it without a null check.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success, -815 when a required argument is Nothing, or -135 on an exception, and
    ''' the error text is left in ErrorDescription. sCurrentEntryID is stored without any check, so
    ''' it may be Nothing.
    ''' </summary>
    Public Function SetupForm(ByVal uUserSettings As AccPBUserSettingsNet, ByVal uCats As CacheListResult, ByVal uSearchResult As AccPBSearchResult, ByVal sCurrentEntryID As String) As Integer

        Dim iReply As Integer

        Try

            Me.Icon = My.Resources.ico101
            msWebsiteID = ""

            ' Lets the label size itself to its text so its width can be measured. It is then
            ' fixed at that width plus 4 pixels, so that myLoadScores can later set its height,
            ' which an auto-sized label would override.
            lblScoreInterest.AutoSize = True
            lblScoreInterest.Refresh()
            Dim nWidthWithText As Integer = lblScoreInterest.Width
            lblScoreInterest.AutoSize = False
            lblScoreInterest.Width = nWidthWithText + 4

            'Validate
            If iReply = 0 Then
                If uUserSettings Is Nothing Then
                    iReply = -815
                    msErrorDescription = "Unable to setup the form. UserSettings is not set."
                Else
                    mUserSettings = uUserSettings
                End If
            End If
            If iReply = 0 Then
                If uCats Is Nothing Then
                    iReply = -815
                    msErrorDescription = "Unable to setup the form. Category object is not set."
                Else
                    mCats = uCats
                End If
            End If
            If iReply = 0 Then
                If uSearchResult Is Nothing Then
                    iReply = -815
                    msErrorDescription = "Unable to setup the form. Search Result object is not set."
                Else
                    mSearchResult = uSearchResult
                End If
            End If
            If iReply = 0 Then
                msCurrentEntryID = sCurrentEntryID
            End If

            ' The website last saved in the settings is the preferred one to show.
            If iReply = 0 Then
                iReply = myLoadScores(mUserSettings.EmWebsiteID)
            End If

        Catch ex As Exception
            iReply = -135
            msErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try

        Return iReply
    End Function

    ''' <summary>
    ''' Chooses a website in this order: the requested sWebsiteID if it is in the accessible list,
    ''' otherwise the first listed website. It then shows that website's score total and saves the
    ''' choice. Returns -101 when the list or summary cannot be fetched, -102 when permission is
    ''' denied, -135 on an exception, and otherwise 0.
    ''' </summary>
    Private Function myLoadScores(ByVal sWebsiteID As String) As Integer

        Dim iReply As Integer

        Try

            ' Cleared up front, so a failure below leaves no website selected.
            msWebsiteID = ""

            Dim oScore As EScore.GetSummaryResult = Nothing

            'Check the setting (or first)
            Dim oWebsites As List(Of EWebsite.ListItem) = ApiEWebsiteList.GetWebsiteListAccessViewAsList(msErrorDescription)
            ' A Nothing list means the fetch failed, while an empty list is not an error: it falls
            ' through to "no website".
            If oWebsites Is Nothing Then iReply = -101

            'Is the default website ok?
            Dim bIsValid As Boolean
            If iReply = 0 Then
                bIsValid = ApiEWebsiteList.IsWebsiteIDFound(oWebsites, sWebsiteID)
                If bIsValid Then
                    msWebsiteID = sWebsiteID
                ElseIf AccGuidHelper.IsValidGuidAndNotNullGuid(msWebsiteID, "B") = True Then
                    bIsValid = ApiEWebsiteList.IsWebsiteIDFound(oWebsites, msWebsiteID)
                    If Not bIsValid Then msWebsiteID = ""
                End If

                ' Falls back to the first website. With an empty list bIsValid stays False and
                ' msWebsiteID stays "".
                If Not bIsValid AndAlso oWebsites?.Count > 0 Then
                    msWebsiteID = oWebsites(0).WebsiteID
                    bIsValid = True
                End If
            End If

            'Show it
            If iReply = 0 Then
                ' The change link only makes sense when there is more than one website to pick
                ' from.
                If bIsValid Then
                    Dim oWeb As EWebsite.ListItem = ApiEWebsiteList.FindByWebsiteID(oWebsites, msWebsiteID)
                    lblSelectedWebsite1.Text = "For"
                    lblSelectedWebsite2.Text = oWeb.Name
                    lblChangeWebsite.Visible = oWebsites.Count > 1
                Else
                    lblSelectedWebsite1.Text = ""
                    lblSelectedWebsite2.Text = ""
                    lblChangeWebsite.Visible = False
                End If
            End If

            'Get it
            If iReply = 0 AndAlso msWebsiteID.Length > 0 Then
                oScore = ApiEScore.GetSummary(msWebsiteID, True, msErrorDescription)

                If oScore Is Nothing Then
                    iReply = -101
                ElseIf oScore.PermissionDenied Then
                    msErrorDescription = "Permission denied"
                    iReply = -102
                End If
            End If

            'Show it
            If iReply = 0 Then
                If oScore IsNot Nothing Then
                    ' Example: 1200 referrals + 300 opened emails + 45 positive responses gives "
                    ' 1,545". The leading space is part of the displayed text.
                    Dim nTotal As Integer = oScore.TotalReferral + oScore.TotalOpenEmail + oScore.TotalPositiveResponse
                    lblScoreTotal.Text = " " & nTotal.ToString("#,##0")
                Else
                    lblScoreTotal.Text = " 0"
                End If

                ' Aligns the table and the interest label with the total label's height after its
                ' text has changed.
                tblScore.Height = lblScoreTotal.Height
                lblScoreInterest.Height = lblScoreTotal.Height
            End If

            'Save the selection
            If iReply = 0 Then
                ' Persists the choice, including "" when no website exists, so the next SetupForm
                ' starts from it.
                mUserSettings.EmWebsiteID = msWebsiteID
            End If

        Catch ex As Exception
            iReply = -135
            msErrorDescription = "Unable to load the OA Scores: " & ex.ToString
        End Try

        Return iReply
    End Function

    Private Sub btnEmailDoc_Click(sender As Object, e As EventArgs) Handles btnEmailDoc.Click, lblEmailDoc.Click
        If myEmailDoc(Me) <> 0 Then
            oaMsgBox(Me, "Error in Email Documents: " & ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the document console modally over fParent, but only if its Setup_Console call returns
    ''' 0. Otherwise that window's error text is copied here.
    ''' </summary>
    Private Function myEmailDoc(fParent As Form) As Integer

        Dim iReply As Integer

        Try
            Using dFrm As New frmEMEmailMergeDocConsoleApi

                With dFrm

                    iReply = .Setup_Console()

                    If iReply = 0 Then
                        .ShowDialog(fParent)
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
        Catch ex As Exception
            iReply = -133
            msErrorDescription = ex.ToString
        End Try

        Return iReply

    End Function

    Private Sub btnWebsites_Click(sender As Object, e As EventArgs) Handles btnWebsites.Click, lblWebsites.Click
        If myWebsite() <> 0 Then
            oaMsgBox(Me, "Error in Websites: " & ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the website console for editing. If the user changed anything, it reloads the scores
    ''' because the selected website may no longer exist.
    ''' </summary>
    Private Function myWebsite() As Integer

        Dim iReply As Integer
        Dim bChanged As Boolean

        Try
            Using dFrm As New frmEMWebsiteConsoleApi

                With dFrm

                    iReply = .SetupForEdit()

                    If iReply = 0 Then
                        .ShowDialog(Me)
                        bChanged = .Changed
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            'Did something change?
            If iReply = 0 And bChanged Then
                ' An empty requested ID leaves the choice to myLoadScores' fallback logic instead
                ' of reusing the old selection.
                iReply = myLoadScores("")
            End If

        Catch ex As Exception
            iReply = -134
            msErrorDescription = ex.ToString
        End Try

        Return iReply

    End Function

    Private Sub btnCampaigns_Click(sender As Object, e As EventArgs) Handles btnCampaigns.Click, lblCampaigns.Click
        If myCampaignConsole() <> 0 Then
            oaMsgBox(Me, "Error in Campaign Console: " & ErrorDescription, "")
        End If
    End Sub

    Private Function myCampaignConsole() As Integer

        Dim iReply As Integer

        Try
            Using dFrm As New frmEMCampaignConsoleApi
                With dFrm
                    ' An empty argument is passed to SetupForEdit, so no particular campaign is
                    ' pre-selected from here.
                    iReply = .SetupForEdit("")

                    If iReply = 0 Then
                        .ShowDialog(Me)
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
        Catch ex As Exception
            iReply = -134
            msErrorDescription = ex.ToString
        End Try

        Return iReply

    End Function

    Private Sub btnVerifiedEmails_Click(sender As Object, e As EventArgs) Handles btnVerifiedEmails.Click, lblVerifiedEmails.Click
        If myVerifiedEmail() <> 0 Then
            oaMsgBox(Me, "Error in VerifiedEmails: " & ErrorDescription, "")
        End If
    End Sub

    Private Function myVerifiedEmail() As Integer
        Dim iReply As Integer

        Try
            Using dFrm As New frmEMVerifiedEmailConsoleApi
                With dFrm
                    iReply = .SetupForEdit()

                    If iReply = 0 Then
                        .ShowDialog(Me)
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

        Catch ex As Exception
            iReply = -134
            msErrorDescription = ex.ToString
        End Try

        Return iReply
    End Function

    Private Sub btnSendEmails_Click(sender As Object, e As EventArgs) Handles btnSendEmails.Click, lblSendEmails.Click
        If mySendEmail(Me) <> 0 Then
            ' Unlike the other handlers, the error text is shown without a prefix.
            oaMsgBox(Me, msErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Delegates the sending wizard to AccEMSendEmails, passing the global folder cache plus the
    ''' category, search result and entry given to SetupForm. The "skip how-to" preference is saved
    ''' back only when sending returns 0.
    ''' </summary>
    Private Function mySendEmail(fParent As Form) As Integer
        Dim iReply As Integer

        Try
            Dim acc As New AccEMSendEmails

            acc.SkipHowTo = mUserSettings.EmSendWizSkipHowTo
            iReply = acc.SendEmails(fParent, gDbmainFrm.mFolderCacheNet, mCats, mSearchResult, msCurrentEntryID)

            If iReply <> 0 Then
                msErrorDescription = acc.ErrorDescription
            Else
                mUserSettings.EmSendWizSkipHowTo = acc.SkipHowTo
            End If

        Catch ex As Exception
            iReply = -133
            msErrorDescription = ex.ToString
        End Try

        Return iReply

    End Function

    Private Sub btnStatistics_Click(sender As Object, e As EventArgs) Handles btnStatistics.Click, lblStatistics.Click
        ' Any runtime error in this handler, including one raised while showing the message, is
        ' ignored.
        On Error Resume Next
        If myStatistics() <> 0 Then
            oaMsgBox(Me, "Error in myStatistics: " & ErrorDescription, "")
        End If
    End Sub

    Private Function myStatistics() As Integer

        Dim iReply As Integer

        Try
            Using dFrm As New frmEMScoresConsole
                With dFrm
                    ' The statistics window receives the same settings object, so settings changes
                    ' made there are shared with this form.
                    iReply = .SetupForm(mUserSettings)

                    If iReply = 0 Then
                        .ShowDialog(Me)
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using
        Catch ex As Exception
            iReply = -134
            msErrorDescription = ex.ToString
        End Try

        Return iReply

    End Function

    Private Sub lblChangeWebsite_Click(sender As Object, e As EventArgs) Handles lblChangeWebsite.Click
        On Error Resume Next
        If myChangeWebsite() <> 0 Then
            oaMsgBox(Me, "Error in myChangeWebsite: " & ErrorDescription, "")
        End If
    End Sub

    ''' <summary>
    ''' Opens the website console in selection mode with the current website pre-selected. The
    ''' scores are reloaded when the list changed or the user picked an ID. A picked ID that is not
    ''' accessible falls back as in myLoadScores.
    ''' </summary>
    Private Function myChangeWebsite() As Integer

        Dim iReply As Integer
        Dim bChanged As Boolean

        Try
            Dim sSelectedID As String = ""
            Using dFrm As New frmEMWebsiteConsoleApi
                With dFrm
                    iReply = .SetupForSelect(msWebsiteID)

                    If iReply = 0 Then
                        .ShowDialog(Me)
                        bChanged = .Changed
                        sSelectedID = .SelectedID
                    Else
                        msErrorDescription = .ErrorDescription
                    End If
                End With
            End Using

            ' When the list changed but nothing was picked, sSelectedID is "" and myLoadScores
            ' chooses the fallback website.
            If iReply = 0 And (bChanged Or sSelectedID.Length > 0) Then
                iReply = myLoadScores(sSelectedID)
            End If

        Catch ex As Exception
            iReply = -134
            msErrorDescription = ex.ToString
        End Try

        Return iReply

    End Function

    ''' <summary>
    ''' Shared hover effect for all six action labels: bold plus underline on enter, plain bold on
    ''' leave.
    ''' </summary>
    Private Sub lblEmailDoc_MouseEnter(sender As Object, e As EventArgs) Handles lblEmailDoc.MouseEnter, lblWebsites.MouseEnter, lblVerifiedEmails.MouseEnter, lblStatistics.MouseEnter, lblSendEmails.MouseEnter, lblCampaigns.MouseEnter
        Dim oLbl As Label = TryCast(sender, Label)
        If oLbl IsNot Nothing Then
            Dim oOldFont As Font = oLbl.Font
            ' The old font is disposed only after the label holds the replacement, so a label is
            ' never left pointing at a disposed font.
            oLbl.Font = New Font(oOldFont, FontStyle.Bold Or FontStyle.Underline)
            oOldFont.Dispose()
        End If
    End Sub

    Private Sub lblEmailDoc_MouseLeave(sender As Object, e As EventArgs) Handles lblEmailDoc.MouseLeave, lblWebsites.MouseLeave, lblVerifiedEmails.MouseLeave, lblStatistics.MouseLeave, lblSendEmails.MouseLeave, lblCampaigns.MouseLeave
        Dim oLbl As Label = TryCast(sender, Label)
        If oLbl IsNot Nothing Then
            Dim oOldFont As Font = oLbl.Font
            oLbl.Font = New Font(oOldFont, FontStyle.Bold)
            oOldFont.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Marks the link visited and opens the help page with the system's default handler. Any
    ''' failure to launch is swallowed.
    ''' </summary>
    Private Sub linkHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkHelp.LinkClicked
        Try
            linkHelp.LinkVisited = True
            System.Diagnostics.Process.Start("https://support.example")
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Resizes and repositions the window at load, but only when the current window already fits
    ''' inside the screen's working area. Any error leaves the designer size unchanged.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Check the screen
        Try
            Dim scrSize As System.Drawing.Size = My.Computer.Screen.WorkingArea.Size
            If scrSize.Width >= Me.Size.Width Then
                If scrSize.Height >= Me.Size.Height Then
                    Dim frmSize As System.Drawing.Size = My.Computer.Screen.WorkingArea.Size
                    Dim loc As System.Drawing.Point = Me.Location
                    ' On a wide screen the width is capped at 800, and X shifts left by half the
                    ' growth to keep the window centred. Example: a 600-pixel form moves left by
                    ' (800-600)/2 = 100.
                    If scrSize.Width > 800 Then
                        loc.X = loc.X - ((800 - Me.Size.Width) / 2)
                        frmSize.Width = 800
                    ElseIf scrSize.Width < Me.MinimumSize.Width Then
                        loc.X = 0
                        frmSize.Width = Me.MinimumSize.Width
                    Else
                        loc.X = 0
                        frmSize.Width = scrSize.Width
                    End If
                    ' The height follows the same rules as the width, capped at 800 and shifted up
                    ' by half the growth.
                    If scrSize.Height > 800 Then
                        loc.Y = loc.Y - ((800 - Me.Size.Height) / 2)
                        frmSize.Height = 800
                    ElseIf scrSize.Height < Me.MinimumSize.Height Then
                        loc.Y = 0
                        frmSize.Height = Me.MinimumSize.Height
                    Else
                        loc.Y = 0
                        frmSize.Height = scrSize.Height
                    End If
                    ' Size is applied before Location, so the shifted position matches the new
                    ' dimensions.
                    Me.Size = frmSize
                    Me.Location = loc

                End If

            End If
        Catch
            'Not a big problem
        End Try

    End Sub
End Class
End Namespace
