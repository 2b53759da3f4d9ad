Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMMainConsole
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEmailDoc = New System.Windows.Forms.Button()
        Me.PanelEmailDoc = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEmailDoc = New System.Windows.Forms.Label()
        Me.btnSendEmails = New System.Windows.Forms.Button()
        Me.PanelSendEmails = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSendEmails = New System.Windows.Forms.Label()
        Me.btnStatistics = New System.Windows.Forms.Button()
        Me.PanelStatistics = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblStatistics = New System.Windows.Forms.Label()
        Me.btnCampaigns = New System.Windows.Forms.Button()
        Me.PanelCampaigns = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCampaigns = New System.Windows.Forms.Label()
        Me.btnVerifiedEmails = New System.Windows.Forms.Button()
        Me.PanelVerifiedEmails = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblVerifiedEmails = New System.Windows.Forms.Label()
        Me.btnWebsites = New System.Windows.Forms.Button()
        Me.PanelWebsites = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblWebsites = New System.Windows.Forms.Label()
        Me.linkHelp = New System.Windows.Forms.LinkLabel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tblScore = New System.Windows.Forms.TableLayoutPanel()
        Me.lblScoreInterest = New System.Windows.Forms.Label()
        Me.lblScoreTotal = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblSelectedWebsite1 = New System.Windows.Forms.Label()
        Me.lblSelectedWebsite2 = New System.Windows.Forms.Label()
        Me.lblChangeWebsite = New System.Windows.Forms.Label()
        Me.lblPosRes = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelEmailDoc.SuspendLayout()
        Me.PanelSendEmails.SuspendLayout()
        Me.PanelStatistics.SuspendLayout()
        Me.PanelCampaigns.SuspendLayout()
        Me.PanelVerifiedEmails.SuspendLayout()
        Me.PanelWebsites.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tblScore.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnEmailDoc, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelEmailDoc, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSendEmails, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelSendEmails, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnStatistics, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelStatistics, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCampaigns, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelCampaigns, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnVerifiedEmails, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelVerifiedEmails, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btnWebsites, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelWebsites, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.linkHelp, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(511, 674)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btnEmailDoc
        '
        Me.btnEmailDoc.BackgroundImage = My.Resources.Resources.em_editdoc
        Me.btnEmailDoc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmailDoc.Location = New System.Drawing.Point(3, 23)
        Me.btnEmailDoc.Name = "btnEmailDoc"
        Me.btnEmailDoc.Size = New System.Drawing.Size(83, 83)
        Me.btnEmailDoc.TabIndex = 0
        Me.btnEmailDoc.UseVisualStyleBackColor = False
        '
        'PanelEmailDoc
        '
        Me.PanelEmailDoc.Controls.Add(Me.Label2)
        Me.PanelEmailDoc.Controls.Add(Me.lblEmailDoc)
        Me.PanelEmailDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEmailDoc.Location = New System.Drawing.Point(95, 23)
        Me.PanelEmailDoc.Name = "PanelEmailDoc"
        Me.PanelEmailDoc.Size = New System.Drawing.Size(413, 105)
        Me.PanelEmailDoc.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(0, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(413, 85)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Create and manage personalized email documents to send to your contacts. "
        '
        'lblEmailDoc
        '
        Me.lblEmailDoc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEmailDoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailDoc.Location = New System.Drawing.Point(0, 0)
        Me.lblEmailDoc.Name = "lblEmailDoc"
        Me.lblEmailDoc.Size = New System.Drawing.Size(413, 20)
        Me.lblEmailDoc.TabIndex = 0
        Me.lblEmailDoc.Text = "Create and Edit Email Documents"
        '
        'btnSendEmails
        '
        Me.btnSendEmails.BackColor = System.Drawing.SystemColors.Window
        Me.btnSendEmails.BackgroundImage = My.Resources.Resources.em_sendemail
        Me.btnSendEmails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendEmails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSendEmails.Location = New System.Drawing.Point(3, 134)
        Me.btnSendEmails.Name = "btnSendEmails"
        Me.btnSendEmails.Size = New System.Drawing.Size(83, 83)
        Me.btnSendEmails.TabIndex = 2
        Me.btnSendEmails.UseVisualStyleBackColor = False
        '
        'PanelSendEmails
        '
        Me.PanelSendEmails.Controls.Add(Me.Label3)
        Me.PanelSendEmails.Controls.Add(Me.lblSendEmails)
        Me.PanelSendEmails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSendEmails.Location = New System.Drawing.Point(95, 134)
        Me.PanelSendEmails.Name = "PanelSendEmails"
        Me.PanelSendEmails.Size = New System.Drawing.Size(413, 105)
        Me.PanelSendEmails.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(0, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(413, 85)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Send an email document you already created. As part of a campaign, 'unsubscribed'" &
    " contacts are automatically removed, you can receive instant notification when e" &
    "mails are opened, and more."
        '
        'lblSendEmails
        '
        Me.lblSendEmails.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSendEmails.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendEmails.Location = New System.Drawing.Point(0, 0)
        Me.lblSendEmails.Name = "lblSendEmails"
        Me.lblSendEmails.Size = New System.Drawing.Size(413, 20)
        Me.lblSendEmails.TabIndex = 2
        Me.lblSendEmails.Text = "Send Emails"
        '
        'btnStatistics
        '
        Me.btnStatistics.BackgroundImage = My.Resources.Resources.em_stats
        Me.btnStatistics.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStatistics.Location = New System.Drawing.Point(3, 245)
        Me.btnStatistics.Name = "btnStatistics"
        Me.btnStatistics.Size = New System.Drawing.Size(83, 83)
        Me.btnStatistics.TabIndex = 4
        Me.btnStatistics.UseVisualStyleBackColor = False
        '
        'PanelStatistics
        '
        Me.PanelStatistics.Controls.Add(Me.Label5)
        Me.PanelStatistics.Controls.Add(Me.lblStatistics)
        Me.PanelStatistics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelStatistics.Location = New System.Drawing.Point(95, 245)
        Me.PanelStatistics.Name = "PanelStatistics"
        Me.PanelStatistics.Size = New System.Drawing.Size(413, 105)
        Me.PanelStatistics.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(0, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(413, 85)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "View the results of a campaign, compare campaigns to get advice on how to improve" &
    " your OA Attraction Score, and see how your score has accumulated over time."
        '
        'lblStatistics
        '
        Me.lblStatistics.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatistics.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatistics.Location = New System.Drawing.Point(0, 0)
        Me.lblStatistics.Name = "lblStatistics"
        Me.lblStatistics.Size = New System.Drawing.Size(413, 20)
        Me.lblStatistics.TabIndex = 2
        Me.lblStatistics.Text = "View and Improve Campaign Results"
        '
        'btnCampaigns
        '
        Me.btnCampaigns.BackgroundImage = My.Resources.Resources.em_campaign
        Me.btnCampaigns.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCampaigns.Location = New System.Drawing.Point(3, 356)
        Me.btnCampaigns.Name = "btnCampaigns"
        Me.btnCampaigns.Size = New System.Drawing.Size(83, 83)
        Me.btnCampaigns.TabIndex = 5
        Me.btnCampaigns.UseVisualStyleBackColor = False
        '
        'PanelCampaigns
        '
        Me.PanelCampaigns.Controls.Add(Me.Label7)
        Me.PanelCampaigns.Controls.Add(Me.lblCampaigns)
        Me.PanelCampaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCampaigns.Location = New System.Drawing.Point(95, 356)
        Me.PanelCampaigns.Name = "PanelCampaigns"
        Me.PanelCampaigns.Size = New System.Drawing.Size(413, 105)
        Me.PanelCampaigns.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(0, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(413, 85)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "All of your sent emails are organized into campaigns, for example 'Monthly Newsle" &
    "tter'. This allows you to track multiple emails sent over time as a single campa" &
    "ign."
        '
        'lblCampaigns
        '
        Me.lblCampaigns.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCampaigns.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCampaigns.Location = New System.Drawing.Point(0, 0)
        Me.lblCampaigns.Name = "lblCampaigns"
        Me.lblCampaigns.Size = New System.Drawing.Size(413, 20)
        Me.lblCampaigns.TabIndex = 2
        Me.lblCampaigns.Text = "Create and Edit Campaigns and Campaign Groups"
        '
        'btnVerifiedEmails
        '
        Me.btnVerifiedEmails.BackgroundImage = My.Resources.Resources.em_email
        Me.btnVerifiedEmails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifiedEmails.Location = New System.Drawing.Point(3, 467)
        Me.btnVerifiedEmails.Name = "btnVerifiedEmails"
        Me.btnVerifiedEmails.Size = New System.Drawing.Size(83, 83)
        Me.btnVerifiedEmails.TabIndex = 6
        Me.btnVerifiedEmails.UseVisualStyleBackColor = False
        '
        'PanelVerifiedEmails
        '
        Me.PanelVerifiedEmails.Controls.Add(Me.Label9)
        Me.PanelVerifiedEmails.Controls.Add(Me.lblVerifiedEmails)
        Me.PanelVerifiedEmails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelVerifiedEmails.Location = New System.Drawing.Point(95, 467)
        Me.PanelVerifiedEmails.Name = "PanelVerifiedEmails"
        Me.PanelVerifiedEmails.Size = New System.Drawing.Size(413, 105)
        Me.PanelVerifiedEmails.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(0, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(413, 85)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Verified email addresses are the 'from' address for the emails you send. They can" &
    " also be set to receive notifications of when an email is opened, new subscriber" &
    "s, etc."
        '
        'lblVerifiedEmails
        '
        Me.lblVerifiedEmails.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVerifiedEmails.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerifiedEmails.Location = New System.Drawing.Point(0, 0)
        Me.lblVerifiedEmails.Name = "lblVerifiedEmails"
        Me.lblVerifiedEmails.Size = New System.Drawing.Size(413, 20)
        Me.lblVerifiedEmails.TabIndex = 2
        Me.lblVerifiedEmails.Text = "Manage Verified Email Addresses"
        '
        'btnWebsites
        '
        Me.btnWebsites.BackgroundImage = My.Resources.Resources.em_website
        Me.btnWebsites.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnWebsites.Location = New System.Drawing.Point(3, 578)
        Me.btnWebsites.Name = "btnWebsites"
        Me.btnWebsites.Size = New System.Drawing.Size(83, 83)
        Me.btnWebsites.TabIndex = 11
        Me.btnWebsites.UseVisualStyleBackColor = False
        '
        'PanelWebsites
        '
        Me.PanelWebsites.Controls.Add(Me.Label11)
        Me.PanelWebsites.Controls.Add(Me.lblWebsites)
        Me.PanelWebsites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelWebsites.Location = New System.Drawing.Point(95, 578)
        Me.PanelWebsites.Name = "PanelWebsites"
        Me.PanelWebsites.Size = New System.Drawing.Size(413, 105)
        Me.PanelWebsites.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(0, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(413, 85)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "This website (or websites) is your primary web interface for tracking a contact's" &
    " activity for subscribing to your marketing lists, unsubscribing, reporting the " &
    "email as spam, etc. "
        '
        'lblWebsites
        '
        Me.lblWebsites.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWebsites.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsites.Location = New System.Drawing.Point(0, 0)
        Me.lblWebsites.Name = "lblWebsites"
        Me.lblWebsites.Size = New System.Drawing.Size(413, 20)
        Me.lblWebsites.TabIndex = 2
        Me.lblWebsites.Text = "Customize Email Marketing Websites"
        '
        'linkHelp
        '
        Me.linkHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkHelp.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.linkHelp, 2)
        Me.linkHelp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkHelp.LinkColor = System.Drawing.Color.Blue
        Me.linkHelp.Location = New System.Drawing.Point(371, 0)
        Me.linkHelp.Name = "linkHelp"
        Me.linkHelp.Size = New System.Drawing.Size(137, 17)
        Me.linkHelp.TabIndex = 12
        Me.linkHelp.TabStop = True
        Me.linkHelp.Text = "Need help? Click Here"
        Me.linkHelp.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'Panel7
        '
        Me.Panel7.AutoScroll = True
        Me.Panel7.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 66)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(534, 415)
        Me.Panel7.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.tblScore, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPosRes, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(534, 66)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'tblScore
        '
        Me.tblScore.ColumnCount = 2
        Me.tblScore.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblScore.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblScore.Controls.Add(Me.lblScoreInterest, 0, 0)
        Me.tblScore.Controls.Add(Me.lblScoreTotal, 0, 0)
        Me.tblScore.Location = New System.Drawing.Point(178, 33)
        Me.tblScore.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.tblScore.Name = "tblScore"
        Me.tblScore.RowCount = 1
        Me.tblScore.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblScore.Size = New System.Drawing.Size(145, 25)
        Me.tblScore.TabIndex = 12
        '
        'lblScoreInterest
        '
        Me.lblScoreInterest.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblScoreInterest.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreInterest.ForeColor = System.Drawing.Color.White
        Me.lblScoreInterest.Location = New System.Drawing.Point(50, 0)
        Me.lblScoreInterest.Margin = New System.Windows.Forms.Padding(0)
        Me.lblScoreInterest.Name = "lblScoreInterest"
        Me.lblScoreInterest.Size = New System.Drawing.Size(60, 25)
        Me.lblScoreInterest.TabIndex = 16
        Me.lblScoreInterest.Text = "Looks"
        Me.lblScoreInterest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblScoreTotal
        '
        Me.lblScoreTotal.AutoSize = True
        Me.lblScoreTotal.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblScoreTotal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScoreTotal.ForeColor = System.Drawing.Color.White
        Me.lblScoreTotal.Location = New System.Drawing.Point(0, 0)
        Me.lblScoreTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblScoreTotal.Name = "lblScoreTotal"
        Me.lblScoreTotal.Size = New System.Drawing.Size(50, 25)
        Me.lblScoreTotal.TabIndex = 14
        Me.lblScoreTotal.Text = " 144"
        Me.lblScoreTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 3)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(123, 20)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Email Marketing"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblSelectedWebsite1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblSelectedWebsite2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblChangeWebsite)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(178, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(353, 19)
        Me.FlowLayoutPanel1.TabIndex = 11
        '
        'lblSelectedWebsite1
        '
        Me.lblSelectedWebsite1.AutoSize = True
        Me.lblSelectedWebsite1.Location = New System.Drawing.Point(3, 2)
        Me.lblSelectedWebsite1.Margin = New System.Windows.Forms.Padding(3, 2, 0, 0)
        Me.lblSelectedWebsite1.Name = "lblSelectedWebsite1"
        Me.lblSelectedWebsite1.Size = New System.Drawing.Size(27, 17)
        Me.lblSelectedWebsite1.TabIndex = 0
        Me.lblSelectedWebsite1.Text = "For"
        '
        'lblSelectedWebsite2
        '
        Me.lblSelectedWebsite2.AutoSize = True
        Me.lblSelectedWebsite2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedWebsite2.Location = New System.Drawing.Point(30, 2)
        Me.lblSelectedWebsite2.Margin = New System.Windows.Forms.Padding(0, 2, 3, 0)
        Me.lblSelectedWebsite2.Name = "lblSelectedWebsite2"
        Me.lblSelectedWebsite2.Size = New System.Drawing.Size(58, 17)
        Me.lblSelectedWebsite2.TabIndex = 2
        Me.lblSelectedWebsite2.Text = "Website"
        Me.lblSelectedWebsite2.UseMnemonic = False
        '
        'lblChangeWebsite
        '
        Me.lblChangeWebsite.AutoSize = True
        Me.lblChangeWebsite.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChangeWebsite.Location = New System.Drawing.Point(94, 4)
        Me.lblChangeWebsite.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblChangeWebsite.Name = "lblChangeWebsite"
        Me.lblChangeWebsite.Size = New System.Drawing.Size(51, 13)
        Me.lblChangeWebsite.TabIndex = 1
        Me.lblChangeWebsite.Text = "CHANGE"
        '
        'lblPosRes
        '
        Me.lblPosRes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPosRes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosRes.Location = New System.Drawing.Point(0, 25)
        Me.lblPosRes.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPosRes.Name = "lblPosRes"
        Me.lblPosRes.Size = New System.Drawing.Size(175, 41)
        Me.lblPosRes.TabIndex = 1
        Me.lblPosRes.Text = "Your OA Attraction Score is"
        Me.lblPosRes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmEMMainConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(534, 481)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmEMMainConsole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email Marketing Console"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.PanelEmailDoc.ResumeLayout(False)
        Me.PanelSendEmails.ResumeLayout(False)
        Me.PanelStatistics.ResumeLayout(False)
        Me.PanelCampaigns.ResumeLayout(False)
        Me.PanelVerifiedEmails.ResumeLayout(False)
        Me.PanelWebsites.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tblScore.ResumeLayout(False)
        Me.tblScore.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents PanelSendEmails As Panel
    Private WithEvents PanelEmailDoc As Panel
    Private WithEvents Label2 As Label
    Private WithEvents lblEmailDoc As Label
    Private WithEvents PanelStatistics As Panel
    Private WithEvents PanelCampaigns As Panel
    Private WithEvents PanelVerifiedEmails As Panel
    Private WithEvents PanelWebsites As Panel
    Private WithEvents Panel7 As Panel
    Private WithEvents Label3 As Label
    Private WithEvents lblSendEmails As Label
    Private WithEvents Label5 As Label
    Private WithEvents lblStatistics As Label
    Private WithEvents Label7 As Label
    Private WithEvents lblCampaigns As Label
    Private WithEvents Label9 As Label
    Private WithEvents lblVerifiedEmails As Label
    Private WithEvents Label11 As Label
    Private WithEvents lblWebsites As Label
    Private WithEvents btnEmailDoc As Button
    Private WithEvents btnSendEmails As Button
    Private WithEvents btnWebsites As Button
    Private WithEvents btnStatistics As Button
    Private WithEvents btnCampaigns As Button
    Private WithEvents btnVerifiedEmails As Button
    Private WithEvents TableLayoutPanel2 As TableLayoutPanel
    Private WithEvents lblPosRes As Label
    Private WithEvents Label22 As Label
    Private WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Private WithEvents lblSelectedWebsite1 As Label
    Private WithEvents lblChangeWebsite As Label
    Private WithEvents lblSelectedWebsite2 As Label
    Private WithEvents linkHelp As LinkLabel
    Private WithEvents tblScore As TableLayoutPanel
    Private WithEvents lblScoreInterest As Label
    Private WithEvents lblScoreTotal As Label
End Class
End Namespace
