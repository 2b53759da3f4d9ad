Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMOptionsApi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMOptionsApi))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageName = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboNameFormat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageInactive = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.numAutoInactiveCampaign = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkIsAutoInactiveCampaign = New System.Windows.Forms.CheckBox()
        Me.TabPageAlerts = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLeadAlertSettings = New System.Windows.Forms.Button()
        Me.TabPageViewRights = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkViewWebsite = New System.Windows.Forms.CheckBox()
        Me.chkViewEmail = New System.Windows.Forms.CheckBox()
        Me.chkViewCampaignGroup = New System.Windows.Forms.CheckBox()
        Me.chkViewCampaign = New System.Windows.Forms.CheckBox()
        Me.chkViewDoc = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPageSendSingleEmail = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.numExpireSentEmailDays = New System.Windows.Forms.NumericUpDown()
        Me.bntSendEmailOptions = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkPromptSingleEmailSent = New System.Windows.Forms.CheckBox()
        Me.chkConfirmSendSingleEmail = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPageName.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageInactive.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        CType(Me.numAutoInactiveCampaign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAlerts.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPageViewRights.SuspendLayout()
        Me.TabPageSendSingleEmail.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.numExpireSentEmailDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(465, 54)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(465, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(79, 34)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageName)
        Me.TabControl1.Controls.Add(Me.TabPageInactive)
        Me.TabControl1.Controls.Add(Me.TabPageAlerts)
        Me.TabControl1.Controls.Add(Me.TabPageViewRights)
        Me.TabControl1.Controls.Add(Me.TabPageSendSingleEmail)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(449, 433)
        Me.TabControl1.TabIndex = 13
        '
        'TabPageName
        '
        Me.TabPageName.Controls.Add(Me.Panel1)
        Me.TabPageName.Controls.Add(Me.cboNameFormat)
        Me.TabPageName.Controls.Add(Me.Label1)
        Me.TabPageName.Location = New System.Drawing.Point(4, 26)
        Me.TabPageName.Name = "TabPageName"
        Me.TabPageName.Size = New System.Drawing.Size(441, 403)
        Me.TabPageName.TabIndex = 5
        Me.TabPageName.Text = "Recipient Name"
        Me.TabPageName.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Location = New System.Drawing.Point(22, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(339, 209)
        Me.Panel1.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(339, 209)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = resources.GetString("Label18.Text")
        '
        'cboNameFormat
        '
        Me.cboNameFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboNameFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNameFormat.FormattingEnabled = True
        Me.cboNameFormat.Items.AddRange(New Object() {"First Last <email address>", "First <email address>", "<email address>"})
        Me.cboNameFormat.Location = New System.Drawing.Point(20, 45)
        Me.cboNameFormat.Margin = New System.Windows.Forms.Padding(6, 8, 3, 3)
        Me.cboNameFormat.Name = "cboNameFormat"
        Me.cboNameFormat.Size = New System.Drawing.Size(381, 25)
        Me.cboNameFormat.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 10, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(343, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "The default format of the 'To' field for emails sent by you."
        '
        'TabPageInactive
        '
        Me.TabPageInactive.Controls.Add(Me.FlowLayoutPanel7)
        Me.TabPageInactive.Controls.Add(Me.Label3)
        Me.TabPageInactive.Controls.Add(Me.chkIsAutoInactiveCampaign)
        Me.TabPageInactive.Location = New System.Drawing.Point(4, 26)
        Me.TabPageInactive.Name = "TabPageInactive"
        Me.TabPageInactive.Size = New System.Drawing.Size(441, 403)
        Me.TabPageInactive.TabIndex = 6
        Me.TabPageInactive.Text = "Auto-Inactive"
        Me.TabPageInactive.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.AutoSize = True
        Me.FlowLayoutPanel7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel7.Controls.Add(Me.Label19)
        Me.FlowLayoutPanel7.Controls.Add(Me.numAutoInactiveCampaign)
        Me.FlowLayoutPanel7.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(46, 63)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(306, 31)
        Me.FlowLayoutPanel7.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 6)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(192, 17)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "have not been edited in the last"
        '
        'numAutoInactiveCampaign
        '
        Me.numAutoInactiveCampaign.Location = New System.Drawing.Point(201, 3)
        Me.numAutoInactiveCampaign.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numAutoInactiveCampaign.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numAutoInactiveCampaign.Name = "numAutoInactiveCampaign"
        Me.numAutoInactiveCampaign.Size = New System.Drawing.Size(61, 25)
        Me.numAutoInactiveCampaign.TabIndex = 1
        Me.numAutoInactiveCampaign.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numAutoInactiveCampaign.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 6)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "days"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(34, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(375, 264)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'chkIsAutoInactiveCampaign
        '
        Me.chkIsAutoInactiveCampaign.AutoSize = True
        Me.chkIsAutoInactiveCampaign.Location = New System.Drawing.Point(26, 36)
        Me.chkIsAutoInactiveCampaign.Name = "chkIsAutoInactiveCampaign"
        Me.chkIsAutoInactiveCampaign.Size = New System.Drawing.Size(255, 21)
        Me.chkIsAutoInactiveCampaign.TabIndex = 0
        Me.chkIsAutoInactiveCampaign.Text = "Automatically inactivate campaigns that"
        Me.chkIsAutoInactiveCampaign.UseVisualStyleBackColor = True
        '
        'TabPageAlerts
        '
        Me.TabPageAlerts.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageAlerts.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAlerts.Name = "TabPageAlerts"
        Me.TabPageAlerts.Size = New System.Drawing.Size(441, 403)
        Me.TabPageAlerts.TabIndex = 8
        Me.TabPageAlerts.Text = "Alerts"
        Me.TabPageAlerts.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnLeadAlertSettings, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(441, 403)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(13, 81)
        Me.Label7.Margin = New System.Windows.Forms.Padding(13, 10, 13, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(415, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "The settings for Lead Alerts are managed in OA Mobile."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(13, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(13, 10, 13, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(415, 51)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "When a contact receives a marketing email and reacts to the email (e.g., clicks o" & _
    "n a link), you can receive notifications via email and/or Lead Alerts."
        '
        'btnLeadAlertSettings
        '
        Me.btnLeadAlertSettings.AutoSize = True
        Me.btnLeadAlertSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnLeadAlertSettings.Location = New System.Drawing.Point(20, 111)
        Me.btnLeadAlertSettings.Margin = New System.Windows.Forms.Padding(20, 3, 20, 3)
        Me.btnLeadAlertSettings.Name = "btnLeadAlertSettings"
        Me.btnLeadAlertSettings.Padding = New System.Windows.Forms.Padding(6)
        Me.btnLeadAlertSettings.Size = New System.Drawing.Size(401, 39)
        Me.btnLeadAlertSettings.TabIndex = 3
        Me.btnLeadAlertSettings.Text = "Go to Lead Alert Settings in OA Mobile"
        Me.btnLeadAlertSettings.UseVisualStyleBackColor = True
        '
        'TabPageViewRights
        '
        Me.TabPageViewRights.Controls.Add(Me.Label5)
        Me.TabPageViewRights.Controls.Add(Me.chkViewWebsite)
        Me.TabPageViewRights.Controls.Add(Me.chkViewEmail)
        Me.TabPageViewRights.Controls.Add(Me.chkViewCampaignGroup)
        Me.TabPageViewRights.Controls.Add(Me.chkViewCampaign)
        Me.TabPageViewRights.Controls.Add(Me.chkViewDoc)
        Me.TabPageViewRights.Controls.Add(Me.Label4)
        Me.TabPageViewRights.Location = New System.Drawing.Point(4, 26)
        Me.TabPageViewRights.Name = "TabPageViewRights"
        Me.TabPageViewRights.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageViewRights.Size = New System.Drawing.Size(441, 403)
        Me.TabPageViewRights.TabIndex = 7
        Me.TabPageViewRights.Text = "View Rights"
        Me.TabPageViewRights.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(34, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(377, 169)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Access rights to all items can be changed via the Properties options for each resp" & _
    "ective item. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "These options app" & _
    "ly to multi-user installations only."
        '
        'chkViewWebsite
        '
        Me.chkViewWebsite.AutoSize = True
        Me.chkViewWebsite.Location = New System.Drawing.Point(55, 158)
        Me.chkViewWebsite.Name = "chkViewWebsite"
        Me.chkViewWebsite.Size = New System.Drawing.Size(142, 21)
        Me.chkViewWebsite.TabIndex = 5
        Me.chkViewWebsite.Text = "Marketing Websites"
        Me.chkViewWebsite.UseVisualStyleBackColor = True
        '
        'chkViewEmail
        '
        Me.chkViewEmail.AutoSize = True
        Me.chkViewEmail.Location = New System.Drawing.Point(55, 131)
        Me.chkViewEmail.Name = "chkViewEmail"
        Me.chkViewEmail.Size = New System.Drawing.Size(171, 21)
        Me.chkViewEmail.TabIndex = 4
        Me.chkViewEmail.Text = "Verified Email Addresses"
        Me.chkViewEmail.UseVisualStyleBackColor = True
        '
        'chkViewCampaignGroup
        '
        Me.chkViewCampaignGroup.AutoSize = True
        Me.chkViewCampaignGroup.Location = New System.Drawing.Point(55, 104)
        Me.chkViewCampaignGroup.Name = "chkViewCampaignGroup"
        Me.chkViewCampaignGroup.Size = New System.Drawing.Size(133, 21)
        Me.chkViewCampaignGroup.TabIndex = 3
        Me.chkViewCampaignGroup.Text = "Campaign Groups"
        Me.chkViewCampaignGroup.UseVisualStyleBackColor = True
        '
        'chkViewCampaign
        '
        Me.chkViewCampaign.AutoSize = True
        Me.chkViewCampaign.Location = New System.Drawing.Point(55, 77)
        Me.chkViewCampaign.Name = "chkViewCampaign"
        Me.chkViewCampaign.Size = New System.Drawing.Size(92, 21)
        Me.chkViewCampaign.TabIndex = 2
        Me.chkViewCampaign.Text = "Campaigns"
        Me.chkViewCampaign.UseVisualStyleBackColor = True
        '
        'chkViewDoc
        '
        Me.chkViewDoc.AutoSize = True
        Me.chkViewDoc.Location = New System.Drawing.Point(55, 50)
        Me.chkViewDoc.Name = "chkViewDoc"
        Me.chkViewDoc.Size = New System.Drawing.Size(127, 21)
        Me.chkViewDoc.TabIndex = 1
        Me.chkViewDoc.Text = "Email Documents"
        Me.chkViewDoc.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(223, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Allow all users to view newly created:"
        '
        'TabPageSendSingleEmail
        '
        Me.TabPageSendSingleEmail.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageSendSingleEmail.Controls.Add(Me.bntSendEmailOptions)
        Me.TabPageSendSingleEmail.Controls.Add(Me.Label20)
        Me.TabPageSendSingleEmail.Controls.Add(Me.chkPromptSingleEmailSent)
        Me.TabPageSendSingleEmail.Controls.Add(Me.chkConfirmSendSingleEmail)
        Me.TabPageSendSingleEmail.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSendSingleEmail.Name = "TabPageSendSingleEmail"
        Me.TabPageSendSingleEmail.Size = New System.Drawing.Size(441, 403)
        Me.TabPageSendSingleEmail.TabIndex = 11
        Me.TabPageSendSingleEmail.Text = "Send Single Email"
        Me.TabPageSendSingleEmail.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label24, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Label26, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.numExpireSentEmailDays, 1, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(28, 247)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Padding = New System.Windows.Forms.Padding(8, 8, 0, 0)
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(364, 137)
        Me.TableLayoutPanel5.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label23, 3)
        Me.Label23.Location = New System.Drawing.Point(11, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 17)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Activity Expiration"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.TableLayoutPanel5.SetColumnSpan(Me.Label24, 3)
        Me.Label24.Location = New System.Drawing.Point(11, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Padding = New System.Windows.Forms.Padding(0, 4, 0, 10)
        Me.Label24.Size = New System.Drawing.Size(330, 48)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "The logging of contact activity (e.g. clicks) and sending lead alert emails occur" & _
    "s only:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 79)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Padding = New System.Windows.Forms.Padding(12, 0, 0, 4)
        Me.Label25.Size = New System.Drawing.Size(39, 21)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "For"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(127, 79)
        Me.Label26.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.Label26.Size = New System.Drawing.Size(180, 21)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "days after the email was sent."
        '
        'numExpireSentEmailDays
        '
        Me.numExpireSentEmailDays.Location = New System.Drawing.Point(56, 76)
        Me.numExpireSentEmailDays.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numExpireSentEmailDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numExpireSentEmailDays.Name = "numExpireSentEmailDays"
        Me.numExpireSentEmailDays.Size = New System.Drawing.Size(65, 25)
        Me.numExpireSentEmailDays.TabIndex = 8
        Me.numExpireSentEmailDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numExpireSentEmailDays.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'bntSendEmailOptions
        '
        Me.bntSendEmailOptions.Location = New System.Drawing.Point(35, 59)
        Me.bntSendEmailOptions.Name = "bntSendEmailOptions"
        Me.bntSendEmailOptions.Size = New System.Drawing.Size(306, 33)
        Me.bntSendEmailOptions.TabIndex = 3
        Me.bntSendEmailOptions.Text = "Email Notifications and Lead Alert Options"
        Me.bntSendEmailOptions.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(25, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(336, 17)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "'Single' emails are those not sent as part of a campaign."
        '
        'chkPromptSingleEmailSent
        '
        Me.chkPromptSingleEmailSent.AutoSize = True
        Me.chkPromptSingleEmailSent.Location = New System.Drawing.Point(35, 190)
        Me.chkPromptSingleEmailSent.Name = "chkPromptSingleEmailSent"
        Me.chkPromptSingleEmailSent.Size = New System.Drawing.Size(249, 38)
        Me.chkPromptSingleEmailSent.TabIndex = 1
        Me.chkPromptSingleEmailSent.Text = "Display 'The email was sent to...' after " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sending a single marketing email"
        Me.chkPromptSingleEmailSent.UseVisualStyleBackColor = True
        '
        'chkConfirmSendSingleEmail
        '
        Me.chkConfirmSendSingleEmail.AutoSize = True
        Me.chkConfirmSendSingleEmail.Location = New System.Drawing.Point(35, 130)
        Me.chkConfirmSendSingleEmail.Name = "chkConfirmSendSingleEmail"
        Me.chkConfirmSendSingleEmail.Size = New System.Drawing.Size(306, 38)
        Me.chkConfirmSendSingleEmail.TabIndex = 0
        Me.chkConfirmSendSingleEmail.Text = "Ask for confirmation with 'Send the email now?' " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when sendi" & _
    "ng single marketing emails"
        Me.chkConfirmSendSingleEmail.UseVisualStyleBackColor = True
        '
        'frmEMOptionsApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(552, 449)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.Name = "frmEMOptionsApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Marketing Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageName.ResumeLayout(False)
        Me.TabPageName.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabPageInactive.ResumeLayout(False)
        Me.TabPageInactive.PerformLayout()
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.PerformLayout()
        CType(Me.numAutoInactiveCampaign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAlerts.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPageViewRights.ResumeLayout(False)
        Me.TabPageViewRights.PerformLayout()
        Me.TabPageSendSingleEmail.ResumeLayout(False)
        Me.TabPageSendSingleEmail.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.numExpireSentEmailDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageName As System.Windows.Forms.TabPage
    Private WithEvents cboNameFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents TabPageInactive As System.Windows.Forms.TabPage
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents numAutoInactiveCampaign As System.Windows.Forms.NumericUpDown
    Private WithEvents chkIsAutoInactiveCampaign As System.Windows.Forms.CheckBox
    Private WithEvents TabPageViewRights As System.Windows.Forms.TabPage
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents chkViewWebsite As System.Windows.Forms.CheckBox
    Private WithEvents chkViewEmail As System.Windows.Forms.CheckBox
    Private WithEvents chkViewCampaignGroup As System.Windows.Forms.CheckBox
    Private WithEvents chkViewCampaign As System.Windows.Forms.CheckBox
    Private WithEvents chkViewDoc As System.Windows.Forms.CheckBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents TabPageAlerts As System.Windows.Forms.TabPage
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label18 As Label
    Private WithEvents FlowLayoutPanel7 As FlowLayoutPanel
    Private WithEvents Label19 As Label
    Private WithEvents TabPageSendSingleEmail As TabPage
    Private WithEvents chkPromptSingleEmailSent As CheckBox
    Private WithEvents chkConfirmSendSingleEmail As CheckBox
    Private WithEvents Panel1 As Panel
    Private WithEvents Label20 As Label
    Private WithEvents bntSendEmailOptions As Button
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents numExpireSentEmailDays As NumericUpDown
    Private WithEvents Label7 As Label
    Friend WithEvents btnLeadAlertSettings As Button
End Class
End Namespace
