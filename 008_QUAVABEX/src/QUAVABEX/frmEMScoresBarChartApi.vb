' Shows email campaign scores for up to three campaigns or campaign groups as a bar chart next to
' an HTML page of explanations and a score table. Each public Setup method resets the state and
' sets one mode flag (snapshot, positive response, open email or referral). mySetupForm and
' mySetupFormPart2 then check the IDs, fetch one result per ID from ApiEScore into mCampaignData,
' write the page and draw the chart, stopping at the first nonzero code. The mode flags,
' miCampaignCount, msCampaignIDs and mCampaignData are shared by every builder, and each builder
' indexes them from 0 to miCampaignCount - 1. The selection buttons rerun part 2 in the current
' mode. The totals and percent buttons redraw only the chart.
Imports DorvaZa

Namespace QUAVABEX
Public Class frmEMScoresBarChartApi
#Region " Variables and Constants "

	''' <summary>
	''' Upper limit on how many IDs the current mode accepts: 1 for the snapshot and 3 for the other
	''' modes. The selection dialogs also read it to choose between single and multi-select.
	''' </summary>
	Private miCampaignCount_Max As Integer
	''' <summary>
	''' Number of IDs that passed validation. Every loop over msCampaignIDs, mCampaignData, table
	''' cells and chart series stops at this count, and a value of zero shows the get-started panel.
	''' </summary>
	Private miCampaignCount As Integer
	''' <summary>
	''' Validated IDs in the order they were given. The array is Nothing whenever the count is zero
	''' or validation failed part way.
	''' </summary>
	Private msCampaignIDs() As String
	''' <summary>
	''' One fetched result per entry of msCampaignIDs, at the same index. Index j becomes table
	''' column j and chart series j.
	''' </summary>
	Private mCampaignData() As EScore.GetCampaignResult
	''' <summary>
	''' Passed to every ApiEScore fetch. It is set by the Setup caller, and afterwards by the
	''' selection path used: False from the campaign button, True from the group button.
	''' </summary>
	Private mbIsCampaignGroup As Boolean
	''' <summary>
	''' When True the chart plots raw counts; when False it plots percentages. myClearSetup sets it
	''' to False, and only SetupForSnapshot turns it back on.
	''' </summary>
	Private mbShowTotals As Boolean
	''' <summary>
	''' Controls whether each chart point shows its value as a label. The Show/Hide Values button
	''' toggles it.
	''' </summary>
	Private mbShowValues As Boolean

	''' <summary>
	''' Each display name serves as a table row header, an h3 heading and a chart X value, so one
	''' score carries the same label in all three places.
	''' </summary>
	Private Const mcDisplay_SentEmailDelivered As String = "Sent Email Delivered"
	Private Const mcDisplay_PositiveResponse As String = "Positive Response Score"
	Private Const mcDisplay_ReferFriendLinkClicked As String = "Refer Friend Link"
	Private Const mcDisplay_SocialMediaLinkClicked As String = "Social Media Link"
	Private Const mcDisplay_ForwardToFriendLinkClicked As String = "Forward to Friend Link"
	Private Const mcDisplay_CompanyWebsiteLinkClicked As String = "Your Company Website Link"
	Private Const mcDisplay_MarketingWebsiteLinkClicked As String = "Your OA Marketing Website Link"
	Private Const mcDisplay_ViewInBrowserLinkClicked As String = "View Email in Browser Link"
	Private Const mcDisplay_UserLinkClicked As String = "Your Document Link"
	Private Const mcDisplay_SentEmailsTotal As String = "Sent Emails"
	Private Const mcDisplay_OpenedEmail As String = "Opened Email Score"
	Private Const mcDisplay_BouncedEmail As String = "Bounced Email"
	Private Const mcDisplay_BadAddress As String = "Bad Email Address"
	Private Const mcDisplay_FailedEmail As String = "Failed Email"
	Private Const mcDisplay_TotalReferrals As String = "Referral Score"
	Private Const mcDisplay_ReferredFriend As String = "Referred a Friend"
	Private Const mcDisplay_ForwardedToFriend As String = "Forwarded to a Friend"
	Private Const mcDisplay_Unsubscribed As String = "Unsubscribed"
	Private Const mcDisplay_ReportSpam As String = "Report Spam"


	Private Const mcDisplay_SentEmailDelivered_Definition As String = "This is the total number of unique contacts that were successfully sent emails. This does not include emails that failed to send (not accepted by the intended mail server) or were subsequently bounced back to our email server."
	Private Const mcDisplay_PositiveResponse_Definition As String = "This is the number of times your contacts clicked on a link you included in the email or any of these links we embedded in the email for you: your company website, your OA marketing website, view in browser, forward to a friend, refer a friend. Multiple clicks by the same contact are all counted."
	Private Const mcDisplay_ReferFriendLinkClicked_Definition As String = "The number of times the 'Refer a Friend' link that we embed in the footer of your email was clicked on. The contact did not necessarily complete the referral, but did click on the link in the email. Multiple clicks by the same contact are all counted. Check your Referral Score for information on these actual referrals."
	Private Const mcDisplay_ForwardToFriendLinkClicked_Definition As String = "The number of times the 'Forward to Friend' link that we embed in the footer of your email was clicked on. The contact did not necessarily complete the forward, but did click on the link in the email. Multiple clicks by the same contact are all counted. Check your Referral Score for information on these actual referrals."
	Private Const mcDisplay_CompanyWebsiteLinkClicked_Definition As String = "The number of times your company website link that we embed in the footer of your email was clicked on. Multiple clicks by the same contact are all counted."
	Private Const mcDisplay_MarketingWebsiteLinkClicked_Definition As String = "The number of times your OA Marketing website link that you may have included in your email was clicked on. Multiple clicks by the same contact are all counted."
	Private Const mcDisplay_ViewInBrowserLinkClicked_Definition As String = "The number of times the 'view in browser' link at the top of the email was clicked. Multiple clicks by the same contact are all counted."
	Private Const mcDisplay_UserLinkClicked_Definition As String = "The number of times the link (or links) you embedded in the email was clicked on. Multiple clicks by the same contact are all counted."
	Private Const mcDisplay_SocialMediaLinkClicked_Definition As String = "The number of times any of your Social Media Block links of your email was clicked on. Multiple clicks by the same contact are all counted."

	Private Const mcDisplay_SentEmailsTotal_Definition As String = "This is the number of unique contacts that we tried to send emails. This includes emails that failed or bounced back to our server. This does not include contacts that we detected a bad email address and therefore never sent an email."
	Private Const mcDisplay_OpenedEmail_Definition As String = "This is the number of unique contacts that were detected to open the email. This could include contacts that clicked on the email but never actually looked at it. Therefore, a contact opening an email is not a good indicator of their interest in the email. Since all ‘opens’ can never be detected, the actual number of open emails could be higher."
	Private Const mcDisplay_BadAddress_Definition As String = "The number of unique contacts that had a bad email address. This means either our email server or the destination email server determined the email address is invalid."
	Private Const mcDisplay_BouncedEmail_Definition As String = "The number of unique contacts that had the email bounce back to our email server. This is often due to a bad email address, the destination server was down, your email content appeared to be spam, the contact's inbox is full, etc."
	Private Const mcDisplay_FailedEmail_Definition As String = "The number of unique contacts that had the email immediately rejected by our email server. If you get many of these, contact us to check the status of your account."

	Private Const mcDisplay_TotalReferrals_Definition As String = "This is the number of times the email was forwarded to a friend or a friend was referred using the embedded ‘Forward to a Friend’ or 'Refer a Friend' link. When the same contact is forwarded or referred multiple times, it is counted each time in this score."
	Private Const mcDisplay_ReferredFriend_Definition As String = "This is the number of times a contact was referred to you using the embedded ‘Refer a Friend’ link. When the same contact is referred multiple times, it is counted each time in this score."
	Private Const mcDisplay_ForwardedToFriend_Definition As String = "This is the number of times the email was forwarded to a friend using the embedded ‘Forward to a Friend’ link. When the same contact is forwarded the email multiple times, it is counted each time in this score."

	Private Const mcDisplay_Unsubscribed_Definition As String = "This is the number of unique contacts that completed the unsubscribe process."
	Private Const mcDisplay_ReportSpam_Definition As String = "This is the number of unique contacts that completed the 'report spam' process."

	''' <summary>
	''' Exactly one of these flags is True after a public Setup call. The three dispatchers test
	''' them in the same order (snapshot, positive response, open email, referral) and return -155
	''' if none is set.
	''' </summary>
	Private mbSetupForSnapshot As Boolean
	Private mbSetupForPositiveResponse As Boolean
	Private mbSetupForOpenEmail As Boolean
	Private mbSetupForReferral As Boolean

#End Region

	''' <summary>
	''' Set alongside every nonzero return code so callers can show the reason. It is also passed to
	''' each ApiEScore fetch call.
	''' </summary>
	Public Property ErrorDescription As String
	''' <summary>
	''' Clears every mode flag so that the Setup method calling it can set exactly one. It also
	''' resets the display flags and drops the limit to 1, which each Setup method then raises as
	''' needed.
	''' </summary>
	Private Sub myClearSetup()
		mbShowValues = False
		mbShowTotals = False
		miCampaignCount_Max = 1
		mbSetupForSnapshot = False
		mbSetupForPositiveResponse = False
		mbSetupForOpenEmail = False
		mbSetupForReferral = False
	End Sub
	''' <summary>
	''' Loads a single campaign or group for the snapshot view, which starts in totals mode with
	''' point labels shown. Returns 0 or the negative code from the setup chain.
	''' </summary>
	Public Function SetupForSnapshot(
		ByVal sCampaignID As String,
		ByVal bIsCampaignGroup As Boolean) As Integer

		myClearSetup()
		mbShowTotals = True
		mbShowValues = True
		miCampaignCount_Max = 1
		mbSetupForSnapshot = True
		' A null or empty ID gives a count of 0. The one-element array {""} is still passed, but
		' part 2 skips validation for a zero count and shows the get-started panel instead.
		Dim iCount As Integer = 0
		If String.IsNullOrEmpty(sCampaignID) = False Then
			iCount = 1
		End If
		Return mySetupForm(iCount, {sCampaignID}, bIsCampaignGroup)

	End Function
	''' <summary>
	''' Loads up to three IDs for the positive response view, starting in percent mode. iCount must
	''' not be larger than the number of elements in sCampaignIDs.
	''' </summary>
	Public Function SetupForPositiveResponse(ByVal iCount As Integer, ByVal sCampaignIDs() As String, ByVal bIsCampaignGroup As Boolean) As Integer
		myClearSetup()
		miCampaignCount_Max = 3
		mbSetupForPositiveResponse = True
		Return mySetupForm(iCount, sCampaignIDs, bIsCampaignGroup)
	End Function
	''' <summary>
	''' Same as the positive response setup, but selects the open email view, whose percentages use
	''' total emails as the base.
	''' </summary>
	Public Function SetupForOpenEmail(ByVal iCount As Integer, ByVal sCampaignIDs() As String, ByVal bIsCampaignGroup As Boolean) As Integer
		myClearSetup()
		miCampaignCount_Max = 3
		mbSetupForOpenEmail = True
		Return mySetupForm(iCount, sCampaignIDs, bIsCampaignGroup)
	End Function
	''' <summary>
	''' Same as the positive response setup, but selects the referral view.
	''' </summary>
	Public Function SetupForReferral(ByVal iCount As Integer, ByVal sCampaignIDs() As String, ByVal bIsCampaignGroup As Boolean) As Integer
		myClearSetup()
		miCampaignCount_Max = 3
		mbSetupForReferral = True
		Return mySetupForm(iCount, sCampaignIDs, bIsCampaignGroup)
	End Function
	''' <summary>
	''' Sets the form icon and clears ErrorDescription before running part 2. Any exception that
	''' escapes part 2's own handler, including one from loading the icon, returns -311.
	''' </summary>
	Private Function mySetupForm(ByVal iCount As Integer, ByVal sCampaignIDs() As String, ByVal bIsCampaignGroup As Boolean) As Integer
		Try
			Me.Icon = My.Resources.ico101
			Me.ErrorDescription = ""
			Return mySetupFormPart2(iCount, sCampaignIDs, bIsCampaignGroup)
		Catch ex As Exception
			Me.ErrorDescription = "Unable to setup form: " & ex.ToString
			Return -311
		End Try
	End Function

	''' <summary>
	''' Shared by the Setup methods and the selection buttons. The count and IDs are cleared first,
	''' so any failed check leaves the form with no campaigns rather than the previous ones. Checks
	''' run in this order: a Nothing array (-142), too few elements (-143), too many IDs (-144),
	''' then an invalid GUID (-144). The panel and buttons are refreshed whatever the outcome.
	''' Fetching, the HTML page and the chart then run in sequence while the code stays 0.
	''' </summary>
	Private Function mySetupFormPart2(ByVal iCount As Integer, ByVal sCampaignIDs() As String, ByVal bIsCampaignGroup As Boolean) As Integer
		Dim iRtn As Integer = 0
		Try
			miCampaignCount = 0
			msCampaignIDs = Nothing
			mbIsCampaignGroup = bIsCampaignGroup
			' A count of zero or less skips both array checks, so Nothing is accepted when no IDs
			' are requested.
			If iCount > 0 AndAlso sCampaignIDs Is Nothing Then
				iRtn = -142
				Me.ErrorDescription = "Invalid CampaignIDs: CampaignIDs is Nothing"
			ElseIf iCount > 0 AndAlso sCampaignIDs.GetUpperBound(0) < iCount - 1 Then
				iRtn = -143
				Me.ErrorDescription = "Invalid CampaignIDs: Not enough elements " & sCampaignIDs.GetUpperBound(0).ToString
			End If
			If iRtn = 0 Then
				' A negative count is treated as zero, meaning no selection. A count of 4 against
				' a limit of 3 fails with -144.
				If iCount < 0 Then
					iCount = 0
				ElseIf iCount > miCampaignCount_Max Then
					iRtn = -144
					Me.ErrorDescription = "Too many CampaignIDs, the maximum is " & miCampaignCount_Max.ToString
				End If
			End If
			If iRtn = 0 Then
				miCampaignCount = iCount
				If iCount > 0 Then
					ReDim msCampaignIDs(iCount - 1)
					For i As Integer = 0 To iCount - 1
						' Each ID must pass AccGuidHelper.IsValidGuid with format "B". The first
						' failure discards the IDs already copied and resets the count, so a
						' partial list is never kept.
						If AccGuidHelper.IsValidGuid(sCampaignIDs(i), "B") Then
							msCampaignIDs(i) = sCampaignIDs(i)
						Else
							iRtn = -144
							Me.ErrorDescription = "Invalid CampaignID: " & sCampaignIDs(i)
							miCampaignCount = 0
							msCampaignIDs = Nothing
							Exit For
						End If
					Next i
				End If
			End If
			' The get-started panel shows whenever no campaigns are loaded, including after a
			' failed check.
			Me.panelGetStarted.Visible = (miCampaignCount <= 0)

			' Runs before the fetch so the buttons match the flags even if a later step fails.
			myShowButtons()

			' The order matters because the HTML table and the chart both read mCampaignData,
			' which the fetch fills. When an earlier step fails, the later steps are skipped and
			' the browser and chart are not rewritten.
			If iRtn = 0 Then iRtn = myGetCampaignScores()
			If iRtn = 0 Then iRtn = mySetHtml()
			If iRtn = 0 Then iRtn = myDrawChart()
		Catch ex As Exception
			iRtn = -135
			Me.ErrorDescription = "Unable to load the scores: " & ex.ToString
		End Try
		Return iRtn
	End Function
	''' <summary>
	''' Sends control to the fetch for the current mode.
	''' </summary>
	Private Function myGetCampaignScores() As Integer
		If mbSetupForSnapshot Then
			Return myGetCampaignScores_Snapshot()
		ElseIf mbSetupForPositiveResponse Then
			Return myGetCampaignScores_PositiveResponse()
		ElseIf mbSetupForOpenEmail Then
			Return myGetCampaignScores_OpenEmail()
		ElseIf mbSetupForReferral Then
			Return myGetCampaignScores_Referral()
		Else
			Me.ErrorDescription = "Setup Value is Invalid"
			Return -155
		End If
	End Function
	''' <summary>
	''' Sends control to the page builder for the current mode. Every page builder reads
	''' mCampaignData through its table builder.
	''' </summary>
	Private Function mySetHtml() As Integer
		If mbSetupForSnapshot Then
			Return mySetHtml_Snapshot()
		ElseIf mbSetupForPositiveResponse Then
			Return mySetHtml_PositiveResponse()
		ElseIf mbSetupForOpenEmail Then
			Return mySetHtml_OpenEmail()
		ElseIf mbSetupForReferral Then
			Return mySetHtml_Referral()
		Else
			Me.ErrorDescription = "Setup Value is Invalid"
			Return -155
		End If
	End Function
	''' <summary>
	''' Sends control to the chart builder for the current mode. It is also called by the totals and
	''' percent buttons without fetching again.
	''' </summary>
	Private Function myDrawChart() As Integer
		If mbSetupForSnapshot Then
			Return myDrawChart_Snapshot()
		ElseIf mbSetupForPositiveResponse Then
			Return myDrawChart_PositiveResponse()
		ElseIf mbSetupForOpenEmail Then
			Return myDrawChart_OpenEmail()
		ElseIf mbSetupForReferral Then
			Return myDrawChart_Referral()
		Else
			Me.ErrorDescription = "Setup Value is Invalid"
			Return -155
		End If
	End Function
	''' <summary>
	''' Builds the snapshot page as one string. The "{table}" placeholder is replaced by the score
	''' table, and the body is wrapped in html and head tags with the stylesheet from myCSS. The
	''' result is written to RbWebBrowser1. With no campaigns the table builder returns "", so the
	''' explanatory text still appears without a table. An exception returns -135.
	''' </summary>
	Private Function mySetHtml_Snapshot() As Integer
		Try
			Dim sb As String
			sb = ""
			sb &= "<h2>Campaign Snapshot Explained</h2>" & System.Environment.NewLine
			sb &= "<p>The campaign snapshot is a live update of how your campaign is performing.</p>" & System.Environment.NewLine
			sb &= "<h2>Improving Your OA Attraction Score</h2>" & System.Environment.NewLine

			sb &= "<p>The OA Attraction Score is the sum of the Positive Response Score, the Open Email Score, and the Referral Score.</p>" & System.Environment.NewLine

			sb &= "<p>You can improve your marketing success by driving your score higher in future campaigns. The specific scoring tools available on the console will give you specific ideas and details on how to drive each of the scores individually.</p>" & System.Environment.NewLine

			sb &= "<p>The effects of driving each score is pretty simple. Improving the Positive Response Score will connect you 'right now' with more people that are interested in you. Improving the Open Email Score directly feeds the people that may contribute to your Positive Response Score. Finally, improving the Referral Score directly feeds the people that have an opportunity to open your email.</p>" & System.Environment.NewLine

			sb &= "<p>What should you do next? Marketing experts agree that you should review each of the scores to see exactly what affects each of them. However, while all three scores are important to improve, your initial focus should be on the Positive Response Score.</p>" & System.Environment.NewLine

			sb &= "<p>Remember, the OA Attraction Marketing<sup>TM</sup> System is designed to grow your contact list and connect you <span class='rightnow'>right now</span> with the people that are interested in you.</p>" & System.Environment.NewLine

			sb &= "<h2>Your Scores</h2>" & System.Environment.NewLine


			' The placeholder marks where the table goes: below "Your Scores" and above the
			' per-score headings. The Replace further down must run before the page is wrapped.
			sb &= "{table}"

			sb &= Me.myScoreH3(mcDisplay_SentEmailsTotal)
			sb &= "<p>This is the number of unique contacts that we tried to send emails. This includes emails that failed or bounced back to our server. This does not include contacts that we detected a bad email address and therefore never sent an email.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_SentEmailDelivered)
			sb &= "<p>This is the total number of unique contacts that were successfully sent emails. This does not include emails that failed to send (not accepted by the intended mail server) or were subsequently bounced back to our email server.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_OpenedEmail)
			sb &= "<p>This is the number of unique contacts that were detected to open the email. This could include contacts that clicked on the email but never actually looked at it. Therefore, a contact opening an email is not a good indicator of their interest in the email. Since all ‘opens’ can never be detected, the actual number of open emails could be higher.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_PositiveResponse)
			sb &= "<p>This is the number of times your contacts clicked on a link you included in the email or any of these links we embedded in the email for you: your company website, your OA marketing website, view in browser, forward to a friend, refer a friend. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_TotalReferrals)
			sb &= "<p>This is the number of times the email was forwarded to a friend or a friend was referred using the embedded ‘Forward to a Friend’ or 'Refer a Friend' link. When the same contact is forwarded or referred multiple times, it is counted each time in this score.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_Unsubscribed)
			sb &= "<p>This is the number of unique contacts that completed the unsubscribe process.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_ReportSpam)
			sb &= "<p>This is the number of unique contacts that completed the 'report spam' process.</p>" & System.Environment.NewLine


			' myScoreTable_Snapshot reads mCampaignData, so it must run after the fetch has filled
			' it.
			sb = sb.Replace("{table}", Me.myScoreTable_Snapshot)
			' The wrapper adds the head with the stylesheet and closes the body and html tags
			' around the text built so far.
			sb = "<html>" & System.Environment.NewLine _
				 & "<head>" & System.Environment.NewLine _
				 & Me.myCSS & "</head>" & System.Environment.NewLine _
				 & "<body>" & System.Environment.NewLine _
				 & sb & "<br/>" & "</body></html>" & System.Environment.NewLine

			Me.RbWebBrowser1.WriteWebBrowser2(sb)
			Return 0
		Catch ex As Exception
			ErrorDescription = "Unable to set the campaign names: " & ex.ToString
			Return -135
		End Try
	End Function
	''' <summary>
	''' Builds one row per score and one column per campaign. Each cell shows a count and its
	''' percentage of SendSuccess, for example Opened 45 of 180 delivered gives "45 (25%)". The
	''' delivered row shows only the plain count. A zero count returns "", which leaves the
	''' placeholder empty.
	''' </summary>
	Private Function myScoreTable_Snapshot() As String
		Dim sb As String = ""
		If miCampaignCount > 0 Then
			Dim sRows As String = ""
			' A single cell array is reused for every row. Each loop overwrites all entries before
			' myScoreTableRow copies them into the row string.
			Dim sCell(miCampaignCount - 1) As String
			For i As Integer = 0 To miCampaignCount - 1
				' Total emails are also divided by SendSuccess, so this cell can go above 100%.
				' For example, 200 attempted with 180 delivered gives "200 (111.11%)".
				sCell(i) = Me.myScoreTableCell(ApiEScore.Total_Emails(mCampaignData(i)), mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SentEmailsTotal, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = mCampaignData(i).SendSuccess.ToString
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SentEmailDelivered, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(ApiEScore.Total_PositiveResponse(mCampaignData(i)), mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_PositiveResponse, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).Opened, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_OpenedEmail, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(ApiEScore.Total_Referrals(mCampaignData(i)), mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_TotalReferrals, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).Unsubscribed, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_Unsubscribed, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).ReportedSpam, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_ReportSpam, sCell)

			' The tbody wraps the rows, and myScoreTableHeader adds a thead whose campaign-name
			' columns line up with the cells.
			sRows = "<tbody>" & sRows & "</tbody>" & System.Environment.NewLine
			sb = "<table>" & Me.myScoreTableHeader & sRows & "</table>" & System.Environment.NewLine

		End If
		Return sb
	End Function
	''' <summary>
	''' Replaces mCampaignData with one snapshot result per ID, using the shared group flag. A
	''' Nothing result gives -101, with the message left to the fetch call. A result marked
	''' PermissionDenied gives -102. The loop keeps going after a failure, so a later failure
	''' overwrites the code, but a later success does not clear it.
	''' </summary>
	Private Function myGetCampaignScores_Snapshot() As Integer
		Dim iRtn As Integer = 0
		Try
			mCampaignData = Nothing
			If miCampaignCount > 0 Then
				ReDim mCampaignData(miCampaignCount - 1)
				For i As Integer = 0 To miCampaignCount - 1
					mCampaignData(i) = ApiEScore.GetCampaignSnapshot(msCampaignIDs(i), mbIsCampaignGroup, ErrorDescription)
					If mCampaignData(i) Is Nothing Then
						iRtn = -101
					ElseIf mCampaignData(i).PermissionDenied Then
						iRtn = -102
						Me.ErrorDescription = "Permission denied"
					End If
				Next i
			End If
		Catch ex As Exception
			iRtn = -135
			Me.ErrorDescription = "Error in myGetCampaignScores_Snapshot: " & ex.ToString
		End Try
		Return iRtn
	End Function
	''' <summary>
	''' Clears the titles and series, then adds one bar series per campaign. Every series adds the
	''' same seven labels in the same order, so each campaign's bars land in the same categories.
	''' The points follow the table rows in reverse. A title error is returned as is; any other
	''' exception returns -135.
	''' </summary>
	Private Function myDrawChart_Snapshot() As Integer
		Try
			Me.Chart1.Titles.Clear()
			Me.Chart1.Series.Clear()
			If miCampaignCount > 0 Then
				Dim iRtn As Integer = Me.myDrawChartTitle("Campaign Snapshot")
				' The Integer is converted to Boolean here, so any nonzero title code ends drawing
				' and is returned.
				If iRtn Then Return iRtn

				For j As Integer = 0 To miCampaignCount - 1
					Dim oSeries As DataVisualization.Charting.Series = Me.myDrawChartSeries(j)
					With mCampaignData(j)
						' Totals mode plots the raw counts with no division.
						If mbShowTotals Then
							oSeries.Points.AddXY(mcDisplay_ReportSpam, .ReportedSpam)
							oSeries.Points.AddXY(mcDisplay_Unsubscribed, .Unsubscribed)
							oSeries.Points.AddXY(mcDisplay_TotalReferrals, ApiEScore.Total_Referrals(mCampaignData(j)))
							oSeries.Points.AddXY(mcDisplay_OpenedEmail, .Opened)
							oSeries.Points.AddXY(mcDisplay_PositiveResponse, ApiEScore.Total_PositiveResponse(mCampaignData(j)))
							oSeries.Points.AddXY(mcDisplay_SentEmailDelivered, .SendSuccess)
							oSeries.Points.AddXY(mcDisplay_SentEmailsTotal, ApiEScore.Total_Emails(mCampaignData(j)))
						Else
							Dim iTotal As Integer = ApiEScore.Total_Emails(mCampaignData(j))
							' Percent mode needs both SendSuccess and the total above zero.
							' Otherwise seven zero points are added so the series still has every
							' category. Example: 180 delivered with 9 unsubscribed plots 5.
							If .SendSuccess > 0 And iTotal > 0 Then
								oSeries.Points.AddXY(mcDisplay_ReportSpam, Me.myPercent(.ReportedSpam, .SendSuccess))
								oSeries.Points.AddXY(mcDisplay_Unsubscribed, Me.myPercent(.Unsubscribed, .SendSuccess))
								oSeries.Points.AddXY(mcDisplay_TotalReferrals, Me.myPercent(ApiEScore.Total_Referrals(mCampaignData(j)), .SendSuccess))
								oSeries.Points.AddXY(mcDisplay_OpenedEmail, Me.myPercent(.Opened, .SendSuccess))
								oSeries.Points.AddXY(mcDisplay_PositiveResponse, Me.myPercent(ApiEScore.Total_PositiveResponse(mCampaignData(j)), .SendSuccess))
								' The delivered bar is always 100 in this mode. The attempted bar
								' can go past it, for example 200 of 180 gives 111.11.
								oSeries.Points.AddXY(mcDisplay_SentEmailDelivered, Me.myPercent(.SendSuccess, .SendSuccess))
								oSeries.Points.AddXY(mcDisplay_SentEmailsTotal, Me.myPercent(iTotal, .SendSuccess))
							Else
								oSeries.Points.AddXY(mcDisplay_ReportSpam, 0)
								oSeries.Points.AddXY(mcDisplay_Unsubscribed, 0)
								oSeries.Points.AddXY(mcDisplay_TotalReferrals, 0)
								oSeries.Points.AddXY(mcDisplay_OpenedEmail, 0)
								oSeries.Points.AddXY(mcDisplay_PositiveResponse, 0)
								oSeries.Points.AddXY(mcDisplay_SentEmailDelivered, 0)
								oSeries.Points.AddXY(mcDisplay_SentEmailsTotal, 0)
							End If
						End If
					End With
				Next j
			End If
			Return 0
		Catch ex As Exception
			Me.ErrorDescription = "Error in myDrawChart_Snapshot: " & ex.ToString
			Return -135
		End Try
	End Function

	''' <summary>
	''' Builds the positive response page: the explanatory text, then the table through "{table}",
	''' then one heading and definition for each link kind. It is wrapped and written to
	''' RbWebBrowser1 the same way as the snapshot page.
	''' </summary>
	Private Function mySetHtml_PositiveResponse() As Integer
		Try
			Dim sb As String
			sb = ""
			sb &= "<h2>Positive Response Score Explained</h2>" & System.Environment.NewLine
			sb &= "<p>This score is the number of times your contacts responded positively to your email, such as click on your website link. Each positive response generates an immediate email notification sent to you indicating that the contact is likely interested in your email right now. This timely notification email gives you the power to communicate with the contact one-on-one <span class='rightnow'>right now</span> while the contact is thinking about you.</p>" & System.Environment.NewLine

			sb &= "<h2>Improving the Positive Response Score<sup>TM</sup></h2>" & System.Environment.NewLine
			sb &= "<p>The focus to improving your Positive Response Score is the body of the email.</p>" & System.Environment.NewLine

			sb &= "<p>The body of the email should consist of a very short 'teaser' and a link to more information. The information you provide should be something relevant about you that reflects why someone should be interested in your products, services, etc. For example, if you are sending emails about your accounting firm, your email may give a teaser about a specific change in the tax laws, rather than a 'fun fact' such as cheap airline tickets to London. The 'fun fact' may generate many clicks, but it does not indicate the contact is interested in you.</p>" & System.Environment.NewLine

			sb &= "<p>Write a friendly email and keep it visually appealing. It's fine to use color, but not too much. The same goes for bold, font sizes, and font names. Also, stay away from all capital letters, this can come across as SHOUTING. Generally, if you think it's nice to look at and short enough that even you would read it, then the people that are interested in you <span class='rightnow'>right now</span> probably will too.</p>" & System.Environment.NewLine

			sb &= "<p>Remember, the OA Attraction Marketing<sup>TM</sup> System is designed to grow your contact list and connect you <span class='rightnow'>right now</span> with the people that are interested in you.</p>" & System.Environment.NewLine

			sb &= "<h2>Your Scores</h2>" & System.Environment.NewLine

			' The table goes between "Your Scores" and the per-link headings. The Replace below
			' fills it with myScoreTable_PositiveResponse.
			sb &= "{table}"
			sb &= Me.myScoreH3(mcDisplay_SentEmailDelivered)
			sb &= "<p>This is the total number of unique contacts that were successfully sent emails. This does not include emails that failed to send (not accepted by the intended mail server) or were subsequently bounced back to our email server.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_PositiveResponse)
			sb &= "<p>This is the number of times your contacts clicked on a link you included in the email or any of these links we embedded in the email for you: your company website, your OA marketing website, view in browser, forward to a friend, refer a friend. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_UserLinkClicked)
			sb &= "<p>The number of times the link (or links) you embedded in the email was clicked on. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_CompanyWebsiteLinkClicked)
			sb &= "<p>The number of times your company website link that we embed in the footer of your email was clicked on. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_MarketingWebsiteLinkClicked)
			sb &= "<p>The number of times your OA Marketing website link that you may have included in your email was clicked on. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_ViewInBrowserLinkClicked)
			sb &= "<p>The number of times the 'view in browser' link at the top of the email was clicked. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine


			sb &= Me.myScoreH3(mcDisplay_ReferFriendLinkClicked)
			sb &= "<p>The number of times the 'Refer a Friend' link that we embed in the footer of your email was clicked on. The contact did not necessarily complete the referral, but did click on the link in the email. Multiple clicks by the same contact are all counted. Check your Referral Score for information on these actual referrals.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_ForwardToFriendLinkClicked)
			sb &= "<p>The number of times the 'Forward to Friend' link that we embed in the footer of your email was clicked on. The contact did not necessarily complete the forward, but did click on the link in the email. Multiple clicks by the same contact are all counted. Check your Referral Score for information on these actual referrals.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_SocialMediaLinkClicked)
			sb &= "<p>The number of times any of your Social Media Block links of your email was clicked on. Multiple clicks by the same contact are all counted.</p>" & System.Environment.NewLine


			sb = sb.Replace("{table}", Me.myScoreTable_PositiveResponse)
			sb = "<html>" & System.Environment.NewLine _
				 & "<head>" & System.Environment.NewLine _
				 & Me.myCSS & "</head>" & System.Environment.NewLine _
				 & "<body>" & System.Environment.NewLine _
				 & sb & "<br/>" & "</body></html>" & System.Environment.NewLine

			Me.RbWebBrowser1.WriteWebBrowser2(sb)
			Return 0
		Catch ex As Exception
			ErrorDescription = "Unable to set the campaign names: " & ex.ToString
			Return -135
		End Try
	End Function
	''' <summary>
	''' Nine rows: delivered as a plain count, then the positive response total and each link's
	''' clicks as "count (percent of SendSuccess)". Clicks can repeat per contact, so a cell can go
	''' above 100%. Example: 90 clicks on 60 delivered gives "90 (150%)".
	''' </summary>
	Private Function myScoreTable_PositiveResponse() As String
		Dim sb As String = ""
		If miCampaignCount > 0 Then
			Dim sRows As String = ""
			Dim sCell(miCampaignCount - 1) As String

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = mCampaignData(i).SendSuccess.ToString
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SentEmailDelivered, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(ApiEScore.Total_PositiveResponse(mCampaignData(i)), mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_PositiveResponse, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				' The rows use the same display constants the chart uses, so the table and bars
				' carry matching labels.
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).UserLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_UserLinkClicked, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).CompanyWebsiteLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_CompanyWebsiteLinkClicked, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).MarketingWebsiteLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_MarketingWebsiteLinkClicked, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).ViewInBrowserLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_ViewInBrowserLinkClicked, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).ReferFriendLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_ReferFriendLinkClicked, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).ForwardToFriendLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_ForwardToFriendLinkClicked, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).SocialMediaLinkClicked, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SocialMediaLinkClicked, sCell)

			' The rows are wrapped in tbody, and the header from myScoreTableHeader supplies one
			' column per campaign.
			sRows = "<tbody>" & sRows & "</tbody>" & System.Environment.NewLine

			sb = "<table>" & Me.myScoreTableHeader & sRows & "</table>" & System.Environment.NewLine
		End If
		Return sb
	End Function
	''' <summary>
	''' Fills mCampaignData from ApiEScore.GetCampaignPositiveResponse. It follows the same rules as
	''' the snapshot fetch: -101 for Nothing, -102 for permission denied, and a later failure
	''' overwrites the code.
	''' </summary>
	Private Function myGetCampaignScores_PositiveResponse() As Integer
		Dim iRtn As Integer = 0
		Try
			mCampaignData = Nothing
			If miCampaignCount > 0 Then
				ReDim mCampaignData(miCampaignCount - 1)
				For i As Integer = 0 To miCampaignCount - 1
					mCampaignData(i) = ApiEScore.GetCampaignPositiveResponse(msCampaignIDs(i), mbIsCampaignGroup, ErrorDescription)
					If mCampaignData(i) Is Nothing Then
						iRtn = -101
					ElseIf mCampaignData(i).PermissionDenied Then
						iRtn = -102
						Me.ErrorDescription = "Permission denied"
					End If
				Next i
			End If
		Catch ex As Exception
			iRtn = -135
			Me.ErrorDescription = "Error in myGetCampaignScores_PositiveResponse: " & ex.ToString
		End Try
		Return iRtn
	End Function
	''' <summary>
	''' Draws one series of eight link categories per campaign. Percent mode divides by SendSuccess,
	''' and the title ends with "Percent of Emails Sent".
	''' </summary>
	Private Function myDrawChart_PositiveResponse() As Integer
		Try
			Me.Chart1.Titles.Clear()
			Me.Chart1.Series.Clear()
			If miCampaignCount > 0 Then
				Dim iRtn As Integer = Me.myDrawChartTitle("Positive Responses")
				If iRtn Then Return iRtn

				For j As Integer = 0 To miCampaignCount - 1
					Dim oSeries As DataVisualization.Charting.Series = Me.myDrawChartSeries(j)
					With mCampaignData(j)

						If mbShowTotals Then
							oSeries.Points.AddXY(mcDisplay_SocialMediaLinkClicked, .SocialMediaLinkClicked)
							oSeries.Points.AddXY(mcDisplay_ForwardToFriendLinkClicked, .ForwardToFriendLinkClicked)
							oSeries.Points.AddXY(mcDisplay_ReferFriendLinkClicked, .ReferFriendLinkClicked)
							oSeries.Points.AddXY(mcDisplay_ViewInBrowserLinkClicked, .ViewInBrowserLinkClicked)
							oSeries.Points.AddXY(mcDisplay_MarketingWebsiteLinkClicked, .MarketingWebsiteLinkClicked)
							oSeries.Points.AddXY(mcDisplay_CompanyWebsiteLinkClicked, .CompanyWebsiteLinkClicked)
							oSeries.Points.AddXY(mcDisplay_UserLinkClicked, .UserLinkClicked)
							oSeries.Points.AddXY(mcDisplay_PositiveResponse, ApiEScore.Total_PositiveResponse(mCampaignData(j)))
						' Unlike the snapshot chart, percent mode here checks only SendSuccess. A
						' campaign with none delivered gets eight zero points so its categories
						' still line up with the other series.
						ElseIf .SendSuccess > 0 Then
							oSeries.Points.AddXY(mcDisplay_SocialMediaLinkClicked, Me.myPercent(.SocialMediaLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_ForwardToFriendLinkClicked, Me.myPercent(.ForwardToFriendLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_ReferFriendLinkClicked, Me.myPercent(.ReferFriendLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_ViewInBrowserLinkClicked, Me.myPercent(.ViewInBrowserLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_MarketingWebsiteLinkClicked, Me.myPercent(.MarketingWebsiteLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_CompanyWebsiteLinkClicked, Me.myPercent(.CompanyWebsiteLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_UserLinkClicked, Me.myPercent(.UserLinkClicked, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_PositiveResponse, Me.myPercent(ApiEScore.Total_PositiveResponse(mCampaignData(j)), .SendSuccess))
						Else
							oSeries.Points.AddXY(mcDisplay_SocialMediaLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_ForwardToFriendLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_ReferFriendLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_ViewInBrowserLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_MarketingWebsiteLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_CompanyWebsiteLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_UserLinkClicked, 0)
							oSeries.Points.AddXY(mcDisplay_PositiveResponse, 0)
						End If
					End With
				Next j
			End If
			Return 0
		Catch ex As Exception
			Me.ErrorDescription = "Error in myDrawChart_PositiveResponse: " & ex.ToString
			Return -135
		End Try
	End Function
	''' <summary>
	''' Builds the open email page: text, a table covering delivery and opens, and definitions for
	''' sent, delivered, opened, bad address, bounced and failed. It is wrapped and written to
	''' RbWebBrowser1 like the other pages.
	''' </summary>
	Private Function mySetHtml_OpenEmail() As Integer
		Try
			Dim sb As String
			sb = ""
			sb &= "<h2>Open Email Score Explained</h2>" & System.Environment.NewLine
			sb &= "<p>In a perfect world, Open Email would indicate every contact that intentionally opened your email and leave out everyone else. In the real world of today's Internet, security issues in email make this somewhat meaningless on an individual contact basis. Now for the good news: The total score and the relative scores from one campaign to the next are actually very relevant! This means that 'who' opened the email is not very useful, but the aggregate can be very helpful.</p>" & System.Environment.NewLine

			sb &= "<h2>Improving the Open Email Score<sup>TM</sup></h2>" & System.Environment.NewLine
			sb &= "<p>The subject, the sender's email address, the sender's name and your list of contacts directly affect the Open Email Score. Review and compare these settings in your campaigns to improve this score. Create settings that encourage people that are interested in you <span class='rightnow'>right now</span> to intentionally open your emails.</p>" & System.Environment.NewLine

			sb &= "<p>In general, choose a subject line that is no more than 6 words long and is directly relevant to your email message. If appropriate, include the contact's name in the subject. OA provides this option in the email editor.</p>" & System.Environment.NewLine

			sb &= "<p>The verified email address should always be from a specific person when possible. Email addresses like 'sales@yourcompany.com' are often blocked by spam filters. In the email sender's name, include credentials or job titles, such as 'John Q. Doe, CPA'.</p>" & System.Environment.NewLine

			sb &= "<p>The contact list you email to will affect this score as well, so when comparing campaigns, you should compare those that were sent to (roughly) the same set of contacts. Generally, you should always send to your entire list. More information about contact lists appears under Improving Your Referral Score.</p>" & System.Environment.NewLine

			sb &= "<p>Remember, the OA Attraction Marketing<sup>TM</sup> System is designed to grow your contact list and connect you <span class='rightnow'>right now</span> with the people that are interested in you.</p>" & System.Environment.NewLine

			sb &= "<h2>Your Scores</h2>" & System.Environment.NewLine


			' The open email table replaces this placeholder before the page is wrapped.
			sb &= "{table}"
			sb &= Me.myScoreH3(mcDisplay_SentEmailsTotal)
			sb &= "<p>This is the number of unique contacts that we tried to send emails. This includes emails that failed or bounced back to our server. This does not include contacts that we detected a bad email address and therefore never sent an email.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_SentEmailDelivered)
			sb &= "<p>This is the total number of unique contacts that were successfully sent emails. This does not include emails that failed to send (not accepted by the intended mail server) or were subsequently bounced back to our email server.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_OpenedEmail)
			sb &= "<p>This is the number of unique contacts that were detected to open the email. This could include contacts that clicked on the email but never actually looked at it. Therefore, a contact opening an email is not a good indicator of their interest in the email. Since all ‘opens’ can never be detected, the actual number of open emails could be higher.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_BadAddress)
			sb &= "<p>The number of unique contacts that had a bad email address. This means either our email server or the destination email server determined the email address is invalid.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_BouncedEmail)
			sb &= "<p>The number of unique contacts that had the email bounce back to our email server. This is often due to a bad email address, the destination server was down, your email content appeared to be spam, the contact's inbox is full, etc.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_FailedEmail)
			sb &= "<p>The number of unique contacts that had the email immediately rejected by our email server. If you get many of these, contact us to check the status of your account.</p>" & System.Environment.NewLine

			sb = sb.Replace("{table}", Me.myScoreTable_OpenEmail)
			sb = "<html>" & System.Environment.NewLine _
				 & "<head>" & System.Environment.NewLine _
				 & Me.myCSS & "</head>" & System.Environment.NewLine _
				 & "<body>" & System.Environment.NewLine _
				 & sb & "<br/>" & "</body></html>" & System.Environment.NewLine

			Me.RbWebBrowser1.WriteWebBrowser2(sb)
			Return 0
		Catch ex As Exception
			ErrorDescription = "Unable to set the campaign names: " & ex.ToString
			Return -135
		End Try
	End Function
	''' <summary>
	''' Unlike the other tables, every percentage here uses ApiEScore.Total_Emails (emails
	''' attempted) as the base. That gives the delivered row a percentage as well. Example: 200
	''' attempted and 10 bounced gives "10 (5%)". The first row shows the attempted count alone.
	''' </summary>
	Private Function myScoreTable_OpenEmail() As String
		Dim sb As String = ""
		If miCampaignCount > 0 Then
			Dim sRows As String = ""
			Dim sCell(miCampaignCount - 1) As String

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = ApiEScore.Total_Emails(mCampaignData(i)).ToString
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SentEmailsTotal, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				' Delivered over attempted, for example 180 of 200 gives "180 (90%)".
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).SendSuccess, ApiEScore.Total_Emails(mCampaignData(i)))
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SentEmailDelivered, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).Opened, ApiEScore.Total_Emails(mCampaignData(i)))
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_OpenedEmail, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).Bounced, ApiEScore.Total_Emails(mCampaignData(i)))
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_BouncedEmail, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).BadAddress, ApiEScore.Total_Emails(mCampaignData(i)))
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_BadAddress, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).Failed, ApiEScore.Total_Emails(mCampaignData(i)))
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_FailedEmail, sCell)

			' The rows are wrapped in tbody, with the campaign-name header added in front.
			sRows = "<tbody>" & sRows & "</tbody>" & System.Environment.NewLine

			sb = "<table>" & Me.myScoreTableHeader & sRows & "</table>" & System.Environment.NewLine
		End If
		Return sb
	End Function
	''' <summary>
	''' Fills mCampaignData from ApiEScore.GetCampaignOpenEmail, using the same failure codes and
	''' overwrite rule as the other fetches.
	''' </summary>
	Private Function myGetCampaignScores_OpenEmail() As Integer
		Dim iRtn As Integer = 0
		Try
			mCampaignData = Nothing
			If miCampaignCount > 0 Then
				ReDim mCampaignData(miCampaignCount - 1)
				For i As Integer = 0 To miCampaignCount - 1
					mCampaignData(i) = ApiEScore.GetCampaignOpenEmail(msCampaignIDs(i), mbIsCampaignGroup, ErrorDescription)
					If mCampaignData(i) Is Nothing Then
						iRtn = -101
					ElseIf mCampaignData(i).PermissionDenied Then
						iRtn = -102
						Me.ErrorDescription = "Permission denied"
					End If
				Next i
			End If
		Catch ex As Exception
			iRtn = -135
			Me.ErrorDescription = "Error in myGetCampaignScores_OpenEmail: " & ex.ToString
		End Try
		Return iRtn
	End Function
	''' <summary>
	''' Draws six categories per campaign. Percent mode divides by the attempted total, which is why
	''' myDrawChartTitle checks the open email flag to word the title "Percent of Emails Attempted".
	''' </summary>
	Private Function myDrawChart_OpenEmail() As Integer
		Try
			Me.Chart1.Titles.Clear()
			Me.Chart1.Series.Clear()
			If miCampaignCount > 0 Then
				Dim iRtn As Integer = Me.myDrawChartTitle("Open Emails")
				If iRtn Then Return iRtn

				For j As Integer = 0 To miCampaignCount - 1
					Dim oSeries As DataVisualization.Charting.Series = Me.myDrawChartSeries(j)
					With mCampaignData(j)

						If mbShowTotals Then
							oSeries.Points.AddXY(mcDisplay_FailedEmail, .Failed)
							oSeries.Points.AddXY(mcDisplay_BouncedEmail, .Bounced)
							oSeries.Points.AddXY(mcDisplay_BadAddress, .BadAddress)
							oSeries.Points.AddXY(mcDisplay_OpenedEmail, .Opened)
							oSeries.Points.AddXY(mcDisplay_SentEmailDelivered, .SendSuccess)
							oSeries.Points.AddXY(mcDisplay_SentEmailsTotal, ApiEScore.Total_Emails(mCampaignData(j)))
						Else
							Dim iTotal As Integer = ApiEScore.Total_Emails(mCampaignData(j))
							' A total of zero gives six zero points. Otherwise the attempted bar
							' is always 100, and the others are shares of it, for example 180
							' delivered of 200 plots 90.
							If iTotal > 0 Then
								oSeries.Points.AddXY(mcDisplay_FailedEmail, Me.myPercent(.Failed, iTotal))
								oSeries.Points.AddXY(mcDisplay_BouncedEmail, Me.myPercent(.Bounced, iTotal))
								oSeries.Points.AddXY(mcDisplay_BadAddress, Me.myPercent(.BadAddress, iTotal))
								oSeries.Points.AddXY(mcDisplay_OpenedEmail, Me.myPercent(.Opened, iTotal))
								oSeries.Points.AddXY(mcDisplay_SentEmailDelivered, Me.myPercent(.SendSuccess, iTotal))
								oSeries.Points.AddXY(mcDisplay_SentEmailsTotal, Me.myPercent(iTotal, iTotal))
							Else
								oSeries.Points.AddXY(mcDisplay_FailedEmail, 0)
								oSeries.Points.AddXY(mcDisplay_BouncedEmail, 0)
								oSeries.Points.AddXY(mcDisplay_BadAddress, 0)
								oSeries.Points.AddXY(mcDisplay_OpenedEmail, 0)
								oSeries.Points.AddXY(mcDisplay_SentEmailDelivered, 0)
								oSeries.Points.AddXY(mcDisplay_SentEmailsTotal, 0)
							End If
						End If
					End With
				Next j
			End If
			Return 0
		Catch ex As Exception
			Me.ErrorDescription = "Error in myDrawChart_OpenEmail: " & ex.ToString
			Return -135
		End Try
	End Function
	''' <summary>
	''' Builds the referral page. Its Total Referrals definition describes the score as forwarded
	''' plus referred, and it sits beside the separate forwarded and referred definitions. The table
	''' replaces "{table}" before the page is wrapped and written.
	''' </summary>
	Private Function mySetHtml_Referral() As Integer
		Try
			Dim sb As String
			sb = ""
			sb &= "<h2>Referral Score Explained</h2>" & System.Environment.NewLine
			sb &= "<p>The Referral Score is the total number of times your contacts used either the 'Refer a Friend' or 'Forward to a Friend' email links to submit a friend's name and email address. These links automatically appear in every marketing email you send using OA. When a contact is submitted using one of these links, a new contact is created in your OA Phone Book (or the already existing contact is found) and the two contacts are linked as 'Referred by' and 'Referred'. For many businesses, this is the best way to grow the contact list.</p>" & System.Environment.NewLine

			sb &= "<h2>Improving the Referral Score<sup>TM</sup></h2>" & System.Environment.NewLine
			sb &= "<p>The easiest way to improve this score is to email to more people. People know other people and many will refer you to their friends. The more qualified people you can email, the more referrals you will get. There are three easy ways to do this.</p>" & System.Environment.NewLine

			sb &= "<p>First, email to all of your contacts. Even if you are a local business, people outside your locality often know people in your locality and they will refer you.</p>" & System.Environment.NewLine

			sb &= "<p>The second is to include the contacts from everyone in your company. The people in your company communicate with people every day. If the people in your company have OA user accounts, they can easily contribute to your growing contact list with their existing and new contacts.</p>" & System.Environment.NewLine

			sb &= "<p>Thirdly, periodically send an email explicitly asking your contacts for referrals. Using the OA email editor, you can easily include the referral link in the body of your email. You may create an email that is for existing customers only, non-customers, or all of your contacts. For great results, do this 2 to 4 times a year.</p>" & System.Environment.NewLine

			sb &= "<p>When you get a notification email that a contact was referred to you, immediately reach out to the referred contact to see if they are interested in you <span class='rightnow'>right now</span>.</p>" & System.Environment.NewLine

			sb &= "<p>Remember, the OA Attraction Marketing<sup>TM</sup> System is designed to grow your contact list and connect you <span class='rightnow'>right now</span> with the people that are interested in you.</p>" & System.Environment.NewLine

			sb &= "<h2>Your Scores</h2>" & System.Environment.NewLine

			' The referral table replaces this placeholder before the page is wrapped.
			sb &= "{table}"

			sb &= Me.myScoreH3(mcDisplay_SentEmailDelivered)
			sb &= "<p>This is the total number of unique contacts that were successfully sent emails. This does not include emails that failed to send (not accepted by the intended mail server) or were subsequently bounced back to our email server.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_TotalReferrals)
			sb &= "<p>This is the combined values for Forwarded to a Friend and Referred a Friend.</p>" & System.Environment.NewLine

			sb &= Me.myScoreH3(mcDisplay_ForwardedToFriend)
			sb &= "<p>This is the number of times the email was forwarded to a friend using the embedded ‘Forward to a Friend’ link. When the same contact is forwarded the email multiple times, it is counted each time in this score.</p>" & System.Environment.NewLine


			sb &= Me.myScoreH3(mcDisplay_ReferredFriend)
			sb &= "<p>This is the number of times a contact was referred to you using the embedded ‘Refer a Friend’ link. When the same contact is referred multiple times, it is counted each time in this score.</p>" & System.Environment.NewLine


			sb = sb.Replace("{table}", Me.myScoreTable_Referral)
			sb = "<html>" & System.Environment.NewLine _
				 & "<head>" & System.Environment.NewLine _
				 & Me.myCSS & "</head>" & System.Environment.NewLine _
				 & "<body>" & System.Environment.NewLine _
				 & sb & "<br/>" & "</body></html>" & System.Environment.NewLine

			Me.RbWebBrowser1.WriteWebBrowser2(sb)
			Return 0
		Catch ex As Exception
			ErrorDescription = "Unable to set the campaign names: " & ex.ToString
			Return -135
		End Try
	End Function
	''' <summary>
	''' Four rows: delivered as a plain count, then total, forwarded and referred, each as "count
	''' (percent of SendSuccess)". Example: 12 referrals on 300 delivered gives "12 (4%)".
	''' </summary>
	Private Function myScoreTable_Referral() As String
		Dim sb As String = ""
		If miCampaignCount > 0 Then
			Dim sRows As String = ""
			Dim sCell(miCampaignCount - 1) As String

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = mCampaignData(i).SendSuccess.ToString
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_SentEmailDelivered, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(ApiEScore.Total_Referrals(mCampaignData(i)), mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_TotalReferrals, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).ForwardedToFriend, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_ForwardedToFriend, sCell)

			For i As Integer = 0 To miCampaignCount - 1
				sCell(i) = Me.myScoreTableCell(mCampaignData(i).ReferredFriend, mCampaignData(i).SendSuccess)
			Next i
			sRows &= Me.myScoreTableRow(mcDisplay_ReferredFriend, sCell)

			' The rows are wrapped in tbody, and the header supplies the campaign-name columns.
			sRows = "<tbody>" & sRows & "</tbody>" & System.Environment.NewLine

			sb = "<table>" & Me.myScoreTableHeader & sRows & "</table>" & System.Environment.NewLine
		End If
		Return sb
	End Function
	''' <summary>
	''' Fills mCampaignData from ApiEScore.GetCampaignReferral, using the same -101 and -102 codes
	''' and the same rule that a later failure overwrites the code.
	''' </summary>
	Private Function myGetCampaignScores_Referral() As Integer
		Dim iRtn As Integer = 0
		Try
			mCampaignData = Nothing
			If miCampaignCount > 0 Then
				ReDim mCampaignData(miCampaignCount - 1)
				For i As Integer = 0 To miCampaignCount - 1
					mCampaignData(i) = ApiEScore.GetCampaignReferral(msCampaignIDs(i), mbIsCampaignGroup, ErrorDescription)
					If mCampaignData(i) Is Nothing Then
						iRtn = -101
					ElseIf mCampaignData(i).PermissionDenied Then
						iRtn = -102
						Me.ErrorDescription = "Permission denied"
					End If
				Next i
			End If
		Catch ex As Exception
			iRtn = -135
			Me.ErrorDescription = "Error in myGetCampaignScores_Referral: " & ex.ToString
		End Try
		Return iRtn
	End Function
	''' <summary>
	''' Draws three categories per campaign: referred, forwarded and the ApiEScore.Total_Referrals
	''' sum. Percent mode divides by SendSuccess, and zero delivered gives three zero points.
	''' </summary>
	Private Function myDrawChart_Referral() As Integer
		Try
			Me.Chart1.Titles.Clear()
			Me.Chart1.Series.Clear()
			If miCampaignCount > 0 Then
				Dim iRtn As Integer = Me.myDrawChartTitle("Referrals")
				If iRtn Then Return iRtn

				For j As Integer = 0 To miCampaignCount - 1
					Dim oSeries As DataVisualization.Charting.Series = Me.myDrawChartSeries(j)
					With mCampaignData(j)
						If mbShowTotals Then
							oSeries.Points.AddXY(mcDisplay_ReferredFriend, .ReferredFriend)
							oSeries.Points.AddXY(mcDisplay_ForwardedToFriend, .ForwardedToFriend)
							oSeries.Points.AddXY(mcDisplay_TotalReferrals, ApiEScore.Total_Referrals(mCampaignData(j)))
						ElseIf .SendSuccess > 0 Then
							oSeries.Points.AddXY(mcDisplay_ReferredFriend, Me.myPercent(.ReferredFriend, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_ForwardedToFriend, Me.myPercent(.ForwardedToFriend, .SendSuccess))
							oSeries.Points.AddXY(mcDisplay_TotalReferrals, Me.myPercent(ApiEScore.Total_Referrals(mCampaignData(j)), .SendSuccess))
						Else
							oSeries.Points.AddXY(mcDisplay_ReferredFriend, 0)
							oSeries.Points.AddXY(mcDisplay_ForwardedToFriend, 0)
							oSeries.Points.AddXY(mcDisplay_TotalReferrals, 0)
						End If
					End With
				Next j
			End If
			Return 0
		Catch ex As Exception
			Me.ErrorDescription = "Error in myDrawChart_Referral: " & ex.ToString
			Return -135
		End Try
	End Function

	''' <summary>
	''' Returns the style block placed in every page's head. It sets fonts for h2, h3 and p, spacing
	''' for the table and cells, and the .rightnow class used by the italic "right now" spans in
	''' each page's text. The two th, td rules combine, the second adding colors and borders.
	''' </summary>
	Private Function myCSS() As String
		Dim sb As String
		sb = ""
		sb &= "<style>" & System.Environment.NewLine
		sb &= "body {" & System.Environment.NewLine
		sb &= "	margin: 0px;" & System.Environment.NewLine
		sb &= "}" & System.Environment.NewLine
		sb &= "h2 {" & System.Environment.NewLine
		sb &= "	font-family: Arial, Helvetica, sans-serif;" & System.Environment.NewLine
		sb &= "	color: black;" & System.Environment.NewLine
		sb &= "	background-color: PowderBlue;" & System.Environment.NewLine
		sb &= "	border: thin none #000000;" & System.Environment.NewLine
		sb &= "	padding: 3px 1px 3px 5px;" & System.Environment.NewLine
		sb &= "	margin: 1px;" & System.Environment.NewLine
		sb &= "	font-weight: bold;" & System.Environment.NewLine
		sb &= "}" & System.Environment.NewLine
		sb &= "p {" & System.Environment.NewLine
		sb &= "	font-family: Arial, Helvetica, sans-serif;" & System.Environment.NewLine
		sb &= "	font-size: small;" & System.Environment.NewLine
		sb &= "	font-weight: normal;" & System.Environment.NewLine
		sb &= "	font-style: normal;" & System.Environment.NewLine
		sb &= "	color: black;" & System.Environment.NewLine
		sb &= "	padding: 1px;" & System.Environment.NewLine
		sb &= "	margin: 10px 6px 10px 6px;" & System.Environment.NewLine
		sb &= "}" & System.Environment.NewLine
		sb &= "h3 {" & System.Environment.NewLine
		sb &= "	font-family: Arial, Helvetica, sans-serif;" & System.Environment.NewLine
		sb &= "	font-size: small;" & System.Environment.NewLine
		sb &= "	font-weight: bold;" & System.Environment.NewLine
		sb &= "	font-style: normal;" & System.Environment.NewLine
		sb &= "	color: SteelBlue;" & System.Environment.NewLine
		sb &= "	padding: 3px 2px 3px 5px;" & System.Environment.NewLine
		sb &= "	margin: 2px;" & System.Environment.NewLine
		sb &= "	border: 1px none #000000;" & System.Environment.NewLine
		sb &= "	background-color: white;" & System.Environment.NewLine
		sb &= "}" & System.Environment.NewLine
		sb &= "table {" & System.Environment.NewLine
		sb &= "	border-spacing: 0px;" & System.Environment.NewLine
		sb &= "	padding-top: 10px;" & System.Environment.NewLine
		sb &= "	padding-bottom: 10px;" & System.Environment.NewLine
		sb &= "	font-family: Arial, Helvetica, sans-serif;" & System.Environment.NewLine
		sb &= "	font-size: small;" & System.Environment.NewLine
		sb &= "	font-weight: normal;" & System.Environment.NewLine
		sb &= "	font-style: normal;" & System.Environment.NewLine
		sb &= "	color: #000000;" & System.Environment.NewLine
		sb &= "}" & System.Environment.NewLine

		sb &= "			th, td {" & System.Environment.NewLine
		sb &= "				padding: 5px 30px 5px 10px;" & System.Environment.NewLine
		sb &= "				border-spacing: 0px;" & System.Environment.NewLine
		sb &= "				font-size: 90%;" & System.Environment.NewLine
		sb &= "				margin: 0px;}" & System.Environment.NewLine
		sb &= "			th, td {" & System.Environment.NewLine
		sb &= "				text-align: left;" & System.Environment.NewLine
		sb &= "				background-color: #e0e9f0;" & System.Environment.NewLine
		sb &= "				border-top: 1px solid #f1f8fe;" & System.Environment.NewLine
		sb &= "				border-bottom: 1px solid #cbd2d8;" & System.Environment.NewLine
		sb &= "				border-right: 1px solid #cbd2d8;}" & System.Environment.NewLine
		sb &= "			td {" & System.Environment.NewLine
		sb &= "				text-shadow: 1px 1px 1px #ffffff;}" & System.Environment.NewLine

		sb &= "			.rightnow {" & System.Environment.NewLine
		sb &= "	font-style: italic;" & System.Environment.NewLine
		sb &= "}" & System.Environment.NewLine

		sb &= "</style>" & System.Environment.NewLine

		Return sb
	End Function

	''' <summary>
	''' Opens with an empty th above the row-name column, then adds one th per campaign name from
	''' mCampaignData. The column count therefore matches the row header plus the cells written by
	''' myScoreTableRow.
	''' </summary>
	Private Function myScoreTableHeader() As String
		Dim sb As String
		sb = "<th></th>" & System.Environment.NewLine
		For i As Integer = 0 To miCampaignCount - 1
			sb &= "<th>" & mCampaignData(i).CampaignName & "</th>" & System.Environment.NewLine
		Next i
		sb = "<thead><tr>" & System.Environment.NewLine & sb & "</tr></thead>" & System.Environment.NewLine

		Return sb
	End Function
	''' <summary>
	''' Wraps a display name in an h3 heading. The h3 rule in myCSS styles it.
	''' </summary>
	Private Function myScoreH3(ByVal sValue As String) As String
		Return "<h3>" & sValue & "</h3>" & System.Environment.NewLine
	End Function
	''' <summary>
	''' Formats a table cell as the count followed by its percentage in parentheses.
	''' myScoreTableCell(45, 180) gives "45 (25%)", and a zero total gives "45 (0%)".
	''' </summary>
	Private Function myScoreTableCell(ByVal iCount As Integer, ByVal iTotal As Integer) As String
		Return iCount.ToString & " (" & Me.myPercent(iCount, iTotal).ToString & "%)"
	End Function
	''' <summary>
	''' Writes one row with a row header th and one td per loaded campaign. Only the first
	''' miCampaignCount values are read, so the array must have at least that many elements.
	''' </summary>
	Private Function myScoreTableRow(ByVal sName As String, ByVal sValues() As String) As String
		Dim sb As String = ""
		sb &= "<tr>" & System.Environment.NewLine
		sb &= "<th scope='row'>" & sName & "</th>" & System.Environment.NewLine

		For i As Integer = 0 To miCampaignCount - 1
			sb &= "<td>" & sValues(i) & "</td>" & System.Environment.NewLine
		Next i

		sb &= "</tr>" & System.Environment.NewLine
		Return sb
	End Function
	''' <summary>
	''' "/" in Visual Basic is floating-point division, and the result is rounded to two decimals
	''' with Decimal.Round, which rounds halves to even by default. Example: 1 of 3 gives 33.33, and
	''' 2 of 3 gives 66.67. A total of zero or less returns 0, so callers never divide by zero.
	''' </summary>
	Private Function myPercent(ByVal iCount As Integer, ByVal iTotal As Integer) As Decimal
		If iTotal > 0 Then
			Return Decimal.Round(CDec((iCount * 100) / iTotal), 2)
		Else
			Return 0
		End If
	End Function

	''' <summary>
	''' The title suffix comes from the flags. Totals mode wins. In percent mode, the open email
	''' view reads "Attempted" because its base is total emails, and the other views read "Sent"
	''' because they divide by SendSuccess. The form's font is applied. Returns 0, or -135 with a
	''' message.
	''' </summary>
	Private Function myDrawChartTitle(ByVal sTitlePrefix As String) As Integer
		Try
			Me.Chart1.Titles.Clear()

			Dim oTitle As DataVisualization.Charting.Title = Me.Chart1.Titles.Add("Title")
			If mbShowTotals Then
				oTitle.Text = sTitlePrefix & " Charted as Totals"
			ElseIf mbSetupForOpenEmail Then
				oTitle.Text = sTitlePrefix & " Charted as Percent of Emails Attempted"
			Else
				oTitle.Text = sTitlePrefix & " Charted as Percent of Emails Sent"
			End If
			oTitle.Font = Me.Font

			Return 0
		Catch ex As Exception
			Me.ErrorDescription = "Error in myDrawChartTitle: " & ex.ToString
			Return -135
		End Try

	End Function
	''' <summary>
	''' The series name is the campaign name plus a new GUID, so two campaigns with the same name
	''' can be added without clashing, since series names must be unique in the chart's collection.
	''' The chart type, font and label setting are applied here for every series.
	''' </summary>
	Private Function myDrawChartSeries(ByVal iCampaignIndex As Integer) As DataVisualization.Charting.Series

		Dim oSeries As DataVisualization.Charting.Series = Me.Chart1.Series.Add(Me.mCampaignData(iCampaignIndex).CampaignName & AccGuidHelper.CreateGUID("B"))
		oSeries.ChartType = DataVisualization.Charting.SeriesChartType.Bar
		oSeries.Font = Me.Font

		oSeries.IsValueShownAsLabel = mbShowValues
		oSeries.IsVisibleInLegend = True
		Dim sName As String
		sName = Me.mCampaignData(iCampaignIndex).CampaignName
		oSeries.LegendToolTip = sName
		' Long names are shortened for the legend while the tooltip keeps the full name. Example:
		' a 30-character name becomes its first 25 characters plus "...", 28 characters in all.
		If sName.Length > 28 Then
			sName = sName.Substring(0, 25) & "..."
		End If
		oSeries.LegendText = sName

		Return oSeries
	End Function

#Region " Boilerplate Form Code "

	''' <summary>
	''' A nonzero result passes ErrorDescription to MAIN1.oaMsgBox. A result of 0 shows nothing.
	''' </summary>
	Private Sub btnSelectCampaigns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCampaigns.Click
		Dim iRtn As Integer = mySelectCampaigns()
		If iRtn <> 0 Then
			MAIN1.oaMsgBox(Me, Me.ErrorDescription, "")
		End If
	End Sub
	''' <summary>
	''' Opens the campaign picker, preloaded with the current selection. The single-select or
	''' multi-select mode depends on the current mode's limit. After the dialog closes, OK takes the
	''' picked IDs. Cancel after a change reloads the current IDs. Part 2 then runs with the group
	''' flag False, keeping the current mode flags. A picker setup error returns its code; an
	''' exception returns -134.
	''' </summary>
	Private Function mySelectCampaigns() As Integer
		Dim iRtn As Integer
		Dim bChanged As Boolean = False
		Try
			Dim iSelectedCount As Integer = 0
			Dim sSelectedIDs() As String = Nothing

			Using frm As New frmEMCampaignConsoleApi
				With frm
					' A limit of 1 means the snapshot mode, which selects one ID. The current ID,
					' or "" when none is loaded, is passed so the picker can show it.
					If miCampaignCount_Max <= 1 Then
						Dim sCampaignID As String = ""
						If miCampaignCount > 0 Then sCampaignID = msCampaignIDs(0)
						iRtn = .SetupForSelectOnly(sCampaignID)
					Else
						iRtn = .SetupForMultiSelect(miCampaignCount_Max, miCampaignCount, msCampaignIDs)
					End If
					' The colon joins two statements on one If line. On a setup error, both the
					' message is copied from the picker and the method returns before the dialog
					' is shown.
					If iRtn Then Me.ErrorDescription = .ErrorDescription : Return iRtn

					.ShowDialog(Me)
					bChanged = .Changed
					If .OK Then
						If miCampaignCount_Max <= 1 Then
							' An empty selection leaves sSelectedIDs as Nothing. Unless the dialog
							' also reports a change, nothing is reloaded.
							If .SelectedID.Length > 0 Then
								iSelectedCount = 1
								ReDim sSelectedIDs(0)
								sSelectedIDs(0) = .SelectedID
							End If

						Else
							If .MultiSelectCount > 0 Then
								iSelectedCount = .MultiSelectCount
								ReDim sSelectedIDs(iSelectedCount - 1)
								For i As Integer = 0 To iSelectedCount - 1
									sSelectedIDs(i) = .MultiSelectID(i)
								Next i
							End If

						End If
					Else
						' On cancel, a reported change with campaigns already loaded reloads the
						' same IDs, so their scores are fetched again.
						If (bChanged) AndAlso (miCampaignCount > 0) Then
							iSelectedCount = miCampaignCount
							ReDim sSelectedIDs(iSelectedCount - 1)
							For i As Integer = 0 To iSelectedCount - 1
								sSelectedIDs(i) = msCampaignIDs(i)
							Next i
						End If
					End If

				End With
			End Using

			' Part 2 runs when something changed or IDs were picked. If OK returns an empty
			' selection after a change, part 2 gets a count of 0, clears the form and shows the
			' get-started panel.
			If iRtn = 0 And (bChanged Or sSelectedIDs IsNot Nothing) Then
				iRtn = mySetupFormPart2(iSelectedCount, sSelectedIDs, False)
			End If
			Return iRtn
		Catch ex As Exception
			Me.ErrorDescription = ex.ToString
			Return -134
		End Try
	End Function
	''' <summary>
	''' Same handling as the campaign button, but for the campaign group picker.
	''' </summary>
	Private Sub btnSelectCampaignGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCampaignGroups.Click
		Dim iRtn As Integer = mySelectCampaignGroups()
		If iRtn <> 0 Then
			MAIN1.oaMsgBox(Me, Me.ErrorDescription, "")
		End If
	End Sub
	''' <summary>
	''' Mirrors mySelectCampaigns, using frmEMCampaignGroupConsoleApi and passing True as the group
	''' flag. The IDs then go to ApiEScore as group IDs.
	''' </summary>
	Private Function mySelectCampaignGroups() As Integer
		Dim iRtn As Integer
		Dim bChanged As Boolean = False
		Try
			Dim iSelectedCount As Integer = 0
			Dim sSelectedIDs() As String = Nothing

			Using frm As New frmEMCampaignGroupConsoleApi
				With frm
					If miCampaignCount_Max <= 1 Then
						Dim sCampaignID As String = ""
						If miCampaignCount > 0 Then sCampaignID = msCampaignIDs(0)
						iRtn = .SetupForSelectOnly(sCampaignID)
					Else
						iRtn = .SetupForMultiSelect(miCampaignCount_Max, miCampaignCount, msCampaignIDs)
					End If
					' On a picker setup error, the picker's message is copied and the method
					' returns before the dialog opens.
					If iRtn Then Me.ErrorDescription = .ErrorDescription : Return iRtn

					.ShowDialog(Me)
					bChanged = .Changed
					If .OK Then
						If miCampaignCount_Max <= 1 Then
							If .SelectedID.Length > 0 Then
								iSelectedCount = 1
								ReDim sSelectedIDs(0)
								sSelectedIDs(0) = .SelectedID
							End If

						Else
							If .MultiSelectCount > 0 Then
								iSelectedCount = .MultiSelectCount
								ReDim sSelectedIDs(iSelectedCount - 1)
								For i As Integer = 0 To iSelectedCount - 1
									sSelectedIDs(i) = .MultiSelectID(i)
								Next i
							End If

						End If
					Else
						' On cancel after a change, the loaded group IDs are reloaded so their
						' scores are fetched again.
						If (bChanged) AndAlso (miCampaignCount > 0) Then
							iSelectedCount = miCampaignCount
							ReDim sSelectedIDs(iSelectedCount - 1)
							For i As Integer = 0 To iSelectedCount - 1
								sSelectedIDs(i) = msCampaignIDs(i)
							Next i
						End If
					End If

				End With
			End Using

			' Part 2 runs only when the dialog reported a change or returned IDs. The mode stays
			' as it was, and only the group flag becomes True.
			If iRtn = 0 And (bChanged Or sSelectedIDs IsNot Nothing) Then
				iRtn = mySetupFormPart2(iSelectedCount, sSelectedIDs, True)
			End If
			Return iRtn
		Catch ex As Exception
			Me.ErrorDescription = ex.ToString
			Return -134
		End Try
	End Function
	''' <summary>
	''' Switches the split between chart and browser from side by side to stacked or back. The
	''' splitter is reset to half the dimension being split, for example a width of 900 gives 450.
	''' </summary>
	Private Sub btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate.Click
		If Me.SplitContainer1.Orientation = Orientation.Horizontal Then
			Me.SplitContainer1.Orientation = Orientation.Vertical
			Me.SplitContainer1.SplitterDistance = Me.SplitContainer1.Width \ 2
		Else
			Me.SplitContainer1.Orientation = Orientation.Horizontal
			Me.SplitContainer1.SplitterDistance = Me.SplitContainer1.Height \ 2
		End If
	End Sub
	''' <summary>
	''' Redraws only when switching from percent mode, using the fetched data without calling
	''' ApiEScore again. The HTML table does not depend on this flag, so it is left as is.
	''' </summary>
	Private Sub btnShowTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowTotals.Click
		Dim iRtn As Integer
		If mbShowTotals = False Then
			mbShowTotals = True
			Me.myShowButtons()
			iRtn = Me.myDrawChart
			If iRtn Then
				MAIN1.oaMsgBox(Me, Me.ErrorDescription, "")
			End If
		End If
		Me.myShowButtons()
	End Sub
	''' <summary>
	''' The reverse of the totals button: switches to percentages and redraws the chart from
	''' mCampaignData. A chart error passes ErrorDescription to MAIN1.oaMsgBox.
	''' </summary>
	Private Sub btnShowPercent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowPercent.Click
		Dim iRtn As Integer
		If mbShowTotals = True Then
			mbShowTotals = False
			Me.myShowButtons()
			iRtn = Me.myDrawChart
			If iRtn Then
				MAIN1.oaMsgBox(Me, Me.ErrorDescription, "")
			End If
		End If
		Me.myShowButtons()
	End Sub
	''' <summary>
	''' Changes labels on the series already drawn without rebuilding them. Series created later
	''' pick up the same setting in myDrawChartSeries.
	''' </summary>
	Private Sub btnShowValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowValues.Click
		mbShowValues = Not mbShowValues
		For Each oSeries As DataVisualization.Charting.Series In Me.Chart1.Series
			oSeries.IsValueShownAsLabel = mbShowValues
		Next
		Me.myShowButtons()
	End Sub

	''' <summary>
	''' Only one of the totals and percent buttons is visible, the one that switches away from the
	''' current mode. The values button text names the action a click will take.
	''' </summary>
	Private Sub myShowButtons()
		If mbShowTotals = True Then
			Me.btnShowTotals.Visible = False
			Me.btnShowPercent.Visible = True
		Else
			Me.btnShowTotals.Visible = True
			Me.btnShowPercent.Visible = False
		End If
		If mbShowValues Then
			Me.btnShowValues.Text = "Hide Values"
		Else
			Me.btnShowValues.Text = "Show Values"
		End If

	End Sub

	''' <summary>
	''' If the form is already larger than the screen's working area, it is left as it is.
	''' Otherwise, on a screen wider than 800 the width becomes 800, and X moves by half the growth
	''' so the form keeps its center. Example: width 600 at X 100 gives X = 100 - 100 = 0. Narrower
	''' screens get the full width at X 0, or the minimum width. Height follows the same rules, and
	''' exceptions are ignored.
	''' </summary>
	Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			Dim rScreen As Drawing.Size = My.Computer.Screen.WorkingArea.Size
			If rScreen.Width < Me.Size.Width Then Exit Sub
			If rScreen.Height < Me.Size.Height Then Exit Sub

			Dim rSize As Drawing.Size = My.Computer.Screen.WorkingArea.Size
			Dim rPoint As Drawing.Point = Me.Location
			If rScreen.Width > 800 Then
				rPoint.X = rPoint.X - CInt((800 - Me.Size.Width) / 2)
				rSize.Width = 800
			Else
				If rScreen.Width < Me.MinimumSize.Width Then
					rPoint.X = 0
					rSize.Width = Me.MinimumSize.Width
				Else
					rPoint.X = 0
					rSize.Width = rScreen.Width
				End If
			End If
			If rScreen.Height > 800 Then
				rPoint.Y = rPoint.Y - CInt((800 - Me.Size.Height) / 2)
				rSize.Height = 800
			Else
				If rScreen.Height < Me.MinimumSize.Height Then
					rPoint.Y = 0
					rSize.Height = Me.MinimumSize.Height
				Else
					rPoint.Y = 0
					rSize.Height = rScreen.Height
				End If
			End If
			Me.Size = rSize
			Me.Location = rPoint
		Catch ex As Exception

		End Try
	End Sub

#End Region

End Class
End Namespace
