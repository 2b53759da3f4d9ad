' Fills a combo box with campaigns or campaign groups from caller-supplied lists, and fills a tree
' view with search-criteria nodes. The four public Load methods only set two mode flags (sending
' email versus search, and campaign versus group), then share one path. myLoadCampaigns1 checks
' the inputs and optionally rebuilds the combo; mySetDefaultSelection picks the selected entry;
' myLoadFolders rebuilds the tree. Before loading, the caller must assign the matching list,
' TreeViewControl and ComboBoxControl; OptionsEM is optional. Failures return negative codes with
' text in ErrorDescription.
Imports System.Windows.Forms
Imports DorvaZa

Namespace QUAVABEX

Public Class AccEMLoadSearchCampaignsApi

#Region " Public Properties "

  Public Property ErrorDescription As String

  ''' <summary>
  ''' Source lists for the combo; only the list matching the group/campaign mode flag is required.
  ''' </summary>
  Public Property CampaignListAccessView As List(Of ECampaign.ListItem)
  Public Property CampaignGroupListAccessView As List(Of ECampaignGroup.ListItem)

#End Region

#Region " Private Properties "

  ''' <summary>
  ''' When set, supplies the auto-inactive rule, which is applied to campaigns but not to groups.
  ''' </summary>
  Private mOptionsEM As Options.EmailMarketingSettingsEx = Nothing
  Private tvControl As TreeView = Nothing
  Private cboControl As ComboBox = Nothing
  ''' <summary>
  ''' Mode flags set by each public Load method and read by every private step, so they must be set
  ''' before myLoadCampaigns1 runs.
  ''' </summary>
  Private mbIsSendEmail As Boolean
  Private mbIsCampaignGroup As Boolean

  ''' <summary>
  ''' Prefixes for tree node keys. A leaf key is a prefix followed by the numeric value of an enum
  ''' member, while parent nodes use a longer prefix on its own.
  ''' </summary>
  Const mcSearch_ActivityLog_ActivityType As String = "AL"
  Const mcSearch_ActivityLog_ActivityType_SentBy As String = "ALB"
  Const mcSearch_ActivityLog_ActivityType_SentTo As String = "ALT"
  Const mcSearch_ActivityLog_ActivityType_PositiveResponse As String = "ALP"
  Const mcSearch_ActivityLog_ActivityType_SentYouAFriend As String = "ALS"
  Const mcSearch_ActivityLog_ActivityType_FriendThatWasSent As String = "ALF"
  Const mcSearch_ActivityLog_ActivityType_UnsubscribeAndSpam As String = "ALU"
  Const mcSearch_SentEmailStatus As String = "SS"
  Const mcSearch_SentEmailStatus_AllFailures As String = "SSA"
  ''' <summary>
  ''' Its text begins the "OEM2" and "OEM3" keys, whose trailing digit matches the open count shown
  ''' in the node label.
  ''' </summary>
  Const mcSearch_OpenEmailCount_Minimum As String = "OEM"

#End Region

#Region " Public Properties "

  Public Property OptionsEM As Options.EmailMarketingSettingsEx
    Get
      Return (mOptionsEM)
    End Get
    Set(value As Options.EmailMarketingSettingsEx)
      mOptionsEM = value
    End Set
  End Property

  Public Property TreeViewControl() As TreeView
    Get
      Return (tvControl)
    End Get
    Set(value As TreeView)
      tvControl = value
    End Set
  End Property

  Public Property ComboBoxControl() As ComboBox
    Get
      Return (cboControl)
    End Get
    Set(value As ComboBox)
      cboControl = value
    End Set
  End Property

#End Region

#Region " Public Methods "

  Public Function LoadSearchCampaigns(bReload As Boolean, Optional sDefaultID As String = "") As Integer
    mbIsSendEmail = False
    mbIsCampaignGroup = False

    Return (myLoadCampaigns1(bReload, sDefaultID))
  End Function

  Public Function LoadSendEmailCampaigns(bReload As Boolean, Optional sDefaultID As String = "") As Integer
    mbIsSendEmail = True
    mbIsCampaignGroup = False

    Return (myLoadCampaigns1(bReload, sDefaultID))
  End Function

  Public Function LoadSearchCampaignGroups(bReload As Boolean, Optional sDefaultID As String = "") As Integer
    mbIsSendEmail = False
    mbIsCampaignGroup = True

    Return (myLoadCampaigns1(bReload, sDefaultID))
  End Function

  Public Function LoadSendEmailCampaignGroups(bReload As Boolean, Optional sDefaultID As String = "") As Integer
    mbIsSendEmail = True
    mbIsCampaignGroup = True

    Return (myLoadCampaigns1(bReload, sDefaultID))
  End Function

#End Region

#Region " Private Methods "

  Private Function myLoadCampaigns1(bReload As Boolean, sDefaultID As String) As Integer
    Dim lRet As Integer

    Try
      ' The checks run in order, and each later one is skipped once lRet is nonzero, so the first
      ' missing input decides the code and message.
      If mbIsCampaignGroup = False AndAlso CampaignListAccessView Is Nothing Then
        lRet = -814
        Me.ErrorDescription = "Unable to load the search campaigns. mCampaigns is not set."
      ElseIf mbIsCampaignGroup AndAlso CampaignGroupListAccessView Is Nothing Then
        lRet = -814
        Me.ErrorDescription = "Unable to load the search campaign groups. mCampaignGroups is not set."
      End If
      If lRet = 0 AndAlso tvControl Is Nothing Then
        lRet = -815
        Me.ErrorDescription = "Unable to load the search campaigns. TreeViewControl is not set."
      End If
      If lRet = 0 AndAlso cboControl Is Nothing Then
        lRet = -816
        Me.ErrorDescription = "Unable to load the search campaigns. ComboBoxControl is not set."
      End If

      Dim bAutoInactive As Boolean
      Dim xIsActiveDate As Date = Date.Now
      Dim iInactiveDays As Integer
      ' Campaigns not edited within the configured number of days are left out of the combo. For
      ' example, AutoInactiveCampaignInDays = 0 is raised to 1, so the cutoff is now minus one
      ' day, and a campaign last edited two days ago is excluded.
      If lRet = 0 AndAlso mOptionsEM IsNot Nothing AndAlso mbIsCampaignGroup = False Then
        bAutoInactive = mOptionsEM.IsAutoInactiveCampaign
        iInactiveDays = mOptionsEM.AutoInactiveCampaignInDays
        If iInactiveDays < 1 Then iInactiveDays = 1
        xIsActiveDate = Date.Now.AddDays(0 - iInactiveDays)
      End If

      ' With no explicit default, the current combo selection is read here, before a reload clears
      ' the items, so the user's choice survives the reload. The cast expects every combo item to
      ' be an AccListBoxItem.
      If lRet = 0 AndAlso String.IsNullOrEmpty(sDefaultID) AndAlso cboControl.SelectedItem IsNot Nothing Then
        sDefaultID = DirectCast(cboControl.SelectedItem, AccListBoxItem).ItemKey
      End If

      If lRet = 0 Then
        ' Without bReload, the existing combo items are kept and only the selection and the tree
        ' are refreshed.
        If bReload Then
          If mbIsCampaignGroup = True Then
            With cboControl.Items
              .Clear()
              For Each uItem In CampaignGroupListAccessView
                If uItem.IsHidden = False Then
                  ' Group entries get a "Group - " prefix on their display text and carry the
                  ' group ID as their key.
                  .Add(New AccListBoxItem("Group - " & uItem.Name, 0, uItem.CampaignGroupID))
                End If
              Next uItem
            End With

          Else
            With cboControl.Items
              .Clear()
              For Each uItem In CampaignListAccessView
                If uItem.IsHidden = False Then
                  Dim bOK As Boolean = True
                  If bAutoInactive Then
                    ' EditUTCDate is converted to local time before the comparison because the
                    ' cutoff was built from the local Date.Now.
                    If uItem.EditUTCDate.ToLocalTime < xIsActiveDate Then
                      bOK = False
                    End If
                  End If
                  If bOK Then
                    .Add(New AccListBoxItem(uItem.Name, 0, uItem.CampaignID))
                  End If
                End If
              Next uItem
            End With
          End If
        End If
      End If

      ' Both steps also run without a reload, so the tree is rebuilt on every call that passes
      ' validation.
      If lRet = 0 Then lRet = mySetDefaultSelection(sDefaultID)
      If lRet = 0 Then lRet = myLoadFolders()

    Catch ex As Exception
      Me.ErrorDescription = "Error in myLoadCampaigns1:" & ex.ToString
      lRet = -654

    End Try

    Return (lRet)
  End Function

  ''' <summary>
  ''' An ID not found in the matching access view is blanked, and a blank ID selects the first combo
  ''' item. If the ID exists in the view but its entry was filtered out of the combo as hidden or
  ''' inactive, no item matches and the current selection is left as it was.
  ''' </summary>
  Private Function mySetDefaultSelection(sDefaultID As String) As Integer
    Dim lRet As Integer

    Try
      ' An empty combo leaves the selection untouched and returns 0.
      If cboControl.Items.Count > 0 Then
        If mbIsCampaignGroup Then
          If ApiECampaignGroupList.IsCampaignGroupIDFound(CampaignGroupListAccessView, sDefaultID) = False Then sDefaultID = ""

        Else
          If ApiECampaignList.IsCampaignIDFound(CampaignListAccessView, sDefaultID) = False Then sDefaultID = ""
        End If

        For Each item As AccListBoxItem In cboControl.Items
          If item.ItemKey = sDefaultID Or sDefaultID.Length = 0 Then
            cboControl.SelectedItem = item
            Exit For
          End If
        Next
      End If

    Catch ex As Exception
      Me.ErrorDescription = "Error in mySetDefaultSelection:" & ex.ToString
      lRet = -654

    End Try

    Return (lRet)
  End Function

  ''' <summary>
  ''' The nodes are cleared first, so the tree is rebuilt from scratch whenever the combo has items
  ''' and stays empty when it has none. Each key joins a prefix with CInt of an enum value; for
  ''' example, the delivered node's key is "SS" followed by the numeric Delivered status.
  ''' </summary>
  Private Function myLoadFolders() As Integer
    Dim lRet As Integer

    Try
      tvControl.Nodes.Clear()

      If cboControl.Items.Count = 0 Then
        tvControl.Nodes.Clear()

      ElseIf tvControl.Nodes.Count = 0 Then
        With tvControl.Nodes
          .Add(mcSearch_SentEmailStatus, "Sent Emails")
          .Add(mcSearch_SentEmailStatus & CInt(CAppEnums.ROTemailSentStatus.Delivered).ToString, "Sent Email Delivered")

          ' The minimum-open-count nodes are added only for single campaigns, never for campaign
          ' groups.
          .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.MessageOpenRead).ToString, "Email Opened")
          If mbIsCampaignGroup = False Then
            .Add("OEM2", "Email Opened 2+ times")
            .Add("OEM3", "Email Opened 3+ times")
          End If

          ' VB's If operator evaluates only the chosen branch. In send-email mode no parent node
          ' is created and the children are added flat at the root; in search mode they go under a
          ' "Positive Response" parent node.
          With If(mbIsSendEmail, tvControl.Nodes, .Add(mcSearch_ActivityLog_ActivityType_PositiveResponse, "Positive Response").Nodes)
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.YourDocumentLinkClicked).ToString, "Your Document Link Clicked")
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.YourCompWebsiteLinkClicked).ToString, "Your Company Website Link Clicked")
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.OAMktWebsiteLinkClicked).ToString, "Your OA Marketing Website Link Clicked")
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.ReadEmailInBrowserLinkClicked).ToString, "View Email in Browser Link Clicked")
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.ForwardToFriendLinkClicked).ToString, "Forward to Friend Link Clicked")
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.ReferFriendLinkClicked).ToString, "Refer a Friend Link Clicked")
            .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.SocialMediaLinkClicked).ToString, "Social Media Link Clicked")
          End With

          ' The same flat-or-grouped choice applies here and in the next block: the forward, refer
          ' and subscribe nodes get a parent only in search mode.
          With If(mbIsSendEmail, tvControl.Nodes, .Add(mcSearch_ActivityLog_ActivityType_SentYouAFriend, "Sent You a Friend").Nodes)
            .Add(mcSearch_ActivityLog_ActivityType_SentBy & CInt(ActivityLog.Email_Types.SentEmailByForward).ToString, "Forwarded to a Friend")
            .Add(mcSearch_ActivityLog_ActivityType_SentBy & CInt(ActivityLog.Email_Types.SentEmailByRefer).ToString, "Referred a Friend")
            .Add(mcSearch_ActivityLog_ActivityType_SentBy & CInt(ActivityLog.Email_Types.SentEmailByNewSubscribe).ToString, "Subscribed a Friend")
          End With

          With If(mbIsSendEmail, tvControl.Nodes, .Add(mcSearch_ActivityLog_ActivityType_FriendThatWasSent, "Friend that was Sent").Nodes)
            .Add(mcSearch_ActivityLog_ActivityType_SentTo & CInt(ActivityLog.Email_Types.SentEmailByForward).ToString, "Friend that was Forwarded")
            .Add(mcSearch_ActivityLog_ActivityType_SentTo & CInt(ActivityLog.Email_Types.SentEmailByRefer).ToString, "Friend that was Referred")
            .Add(mcSearch_ActivityLog_ActivityType_SentTo & CInt(ActivityLog.Email_Types.SentEmailByNewSubscribe).ToString, "Friend that was Subscribed")
          End With

          .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.PvcyPolicyLinkClicked).ToString, "Privacy Policy Link Clicked")

          ' The unsubscribe/spam and send-failure nodes are offered only in search mode, and their
          ' parent nodes keyed "ALU" and "SSA" are added to the tree as well.
          If mbIsSendEmail = False Then
            With .Add(mcSearch_ActivityLog_ActivityType_UnsubscribeAndSpam, "Unsubscribe and Spam").Nodes
              .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.SentEmailUnsubscribe).ToString, "Unsubscribed")
              .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.UnsubscribeLinkClicked).ToString, "Unsubscribe Link Clicked")
              .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.SentEmailReportSpam).ToString, "Reported as Spam")
              .Add(mcSearch_ActivityLog_ActivityType & CInt(ActivityLog.Email_Types.ReportSpamLinkClicked).ToString, "Report Spam Link Clicked")
            End With

            With .Add(mcSearch_SentEmailStatus_AllFailures, "Send Failures").Nodes
              .Add(mcSearch_SentEmailStatus & CInt(CAppEnums.ROTemailSentStatus.BadAddress).ToString, "Sent Email Bad Address")
              .Add(mcSearch_SentEmailStatus & CInt(CAppEnums.ROTemailSentStatus.Bounced).ToString, "Sent Email Bounced")
              .Add(mcSearch_SentEmailStatus & CInt(CAppEnums.ROTemailSentStatus.Failed).ToString, "Sent Email Failed")
            End With
          End If

        End With

      End If

    Catch ex As Exception
      Me.ErrorDescription = "Error in myLoadFolders:" & ex.ToString
      lRet = -654

    End Try

    Return (lRet)
  End Function

#End Region

End Class

End Namespace
