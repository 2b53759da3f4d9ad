Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMSendEmailWizardApi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMSendEmailWizardApi))
        Me.TabControlSteps = New System.Windows.Forms.TabControl()
        Me.TabPageIntro = New System.Windows.Forms.TabPage()
        Me.txtIntro = New System.Windows.Forms.TextBox()
        Me.chkSkipHowTo = New System.Windows.Forms.CheckBox()
        Me.TabPageCampaign = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.radQuickCampaign = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.radAdvancedCampaign = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkNotifyOpenEmail = New System.Windows.Forms.CheckBox()
        Me.chkViewCampaign = New System.Windows.Forms.CheckBox()
        Me.TabPageContacts = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New ToolStripEx()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmSelectFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSelectCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSelectAMaillingList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMarketingWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSentEmailCampaign = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSentEmailCampaignGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSearchResult = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmExcludeFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExcludeCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExcludeAMailingList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExcludeMarketingWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExcludeSentEmailCampaign = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExcludeSentEmailCampaignGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.lvwSelect = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.TabPageSummary = New System.Windows.Forms.TabPage()
        Me.btnCalcContacts = New System.Windows.Forms.Button()
        Me.txtSummary = New System.Windows.Forms.TextBox()
        Me.TabPageTerms = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnTerms = New System.Windows.Forms.Button()
        Me.chkTerms = New System.Windows.Forms.CheckBox()
        Me.TabPageComplete = New System.Windows.Forms.TabPage()
        Me.txtComplete = New System.Windows.Forms.TextBox()
        Me.TabPageSchedule = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.radSendNow = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkRepeatSend = New System.Windows.Forms.CheckBox()
        Me.numRepeatDays = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numRepeatCount = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.radSendLater = New System.Windows.Forms.RadioButton()
        Me.dateSendLater = New System.Windows.Forms.DateTimePicker()
        Me.timeSendLater = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lstRepeatExclude = New System.Windows.Forms.CheckedListBox()
        Me.chkRepeatCampaignGroup = New System.Windows.Forms.CheckBox()
        Me.linkScheduleHelp = New System.Windows.Forms.LinkLabel()
        Me.chkRepeatUpdateContacts = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkRepeatAlert = New System.Windows.Forms.CheckBox()
        Me.numRepeatAlertHours = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboRepeatAlertAddress = New System.Windows.Forms.ComboBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TabControlSteps.SuspendLayout()
        Me.TabPageIntro.SuspendLayout()
        Me.TabPageCampaign.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPageContacts.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPageSummary.SuspendLayout()
        Me.TabPageTerms.SuspendLayout()
        Me.TabPageComplete.SuspendLayout()
        Me.TabPageSchedule.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.numRepeatDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRepeatCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        CType(Me.numRepeatAlertHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlSteps
        '
        Me.TabControlSteps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlSteps.Controls.Add(Me.TabPageIntro)
        Me.TabControlSteps.Controls.Add(Me.TabPageCampaign)
        Me.TabControlSteps.Controls.Add(Me.TabPageContacts)
        Me.TabControlSteps.Controls.Add(Me.TabPageSummary)
        Me.TabControlSteps.Controls.Add(Me.TabPageTerms)
        Me.TabControlSteps.Controls.Add(Me.TabPageComplete)
        Me.TabControlSteps.Controls.Add(Me.TabPageSchedule)
        Me.TabControlSteps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlSteps.Location = New System.Drawing.Point(2, 3)
        Me.TabControlSteps.Name = "TabControlSteps"
        Me.TabControlSteps.SelectedIndex = 0
        Me.TabControlSteps.Size = New System.Drawing.Size(531, 380)
        Me.TabControlSteps.TabIndex = 0
        '
        'TabPageIntro
        '
        Me.TabPageIntro.Controls.Add(Me.txtIntro)
        Me.TabPageIntro.Controls.Add(Me.chkSkipHowTo)
        Me.TabPageIntro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageIntro.Location = New System.Drawing.Point(4, 26)
        Me.TabPageIntro.Name = "TabPageIntro"
        Me.TabPageIntro.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageIntro.Size = New System.Drawing.Size(523, 350)
        Me.TabPageIntro.TabIndex = 0
        Me.TabPageIntro.Text = "How it works"
        Me.TabPageIntro.UseVisualStyleBackColor = True
        '
        'txtIntro
        '
        Me.txtIntro.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIntro.Location = New System.Drawing.Point(3, 3)
        Me.txtIntro.Multiline = True
        Me.txtIntro.Name = "txtIntro"
        Me.txtIntro.ReadOnly = True
        Me.txtIntro.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIntro.Size = New System.Drawing.Size(517, 315)
        Me.txtIntro.TabIndex = 26
        Me.txtIntro.Text = resources.GetString("txtIntro.Text")
        '
        'chkSkipHowTo
        '
        Me.chkSkipHowTo.AutoSize = True
        Me.chkSkipHowTo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkSkipHowTo.Location = New System.Drawing.Point(3, 318)
        Me.chkSkipHowTo.Name = "chkSkipHowTo"
        Me.chkSkipHowTo.Padding = New System.Windows.Forms.Padding(63, 6, 0, 2)
        Me.chkSkipHowTo.Size = New System.Drawing.Size(517, 29)
        Me.chkSkipHowTo.TabIndex = 27
        Me.chkSkipHowTo.Text = "Skip this step in the future (and use 'Back' to show it)"
        Me.chkSkipHowTo.UseVisualStyleBackColor = True
        '
        'TabPageCampaign
        '
        Me.TabPageCampaign.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPageCampaign.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageCampaign.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCampaign.Name = "TabPageCampaign"
        Me.TabPageCampaign.Size = New System.Drawing.Size(523, 350)
        Me.TabPageCampaign.TabIndex = 4
        Me.TabPageCampaign.Text = "Select Campaign"
        Me.TabPageCampaign.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.radQuickCampaign, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.radAdvancedCampaign, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.chkNotifyOpenEmail, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.chkViewCampaign, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(523, 350)
        Me.TableLayoutPanel2.TabIndex = 54
        '
        'radQuickCampaign
        '
        Me.radQuickCampaign.AutoSize = True
        Me.radQuickCampaign.Checked = True
        Me.radQuickCampaign.Location = New System.Drawing.Point(3, 3)
        Me.radQuickCampaign.Name = "radQuickCampaign"
        Me.radQuickCampaign.Padding = New System.Windows.Forms.Padding(10, 13, 0, 0)
        Me.radQuickCampaign.Size = New System.Drawing.Size(131, 34)
        Me.radQuickCampaign.TabIndex = 57
        Me.radQuickCampaign.TabStop = True
        Me.radQuickCampaign.Text = "Quick Campaign"
        Me.radQuickCampaign.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(26, 0, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(516, 51)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Just pick an email document and a new campaign is automatically created using all " & _
    "of the default settings. This is a great way to get started and, for most people" & _
    ", all that is ever needed."
        '
        'radAdvancedCampaign
        '
        Me.radAdvancedCampaign.AutoSize = True
        Me.radAdvancedCampaign.Location = New System.Drawing.Point(3, 193)
        Me.radAdvancedCampaign.Name = "radAdvancedCampaign"
        Me.radAdvancedCampaign.Padding = New System.Windows.Forms.Padding(10, 8, 0, 0)
        Me.radAdvancedCampaign.Size = New System.Drawing.Size(156, 29)
        Me.radAdvancedCampaign.TabIndex = 60
        Me.radAdvancedCampaign.Text = "Advanced Campaign"
        Me.radAdvancedCampaign.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 225)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(26, 0, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(516, 85)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'chkNotifyOpenEmail
        '
        Me.chkNotifyOpenEmail.AutoSize = True
        Me.chkNotifyOpenEmail.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkNotifyOpenEmail.Location = New System.Drawing.Point(50, 101)
        Me.chkNotifyOpenEmail.Margin = New System.Windows.Forms.Padding(50, 10, 3, 10)
        Me.chkNotifyOpenEmail.Name = "chkNotifyOpenEmail"
        Me.chkNotifyOpenEmail.Size = New System.Drawing.Size(334, 38)
        Me.chkNotifyOpenEmail.TabIndex = 62
        Me.chkNotifyOpenEmail.Text = "Send a notification email to the 'From' email address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when someone opens the quick campaign em" & _
    "ail"
        Me.chkNotifyOpenEmail.UseVisualStyleBackColor = True
        '
        'chkViewCampaign
        '
        Me.chkViewCampaign.AutoSize = True
        Me.chkViewCampaign.Checked = True
        Me.chkViewCampaign.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkViewCampaign.Location = New System.Drawing.Point(50, 159)
        Me.chkViewCampaign.Margin = New System.Windows.Forms.Padding(50, 10, 3, 10)
        Me.chkViewCampaign.Name = "chkViewCampaign"
        Me.chkViewCampaign.Size = New System.Drawing.Size(288, 21)
        Me.chkViewCampaign.TabIndex = 63
        Me.chkViewCampaign.Text = "Allow all users to 'View' the campaign results"
        Me.chkViewCampaign.UseVisualStyleBackColor = True
        '
        'TabPageContacts
        '
        Me.TabPageContacts.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPageContacts.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageContacts.Location = New System.Drawing.Point(4, 26)
        Me.TabPageContacts.Name = "TabPageContacts"
        Me.TabPageContacts.Size = New System.Drawing.Size(523, 350)
        Me.TabPageContacts.TabIndex = 2
        Me.TabPageContacts.Text = "Select Contacts"
        Me.TabPageContacts.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lvwSelect, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(523, 350)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(517, 51)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "The selected group of contacts will be sent the campaign email. Contacts that have" & _
    " already been sent the campaign email will not be sent it again, as well as conta" & _
    "cts that have unsubscribed."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ClickThrough = True
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator1, Me.ToolStripDropDownButton2, Me.tsbRemove})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 60)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(10, 0, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(523, 25)
        Me.ToolStrip1.TabIndex = 46
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSelectFolder, Me.tsmSelectCategory, Me.tsmSelectAMaillingList, Me.tsmMarketingWebsite, Me.tsmSentEmailCampaign, Me.tsmSentEmailCampaignGroup, Me.tsmSearchResult})
        Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripDropDownButton1.Text = "Add"
        '
        'tsmSelectFolder
        '
        Me.tsmSelectFolder.Name = "tsmSelectFolder"
        Me.tsmSelectFolder.Size = New System.Drawing.Size(332, 22)
        Me.tsmSelectFolder.Text = "Select a Folder or List..."
        '
        'tsmSelectCategory
        '
        Me.tsmSelectCategory.Name = "tsmSelectCategory"
        Me.tsmSelectCategory.Size = New System.Drawing.Size(332, 22)
        Me.tsmSelectCategory.Text = "Select a Category..."
        '
        'tsmSelectAMaillingList
        '
        Me.tsmSelectAMaillingList.Name = "tsmSelectAMaillingList"
        Me.tsmSelectAMaillingList.Size = New System.Drawing.Size(332, 22)
        Me.tsmSelectAMaillingList.Text = "Select a Mailing List Folder..."
        '
        'tsmMarketingWebsite
        '
        Me.tsmMarketingWebsite.Name = "tsmMarketingWebsite"
        Me.tsmMarketingWebsite.Size = New System.Drawing.Size(332, 22)
        Me.tsmMarketingWebsite.Text = "Select a Marketing Website Folder..."
        '
        'tsmSentEmailCampaign
        '
        Me.tsmSentEmailCampaign.Name = "tsmSentEmailCampaign"
        Me.tsmSentEmailCampaign.Size = New System.Drawing.Size(332, 22)
        Me.tsmSentEmailCampaign.Text = "Select Sent Email Campaign Results..."
        '
        'tsmSentEmailCampaignGroup
        '
        Me.tsmSentEmailCampaignGroup.Name = "tsmSentEmailCampaignGroup"
        Me.tsmSentEmailCampaignGroup.Size = New System.Drawing.Size(332, 22)
        Me.tsmSentEmailCampaignGroup.Text = "Select Sent Email Campaign Group Results..."
        '
        'tsmSearchResult
        '
        Me.tsmSearchResult.Name = "tsmSearchResult"
        Me.tsmSearchResult.Size = New System.Drawing.Size(332, 22)
        Me.tsmSearchResult.Text = "The Current Search Result or Contact..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmExcludeFolder, Me.tsmExcludeCategory, Me.tsmExcludeAMailingList, Me.tsmExcludeMarketingWebsite, Me.tsmExcludeSentEmailCampaign, Me.tsmExcludeSentEmailCampaignGroup})
        Me.ToolStripDropDownButton2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripDropDownButton2.Text = "Exclude"
        '
        'tsmExcludeFolder
        '
        Me.tsmExcludeFolder.Name = "tsmExcludeFolder"
        Me.tsmExcludeFolder.Size = New System.Drawing.Size(342, 22)
        Me.tsmExcludeFolder.Text = "Exclude a Folder or List..."
        '
        'tsmExcludeCategory
        '
        Me.tsmExcludeCategory.Name = "tsmExcludeCategory"
        Me.tsmExcludeCategory.Size = New System.Drawing.Size(342, 22)
        Me.tsmExcludeCategory.Text = "Exclude a Category..."
        '
        'tsmExcludeAMailingList
        '
        Me.tsmExcludeAMailingList.Name = "tsmExcludeAMailingList"
        Me.tsmExcludeAMailingList.Size = New System.Drawing.Size(342, 22)
        Me.tsmExcludeAMailingList.Text = "Exclude a Mailing List Folder..."
        '
        'tsmExcludeMarketingWebsite
        '
        Me.tsmExcludeMarketingWebsite.Name = "tsmExcludeMarketingWebsite"
        Me.tsmExcludeMarketingWebsite.Size = New System.Drawing.Size(342, 22)
        Me.tsmExcludeMarketingWebsite.Text = "Exclude a Marketing Website Folder..."
        '
        'tsmExcludeSentEmailCampaign
        '
        Me.tsmExcludeSentEmailCampaign.Name = "tsmExcludeSentEmailCampaign"
        Me.tsmExcludeSentEmailCampaign.Size = New System.Drawing.Size(342, 22)
        Me.tsmExcludeSentEmailCampaign.Text = "Exclude Sent Email Campaign Results..."
        '
        'tsmExcludeSentEmailCampaignGroup
        '
        Me.tsmExcludeSentEmailCampaignGroup.Name = "tsmExcludeSentEmailCampaignGroup"
        Me.tsmExcludeSentEmailCampaignGroup.Size = New System.Drawing.Size(342, 22)
        Me.tsmExcludeSentEmailCampaignGroup.Text = "Exclude Sent Email Campaign Group Results..."
        '
        'tsbRemove
        '
        Me.tsbRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRemove.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbRemove.Image = CType(resources.GetObject("tsbRemove.Image"), System.Drawing.Image)
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.tsbRemove.Size = New System.Drawing.Size(72, 22)
        Me.tsbRemove.Text = "Remove"
        '
        'lvwSelect
        '
        Me.lvwSelect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSelect.FullRowSelect = True
        Me.lvwSelect.HideSelection = False
        Me.lvwSelect.Location = New System.Drawing.Point(3, 88)
        Me.lvwSelect.Name = "lvwSelect"
        Me.lvwSelect.Size = New System.Drawing.Size(517, 259)
        Me.lvwSelect.SortingEnabled = False
        Me.lvwSelect.TabIndex = 7
        Me.lvwSelect.UseCompatibleStateImageBehavior = False
        Me.lvwSelect.View = System.Windows.Forms.View.Details
        '
        'TabPageSummary
        '
        Me.TabPageSummary.Controls.Add(Me.btnCalcContacts)
        Me.TabPageSummary.Controls.Add(Me.txtSummary)
        Me.TabPageSummary.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSummary.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSummary.Name = "TabPageSummary"
        Me.TabPageSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSummary.Size = New System.Drawing.Size(523, 350)
        Me.TabPageSummary.TabIndex = 3
        Me.TabPageSummary.Text = "Verify Your Selections"
        Me.TabPageSummary.UseVisualStyleBackColor = True
        '
        'btnCalcContacts
        '
        Me.btnCalcContacts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalcContacts.Location = New System.Drawing.Point(431, 6)
        Me.btnCalcContacts.Name = "btnCalcContacts"
        Me.btnCalcContacts.Size = New System.Drawing.Size(83, 66)
        Me.btnCalcContacts.TabIndex = 47
        Me.btnCalcContacts.Text = "Calculate Contacts"
        Me.btnCalcContacts.UseVisualStyleBackColor = True
        '
        'txtSummary
        '
        Me.txtSummary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSummary.BackColor = System.Drawing.SystemColors.Window
        Me.txtSummary.Location = New System.Drawing.Point(0, 0)
        Me.txtSummary.Multiline = True
        Me.txtSummary.Name = "txtSummary"
        Me.txtSummary.ReadOnly = True
        Me.txtSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSummary.Size = New System.Drawing.Size(425, 348)
        Me.txtSummary.TabIndex = 46
        Me.txtSummary.Text = "You have selected..."
        '
        'TabPageTerms
        '
        Me.TabPageTerms.Controls.Add(Me.Label2)
        Me.TabPageTerms.Controls.Add(Me.btnTerms)
        Me.TabPageTerms.Controls.Add(Me.chkTerms)
        Me.TabPageTerms.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageTerms.Location = New System.Drawing.Point(4, 26)
        Me.TabPageTerms.Name = "TabPageTerms"
        Me.TabPageTerms.Size = New System.Drawing.Size(523, 350)
        Me.TabPageTerms.TabIndex = 5
        Me.TabPageTerms.Text = "Terms and Conditions"
        Me.TabPageTerms.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(67, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "You must agree to the Terms and Conditions to send emails."
        '
        'btnTerms
        '
        Me.btnTerms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTerms.Location = New System.Drawing.Point(151, 203)
        Me.btnTerms.Name = "btnTerms"
        Me.btnTerms.Size = New System.Drawing.Size(215, 29)
        Me.btnTerms.TabIndex = 1
        Me.btnTerms.Text = "View Terms and Conditions"
        Me.btnTerms.UseVisualStyleBackColor = True
        '
        'chkTerms
        '
        Me.chkTerms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTerms.AutoSize = True
        Me.chkTerms.Location = New System.Drawing.Point(145, 156)
        Me.chkTerms.Name = "chkTerms"
        Me.chkTerms.Size = New System.Drawing.Size(237, 21)
        Me.chkTerms.TabIndex = 0
        Me.chkTerms.Text = "I agree to the Terms and Conditions"
        Me.chkTerms.UseVisualStyleBackColor = True
        '
        'TabPageComplete
        '
        Me.TabPageComplete.Controls.Add(Me.txtComplete)
        Me.TabPageComplete.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageComplete.Location = New System.Drawing.Point(4, 26)
        Me.TabPageComplete.Name = "TabPageComplete"
        Me.TabPageComplete.Size = New System.Drawing.Size(523, 350)
        Me.TabPageComplete.TabIndex = 6
        Me.TabPageComplete.Text = "Complete"
        Me.TabPageComplete.UseVisualStyleBackColor = True
        '
        'txtComplete
        '
        Me.txtComplete.BackColor = System.Drawing.SystemColors.Window
        Me.txtComplete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComplete.Location = New System.Drawing.Point(0, 0)
        Me.txtComplete.Multiline = True
        Me.txtComplete.Name = "txtComplete"
        Me.txtComplete.ReadOnly = True
        Me.txtComplete.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComplete.Size = New System.Drawing.Size(523, 350)
        Me.txtComplete.TabIndex = 0
        '
        'TabPageSchedule
        '
        Me.TabPageSchedule.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageSchedule.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSchedule.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSchedule.Name = "TabPageSchedule"
        Me.TabPageSchedule.Size = New System.Drawing.Size(523, 350)
        Me.TabPageSchedule.TabIndex = 7
        Me.TabPageSchedule.Text = "Schedule"
        Me.TabPageSchedule.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.radSendNow, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkRepeatCampaignGroup, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.linkScheduleHelp, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkRepeatUpdateContacts, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.cboRepeatAlertAddress, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(523, 350)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'radSendNow
        '
        Me.radSendNow.AutoSize = True
        Me.radSendNow.Checked = True
        Me.radSendNow.Location = New System.Drawing.Point(6, 3)
        Me.radSendNow.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.radSendNow.Name = "radSendNow"
        Me.radSendNow.Size = New System.Drawing.Size(86, 21)
        Me.radSendNow.TabIndex = 0
        Me.radSendNow.TabStop = True
        Me.radSendNow.Text = "Send Now"
        Me.radSendNow.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkRepeatSend)
        Me.FlowLayoutPanel1.Controls.Add(Me.numRepeatDays)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.numRepeatCount)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 61)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(482, 33)
        Me.FlowLayoutPanel1.TabIndex = 8
        '
        'chkRepeatSend
        '
        Me.chkRepeatSend.AutoSize = True
        Me.chkRepeatSend.Location = New System.Drawing.Point(3, 7)
        Me.chkRepeatSend.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkRepeatSend.Name = "chkRepeatSend"
        Me.chkRepeatSend.Size = New System.Drawing.Size(171, 21)
        Me.chkRepeatSend.TabIndex = 4
        Me.chkRepeatSend.Text = "Repeat the mailing every"
        Me.chkRepeatSend.UseVisualStyleBackColor = True
        '
        'numRepeatDays
        '
        Me.numRepeatDays.Location = New System.Drawing.Point(177, 5)
        Me.numRepeatDays.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numRepeatDays.Name = "numRepeatDays"
        Me.numRepeatDays.Size = New System.Drawing.Size(55, 25)
        Me.numRepeatDays.TabIndex = 9
        Me.numRepeatDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(238, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "days for"
        '
        'numRepeatCount
        '
        Me.numRepeatCount.Location = New System.Drawing.Point(300, 5)
        Me.numRepeatCount.Name = "numRepeatCount"
        Me.numRepeatCount.Size = New System.Drawing.Size(55, 25)
        Me.numRepeatCount.TabIndex = 10
        Me.numRepeatCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(361, 8)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "additional mailings"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.radSendLater)
        Me.FlowLayoutPanel2.Controls.Add(Me.dateSendLater)
        Me.FlowLayoutPanel2.Controls.Add(Me.timeSendLater)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 27)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(376, 31)
        Me.FlowLayoutPanel2.TabIndex = 1
        '
        'radSendLater
        '
        Me.radSendLater.AutoSize = True
        Me.radSendLater.Location = New System.Drawing.Point(6, 5)
        Me.radSendLater.Margin = New System.Windows.Forms.Padding(6, 5, 3, 3)
        Me.radSendLater.Name = "radSendLater"
        Me.radSendLater.Size = New System.Drawing.Size(91, 21)
        Me.radSendLater.TabIndex = 1
        Me.radSendLater.TabStop = True
        Me.radSendLater.Text = "Send Later:"
        Me.radSendLater.UseVisualStyleBackColor = True
        '
        'dateSendLater
        '
        Me.dateSendLater.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dateSendLater.Location = New System.Drawing.Point(103, 3)
        Me.dateSendLater.Name = "dateSendLater"
        Me.dateSendLater.Size = New System.Drawing.Size(132, 25)
        Me.dateSendLater.TabIndex = 2
        '
        'timeSendLater
        '
        Me.timeSendLater.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.timeSendLater.Location = New System.Drawing.Point(241, 3)
        Me.timeSendLater.Name = "timeSendLater"
        Me.timeSendLater.Size = New System.Drawing.Size(132, 25)
        Me.timeSendLater.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label6, 2)
        Me.Label6.Location = New System.Drawing.Point(23, 124)
        Me.Label6.Margin = New System.Windows.Forms.Padding(23, 0, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(330, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "(bad addresses and unsubscribes are always excluded)"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 2)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label8)
        Me.FlowLayoutPanel3.Controls.Add(Me.lstRepeatExclude)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(23, 144)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(454, 90)
        Me.FlowLayoutPanel3.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(130, 22)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Exclude contacts that"
        '
        'lstRepeatExclude
        '
        Me.lstRepeatExclude.FormattingEnabled = True
        Me.lstRepeatExclude.Location = New System.Drawing.Point(139, 3)
        Me.lstRepeatExclude.Name = "lstRepeatExclude"
        Me.lstRepeatExclude.Size = New System.Drawing.Size(312, 84)
        Me.lstRepeatExclude.TabIndex = 10
        '
        'chkRepeatCampaignGroup
        '
        Me.chkRepeatCampaignGroup.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkRepeatCampaignGroup, 2)
        Me.chkRepeatCampaignGroup.Location = New System.Drawing.Point(26, 240)
        Me.chkRepeatCampaignGroup.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me.chkRepeatCampaignGroup.Name = "chkRepeatCampaignGroup"
        Me.chkRepeatCampaignGroup.Size = New System.Drawing.Size(438, 21)
        Me.chkRepeatCampaignGroup.TabIndex = 11
        Me.chkRepeatCampaignGroup.Text = "Automatically create a new Campaign Group for the repeated mailings"
        Me.chkRepeatCampaignGroup.UseVisualStyleBackColor = True
        '
        'linkScheduleHelp
        '
        Me.linkScheduleHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkScheduleHelp.AutoSize = True
        Me.linkScheduleHelp.Location = New System.Drawing.Point(387, 0)
        Me.linkScheduleHelp.Name = "linkScheduleHelp"
        Me.linkScheduleHelp.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.linkScheduleHelp.Size = New System.Drawing.Size(133, 20)
        Me.linkScheduleHelp.TabIndex = 12
        Me.linkScheduleHelp.TabStop = True
        Me.linkScheduleHelp.Text = "Need help? click here"
        Me.linkScheduleHelp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkRepeatUpdateContacts
        '
        Me.chkRepeatUpdateContacts.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkRepeatUpdateContacts, 2)
        Me.chkRepeatUpdateContacts.Location = New System.Drawing.Point(26, 100)
        Me.chkRepeatUpdateContacts.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me.chkRepeatUpdateContacts.Name = "chkRepeatUpdateContacts"
        Me.chkRepeatUpdateContacts.Size = New System.Drawing.Size(390, 21)
        Me.chkRepeatUpdateContacts.TabIndex = 13
        Me.chkRepeatUpdateContacts.Text = "Include new contacts added to the selected folders/categories"
        Me.chkRepeatUpdateContacts.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel4, 2)
        Me.FlowLayoutPanel4.Controls.Add(Me.chkRepeatAlert)
        Me.FlowLayoutPanel4.Controls.Add(Me.numRepeatAlertHours)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 267)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(355, 31)
        Me.FlowLayoutPanel4.TabIndex = 10
        '
        'chkRepeatAlert
        '
        Me.chkRepeatAlert.AutoSize = True
        Me.chkRepeatAlert.Location = New System.Drawing.Point(3, 5)
        Me.chkRepeatAlert.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkRepeatAlert.Name = "chkRepeatAlert"
        Me.chkRepeatAlert.Size = New System.Drawing.Size(159, 21)
        Me.chkRepeatAlert.TabIndex = 4
        Me.chkRepeatAlert.Text = "Send a reminder email"
        Me.chkRepeatAlert.UseVisualStyleBackColor = True
        '
        'numRepeatAlertHours
        '
        Me.numRepeatAlertHours.Location = New System.Drawing.Point(168, 3)
        Me.numRepeatAlertHours.Name = "numRepeatAlertHours"
        Me.numRepeatAlertHours.Size = New System.Drawing.Size(55, 25)
        Me.numRepeatAlertHours.TabIndex = 8
        Me.numRepeatAlertHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(229, 6)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 17)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "hours in advance to"
        '
        'cboRepeatAlertAddress
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboRepeatAlertAddress, 2)
        Me.cboRepeatAlertAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRepeatAlertAddress.FormattingEnabled = True
        Me.cboRepeatAlertAddress.Location = New System.Drawing.Point(27, 304)
        Me.cboRepeatAlertAddress.Margin = New System.Windows.Forms.Padding(27, 3, 3, 3)
        Me.cboRepeatAlertAddress.Name = "cboRepeatAlertAddress"
        Me.cboRepeatAlertAddress.Size = New System.Drawing.Size(368, 25)
        Me.cboRepeatAlertAddress.TabIndex = 7
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(451, 389)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(81, 31)
        Me.btnSend.TabIndex = 45
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.Location = New System.Drawing.Point(371, 389)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnNext.Size = New System.Drawing.Size(81, 31)
        Me.btnNext.TabIndex = 43
        Me.btnNext.Text = "&Next >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBack.Location = New System.Drawing.Point(290, 389)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(81, 31)
        Me.btnBack.TabIndex = 44
        Me.btnBack.Text = "<< &Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(209, 389)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(81, 31)
        Me.btnCancel.TabIndex = 42
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(452, 389)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 31)
        Me.btnClose.TabIndex = 46
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Visible = False
        '
        'frmEMSendEmailWizardApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(534, 422)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TabControlSteps)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSend)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 461)
        Me.Name = "frmEMSendEmailWizardApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Marketing Emails"
        Me.TabControlSteps.ResumeLayout(False)
        Me.TabPageIntro.ResumeLayout(False)
        Me.TabPageIntro.PerformLayout()
        Me.TabPageCampaign.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPageContacts.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPageSummary.ResumeLayout(False)
        Me.TabPageSummary.PerformLayout()
        Me.TabPageTerms.ResumeLayout(False)
        Me.TabPageTerms.PerformLayout()
        Me.TabPageComplete.ResumeLayout(False)
        Me.TabPageComplete.PerformLayout()
        Me.TabPageSchedule.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.numRepeatDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRepeatCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        CType(Me.numRepeatAlertHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TabControlSteps As System.Windows.Forms.TabControl
    Private WithEvents TabPageIntro As System.Windows.Forms.TabPage
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents txtIntro As System.Windows.Forms.TextBox
    Private WithEvents TabPageContacts As System.Windows.Forms.TabPage
    Private WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents TabPageSummary As System.Windows.Forms.TabPage
    Private WithEvents txtSummary As System.Windows.Forms.TextBox
    Private WithEvents btnSend As System.Windows.Forms.Button
    Private WithEvents lvwSelect As QUAVABEX.CYVEVEXControls.cyvevexListView
    Private WithEvents btnCalcContacts As System.Windows.Forms.Button
    Private WithEvents TabPageCampaign As System.Windows.Forms.TabPage
    Private WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents TabPageTerms As System.Windows.Forms.TabPage
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnTerms As System.Windows.Forms.Button
    Private WithEvents chkTerms As System.Windows.Forms.CheckBox
    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Private WithEvents ToolStrip1 As ToolStripEx
    Private WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Private WithEvents tsmSelectFolder As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSelectCategory As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSelectAMaillingList As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmMarketingWebsite As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSentEmailCampaign As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSearchResult As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TabPageComplete As System.Windows.Forms.TabPage
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents txtComplete As System.Windows.Forms.TextBox
    Private WithEvents chkSkipHowTo As System.Windows.Forms.CheckBox
    Private WithEvents radQuickCampaign As System.Windows.Forms.RadioButton
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents radAdvancedCampaign As System.Windows.Forms.RadioButton
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents chkNotifyOpenEmail As System.Windows.Forms.CheckBox
    Private WithEvents chkViewCampaign As System.Windows.Forms.CheckBox
    Private WithEvents TabPageSchedule As System.Windows.Forms.TabPage
    Private WithEvents radSendLater As System.Windows.Forms.RadioButton
    Private WithEvents radSendNow As System.Windows.Forms.RadioButton
    Private WithEvents timeSendLater As System.Windows.Forms.DateTimePicker
    Private WithEvents dateSendLater As System.Windows.Forms.DateTimePicker
    Private WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents chkRepeatSend As System.Windows.Forms.CheckBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents lstRepeatExclude As System.Windows.Forms.CheckedListBox
    Private WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents chkRepeatAlert As System.Windows.Forms.CheckBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents cboRepeatAlertAddress As System.Windows.Forms.ComboBox
    Private WithEvents chkRepeatCampaignGroup As System.Windows.Forms.CheckBox
    Private WithEvents linkScheduleHelp As System.Windows.Forms.LinkLabel
    Private WithEvents chkRepeatUpdateContacts As System.Windows.Forms.CheckBox
    Private WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents tsmExcludeFolder As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmExcludeCategory As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmExcludeAMailingList As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmExcludeMarketingWebsite As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmExcludeSentEmailCampaign As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSentEmailCampaignGroup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmExcludeSentEmailCampaignGroup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents numRepeatDays As System.Windows.Forms.NumericUpDown
    Private WithEvents numRepeatCount As System.Windows.Forms.NumericUpDown
    Private WithEvents numRepeatAlertHours As System.Windows.Forms.NumericUpDown

End Class
End Namespace
