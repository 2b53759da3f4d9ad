Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOptionsPBViewApi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageFolders = New System.Windows.Forms.TabPage()
        Me.chkShowFolderAllPB = New System.Windows.Forms.CheckBox()
        Me.chkShowFolderImport = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkShowFolderByGroups = New System.Windows.Forms.CheckBox()
        Me.chkShowFolderSentEmails = New System.Windows.Forms.CheckBox()
        Me.chkShowFolderMarketing = New System.Windows.Forms.CheckBox()
        Me.chkHideFoldersArea = New System.Windows.Forms.CheckBox()
        Me.TabPageMarketing = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lvwMarketing = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkShowMarketingToolbar = New System.Windows.Forms.CheckBox()
        Me.TabPageCrm = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lvwCrm = New System.Windows.Forms.ListView()
        Me.chkShowCrmToolbar = New System.Windows.Forms.CheckBox()
        Me.TabPageDashboard = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lvwDashboard = New System.Windows.Forms.ListView()
        Me.chkShowDashboardToolbar = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.chkDashPanelReferrals = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelCategories = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkDashPanelMarketing = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelMailingLists = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelDatasheet = New System.Windows.Forms.CheckBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.chkDashPanelDocLinks = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelBackground = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelLinks = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelLog = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkDashPanelFields = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelMyNotes = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelSentEmails = New System.Windows.Forms.CheckBox()
        Me.chkDashPanelCalendar = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkCloseDashboard = New System.Windows.Forms.CheckBox()
        Me.TabPageOther = New System.Windows.Forms.TabPage()
        Me.chkTouchScreenIsOn = New System.Windows.Forms.CheckBox()
        Me.chkSearchModeIsSimple = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPageFolders.SuspendLayout()
        Me.TabPageMarketing.SuspendLayout()
        Me.TabPageCrm.SuspendLayout()
        Me.TabPageDashboard.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPageOther.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageFolders)
        Me.TabControl1.Controls.Add(Me.TabPageMarketing)
        Me.TabControl1.Controls.Add(Me.TabPageCrm)
        Me.TabControl1.Controls.Add(Me.TabPageDashboard)
        Me.TabControl1.Controls.Add(Me.TabPageOther)
        Me.TabControl1.Location = New System.Drawing.Point(5, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(415, 439)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageFolders
        '
        Me.TabPageFolders.Controls.Add(Me.chkShowFolderAllPB)
        Me.TabPageFolders.Controls.Add(Me.chkShowFolderImport)
        Me.TabPageFolders.Controls.Add(Me.Label2)
        Me.TabPageFolders.Controls.Add(Me.chkShowFolderByGroups)
        Me.TabPageFolders.Controls.Add(Me.chkShowFolderSentEmails)
        Me.TabPageFolders.Controls.Add(Me.chkShowFolderMarketing)
        Me.TabPageFolders.Controls.Add(Me.chkHideFoldersArea)
        Me.TabPageFolders.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFolders.Name = "TabPageFolders"
        Me.TabPageFolders.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFolders.Size = New System.Drawing.Size(407, 409)
        Me.TabPageFolders.TabIndex = 1
        Me.TabPageFolders.Text = "Folders"
        Me.TabPageFolders.UseVisualStyleBackColor = True
        '
        'chkShowFolderAllPB
        '
        Me.chkShowFolderAllPB.AutoSize = True
        Me.chkShowFolderAllPB.Location = New System.Drawing.Point(66, 211)
        Me.chkShowFolderAllPB.Name = "chkShowFolderAllPB"
        Me.chkShowFolderAllPB.Size = New System.Drawing.Size(151, 21)
        Me.chkShowFolderAllPB.TabIndex = 7
        Me.chkShowFolderAllPB.Text = "All User Phone Books"
        Me.chkShowFolderAllPB.UseVisualStyleBackColor = True
        '
        'chkShowFolderImport
        '
        Me.chkShowFolderImport.AutoSize = True
        Me.chkShowFolderImport.Location = New System.Drawing.Point(66, 184)
        Me.chkShowFolderImport.Name = "chkShowFolderImport"
        Me.chkShowFolderImport.Size = New System.Drawing.Size(72, 21)
        Me.chkShowFolderImport.TabIndex = 6
        Me.chkShowFolderImport.Text = "Imports"
        Me.chkShowFolderImport.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 34)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Show the following tabs in the Folders area" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(The '" & _
    "Folders' tab is always visible.)"
        '
        'chkShowFolderByGroups
        '
        Me.chkShowFolderByGroups.AutoSize = True
        Me.chkShowFolderByGroups.Location = New System.Drawing.Point(66, 157)
        Me.chkShowFolderByGroups.Name = "chkShowFolderByGroups"
        Me.chkShowFolderByGroups.Size = New System.Drawing.Size(88, 21)
        Me.chkShowFolderByGroups.TabIndex = 3
        Me.chkShowFolderByGroups.Text = "by Groups"
        Me.chkShowFolderByGroups.UseVisualStyleBackColor = True
        '
        'chkShowFolderSentEmails
        '
        Me.chkShowFolderSentEmails.AutoSize = True
        Me.chkShowFolderSentEmails.Location = New System.Drawing.Point(66, 130)
        Me.chkShowFolderSentEmails.Name = "chkShowFolderSentEmails"
        Me.chkShowFolderSentEmails.Size = New System.Drawing.Size(93, 21)
        Me.chkShowFolderSentEmails.TabIndex = 2
        Me.chkShowFolderSentEmails.Text = "Sent Emails"
        Me.chkShowFolderSentEmails.UseVisualStyleBackColor = True
        '
        'chkShowFolderMarketing
        '
        Me.chkShowFolderMarketing.AutoSize = True
        Me.chkShowFolderMarketing.Location = New System.Drawing.Point(66, 103)
        Me.chkShowFolderMarketing.Name = "chkShowFolderMarketing"
        Me.chkShowFolderMarketing.Size = New System.Drawing.Size(86, 21)
        Me.chkShowFolderMarketing.TabIndex = 1
        Me.chkShowFolderMarketing.Text = "Marketing"
        Me.chkShowFolderMarketing.UseVisualStyleBackColor = True
        '
        'chkHideFoldersArea
        '
        Me.chkHideFoldersArea.AutoSize = True
        Me.chkHideFoldersArea.Location = New System.Drawing.Point(24, 18)
        Me.chkHideFoldersArea.Name = "chkHideFoldersArea"
        Me.chkHideFoldersArea.Size = New System.Drawing.Size(180, 21)
        Me.chkHideFoldersArea.TabIndex = 0
        Me.chkHideFoldersArea.Text = "Collapse Folder Tabs Area"
        Me.chkHideFoldersArea.UseVisualStyleBackColor = True
        '
        'TabPageMarketing
        '
        Me.TabPageMarketing.Controls.Add(Me.Label3)
        Me.TabPageMarketing.Controls.Add(Me.lvwMarketing)
        Me.TabPageMarketing.Controls.Add(Me.chkShowMarketingToolbar)
        Me.TabPageMarketing.Location = New System.Drawing.Point(4, 26)
        Me.TabPageMarketing.Name = "TabPageMarketing"
        Me.TabPageMarketing.Size = New System.Drawing.Size(407, 409)
        Me.TabPageMarketing.TabIndex = 2
        Me.TabPageMarketing.Text = "Marketing"
        Me.TabPageMarketing.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(193, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Buttons to show on the tool bar"
        '
        'lvwMarketing
        '
        Me.lvwMarketing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwMarketing.CheckBoxes = True
        Me.lvwMarketing.HideSelection = False
        Me.lvwMarketing.LargeImageList = Me.ImageList1
        Me.lvwMarketing.Location = New System.Drawing.Point(16, 72)
        Me.lvwMarketing.Name = "lvwMarketing"
        Me.lvwMarketing.Size = New System.Drawing.Size(374, 314)
        Me.lvwMarketing.SmallImageList = Me.ImageList1
        Me.lvwMarketing.TabIndex = 2
        Me.lvwMarketing.UseCompatibleStateImageBehavior = False
        Me.lvwMarketing.View = System.Windows.Forms.View.List
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'chkShowMarketingToolbar
        '
        Me.chkShowMarketingToolbar.AutoSize = True
        Me.chkShowMarketingToolbar.Location = New System.Drawing.Point(24, 18)
        Me.chkShowMarketingToolbar.Name = "chkShowMarketingToolbar"
        Me.chkShowMarketingToolbar.Size = New System.Drawing.Size(195, 21)
        Me.chkShowMarketingToolbar.TabIndex = 0
        Me.chkShowMarketingToolbar.Text = "Show the Marketing Tool Bar"
        Me.chkShowMarketingToolbar.UseVisualStyleBackColor = True
        '
        'TabPageCrm
        '
        Me.TabPageCrm.Controls.Add(Me.Label4)
        Me.TabPageCrm.Controls.Add(Me.lvwCrm)
        Me.TabPageCrm.Controls.Add(Me.chkShowCrmToolbar)
        Me.TabPageCrm.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCrm.Name = "TabPageCrm"
        Me.TabPageCrm.Size = New System.Drawing.Size(407, 409)
        Me.TabPageCrm.TabIndex = 4
        Me.TabPageCrm.Text = "CRM"
        Me.TabPageCrm.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(193, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Buttons to show on the tool bar"
        '
        'lvwCrm
        '
        Me.lvwCrm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwCrm.CheckBoxes = True
        Me.lvwCrm.HideSelection = False
        Me.lvwCrm.LargeImageList = Me.ImageList1
        Me.lvwCrm.Location = New System.Drawing.Point(16, 72)
        Me.lvwCrm.Name = "lvwCrm"
        Me.lvwCrm.Size = New System.Drawing.Size(374, 314)
        Me.lvwCrm.SmallImageList = Me.ImageList1
        Me.lvwCrm.TabIndex = 5
        Me.lvwCrm.UseCompatibleStateImageBehavior = False
        Me.lvwCrm.View = System.Windows.Forms.View.List
        '
        'chkShowCrmToolbar
        '
        Me.chkShowCrmToolbar.AutoSize = True
        Me.chkShowCrmToolbar.Location = New System.Drawing.Point(24, 18)
        Me.chkShowCrmToolbar.Name = "chkShowCrmToolbar"
        Me.chkShowCrmToolbar.Size = New System.Drawing.Size(164, 21)
        Me.chkShowCrmToolbar.TabIndex = 4
        Me.chkShowCrmToolbar.Text = "Show the CRM Tool Bar"
        Me.chkShowCrmToolbar.UseVisualStyleBackColor = True
        '
        'TabPageDashboard
        '
        Me.TabPageDashboard.Controls.Add(Me.TabControl2)
        Me.TabPageDashboard.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDashboard.Name = "TabPageDashboard"
        Me.TabPageDashboard.Size = New System.Drawing.Size(407, 409)
        Me.TabPageDashboard.TabIndex = 3
        Me.TabPageDashboard.Text = "Dashboard"
        Me.TabPageDashboard.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(407, 409)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage6.Controls.Add(Me.Label5)
        Me.TabPage6.Controls.Add(Me.lvwDashboard)
        Me.TabPage6.Controls.Add(Me.chkShowDashboardToolbar)
        Me.TabPage6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(399, 376)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = " Tool Bar "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Buttons to show on the tool bar"
        '
        'lvwDashboard
        '
        Me.lvwDashboard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwDashboard.CheckBoxes = True
        Me.lvwDashboard.HideSelection = False
        Me.lvwDashboard.LargeImageList = Me.ImageList1
        Me.lvwDashboard.Location = New System.Drawing.Point(8, 60)
        Me.lvwDashboard.Name = "lvwDashboard"
        Me.lvwDashboard.Size = New System.Drawing.Size(374, 333)
        Me.lvwDashboard.SmallImageList = Me.ImageList1
        Me.lvwDashboard.TabIndex = 5
        Me.lvwDashboard.UseCompatibleStateImageBehavior = False
        Me.lvwDashboard.View = System.Windows.Forms.View.List
        '
        'chkShowDashboardToolbar
        '
        Me.chkShowDashboardToolbar.AutoSize = True
        Me.chkShowDashboardToolbar.Location = New System.Drawing.Point(16, 6)
        Me.chkShowDashboardToolbar.Name = "chkShowDashboardToolbar"
        Me.chkShowDashboardToolbar.Size = New System.Drawing.Size(201, 21)
        Me.chkShowDashboardToolbar.TabIndex = 4
        Me.chkShowDashboardToolbar.Text = "Show the Dashboard Tool Bar"
        Me.chkShowDashboardToolbar.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage7.Controls.Add(Me.chkDashPanelReferrals)
        Me.TabPage7.Controls.Add(Me.chkDashPanelCategories)
        Me.TabPage7.Controls.Add(Me.Label6)
        Me.TabPage7.Controls.Add(Me.chkDashPanelMarketing)
        Me.TabPage7.Controls.Add(Me.chkDashPanelMailingLists)
        Me.TabPage7.Controls.Add(Me.chkDashPanelDatasheet)
        Me.TabPage7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPage7.Location = New System.Drawing.Point(4, 29)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(399, 376)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = " Panel 1 "
        '
        'chkDashPanelReferrals
        '
        Me.chkDashPanelReferrals.AutoSize = True
        Me.chkDashPanelReferrals.Location = New System.Drawing.Point(63, 169)
        Me.chkDashPanelReferrals.Name = "chkDashPanelReferrals"
        Me.chkDashPanelReferrals.Size = New System.Drawing.Size(79, 21)
        Me.chkDashPanelReferrals.TabIndex = 12
        Me.chkDashPanelReferrals.Text = "Referrals"
        Me.chkDashPanelReferrals.UseVisualStyleBackColor = True
        '
        'chkDashPanelCategories
        '
        Me.chkDashPanelCategories.AutoSize = True
        Me.chkDashPanelCategories.Location = New System.Drawing.Point(63, 115)
        Me.chkDashPanelCategories.Name = "chkDashPanelCategories"
        Me.chkDashPanelCategories.Size = New System.Drawing.Size(90, 21)
        Me.chkDashPanelCategories.TabIndex = 11
        Me.chkDashPanelCategories.Text = "Categories"
        Me.chkDashPanelCategories.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(211, 34)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Show the following tabs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(The 'Folders' tab" & _
    " is always visible.)"
        '
        'chkDashPanelMarketing
        '
        Me.chkDashPanelMarketing.AutoSize = True
        Me.chkDashPanelMarketing.Location = New System.Drawing.Point(63, 88)
        Me.chkDashPanelMarketing.Name = "chkDashPanelMarketing"
        Me.chkDashPanelMarketing.Size = New System.Drawing.Size(86, 21)
        Me.chkDashPanelMarketing.TabIndex = 8
        Me.chkDashPanelMarketing.Text = "Marketing"
        Me.chkDashPanelMarketing.UseVisualStyleBackColor = True
        '
        'chkDashPanelMailingLists
        '
        Me.chkDashPanelMailingLists.AutoSize = True
        Me.chkDashPanelMailingLists.Location = New System.Drawing.Point(63, 61)
        Me.chkDashPanelMailingLists.Name = "chkDashPanelMailingLists"
        Me.chkDashPanelMailingLists.Size = New System.Drawing.Size(99, 21)
        Me.chkDashPanelMailingLists.TabIndex = 7
        Me.chkDashPanelMailingLists.Text = "Mailing Lists"
        Me.chkDashPanelMailingLists.UseVisualStyleBackColor = True
        '
        'chkDashPanelDatasheet
        '
        Me.chkDashPanelDatasheet.AutoSize = True
        Me.chkDashPanelDatasheet.Location = New System.Drawing.Point(63, 142)
        Me.chkDashPanelDatasheet.Name = "chkDashPanelDatasheet"
        Me.chkDashPanelDatasheet.Size = New System.Drawing.Size(90, 21)
        Me.chkDashPanelDatasheet.TabIndex = 6
        Me.chkDashPanelDatasheet.Text = "Data Sheet"
        Me.chkDashPanelDatasheet.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage8.Controls.Add(Me.chkDashPanelDocLinks)
        Me.TabPage8.Controls.Add(Me.chkDashPanelBackground)
        Me.TabPage8.Controls.Add(Me.chkDashPanelLinks)
        Me.TabPage8.Controls.Add(Me.chkDashPanelLog)
        Me.TabPage8.Controls.Add(Me.Label7)
        Me.TabPage8.Controls.Add(Me.chkDashPanelFields)
        Me.TabPage8.Controls.Add(Me.chkDashPanelMyNotes)
        Me.TabPage8.Controls.Add(Me.chkDashPanelSentEmails)
        Me.TabPage8.Controls.Add(Me.chkDashPanelCalendar)
        Me.TabPage8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPage8.Location = New System.Drawing.Point(4, 29)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(399, 376)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = " Panel 2 "
        '
        'chkDashPanelDocLinks
        '
        Me.chkDashPanelDocLinks.AutoSize = True
        Me.chkDashPanelDocLinks.Location = New System.Drawing.Point(63, 223)
        Me.chkDashPanelDocLinks.Name = "chkDashPanelDocLinks"
        Me.chkDashPanelDocLinks.Size = New System.Drawing.Size(118, 21)
        Me.chkDashPanelDocLinks.TabIndex = 21
        Me.chkDashPanelDocLinks.Text = "Document Links"
        Me.chkDashPanelDocLinks.UseVisualStyleBackColor = True
        '
        'chkDashPanelBackground
        '
        Me.chkDashPanelBackground.AutoSize = True
        Me.chkDashPanelBackground.Location = New System.Drawing.Point(63, 250)
        Me.chkDashPanelBackground.Name = "chkDashPanelBackground"
        Me.chkDashPanelBackground.Size = New System.Drawing.Size(96, 21)
        Me.chkDashPanelBackground.TabIndex = 20
        Me.chkDashPanelBackground.Text = "Notations"
        Me.chkDashPanelBackground.UseVisualStyleBackColor = True
        '
        'chkDashPanelLinks
        '
        Me.chkDashPanelLinks.AutoSize = True
        Me.chkDashPanelLinks.Location = New System.Drawing.Point(63, 196)
        Me.chkDashPanelLinks.Name = "chkDashPanelLinks"
        Me.chkDashPanelLinks.Size = New System.Drawing.Size(103, 21)
        Me.chkDashPanelLinks.TabIndex = 19
        Me.chkDashPanelLinks.Text = "Contact Links"
        Me.chkDashPanelLinks.UseVisualStyleBackColor = True
        '
        'chkDashPanelLog
        '
        Me.chkDashPanelLog.AutoSize = True
        Me.chkDashPanelLog.Location = New System.Drawing.Point(63, 169)
        Me.chkDashPanelLog.Name = "chkDashPanelLog"
        Me.chkDashPanelLog.Size = New System.Drawing.Size(49, 21)
        Me.chkDashPanelLog.TabIndex = 18
        Me.chkDashPanelLog.Text = "Log"
        Me.chkDashPanelLog.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(203, 34)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Show the following tabs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(The 'Notes' tab is al" & _
    "ways visible.)"
        '
        'chkDashPanelFields
        '
        Me.chkDashPanelFields.AutoSize = True
        Me.chkDashPanelFields.Location = New System.Drawing.Point(63, 142)
        Me.chkDashPanelFields.Name = "chkDashPanelFields"
        Me.chkDashPanelFields.Size = New System.Drawing.Size(60, 21)
        Me.chkDashPanelFields.TabIndex = 16
        Me.chkDashPanelFields.Text = "Fields"
        Me.chkDashPanelFields.UseVisualStyleBackColor = True
        '
        'chkDashPanelMyNotes
        '
        Me.chkDashPanelMyNotes.AutoSize = True
        Me.chkDashPanelMyNotes.Location = New System.Drawing.Point(63, 61)
        Me.chkDashPanelMyNotes.Name = "chkDashPanelMyNotes"
        Me.chkDashPanelMyNotes.Size = New System.Drawing.Size(84, 21)
        Me.chkDashPanelMyNotes.TabIndex = 15
        Me.chkDashPanelMyNotes.Text = "My Notes"
        Me.chkDashPanelMyNotes.UseVisualStyleBackColor = True
        '
        'chkDashPanelSentEmails
        '
        Me.chkDashPanelSentEmails.AutoSize = True
        Me.chkDashPanelSentEmails.Location = New System.Drawing.Point(63, 88)
        Me.chkDashPanelSentEmails.Name = "chkDashPanelSentEmails"
        Me.chkDashPanelSentEmails.Size = New System.Drawing.Size(93, 21)
        Me.chkDashPanelSentEmails.TabIndex = 14
        Me.chkDashPanelSentEmails.Text = "Sent Emails"
        Me.chkDashPanelSentEmails.UseVisualStyleBackColor = True
        '
        'chkDashPanelCalendar
        '
        Me.chkDashPanelCalendar.AutoSize = True
        Me.chkDashPanelCalendar.Location = New System.Drawing.Point(63, 115)
        Me.chkDashPanelCalendar.Name = "chkDashPanelCalendar"
        Me.chkDashPanelCalendar.Size = New System.Drawing.Size(79, 21)
        Me.chkDashPanelCalendar.TabIndex = 13
        Me.chkDashPanelCalendar.Text = "Calendar"
        Me.chkDashPanelCalendar.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage1.Controls.Add(Me.chkCloseDashboard)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(399, 376)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Options"
        '
        'chkCloseDashboard
        '
        Me.chkCloseDashboard.AutoSize = True
        Me.chkCloseDashboard.Location = New System.Drawing.Point(39, 40)
        Me.chkCloseDashboard.Name = "chkCloseDashboard"
        Me.chkCloseDashboard.Size = New System.Drawing.Size(150, 21)
        Me.chkCloseDashboard.TabIndex = 0
        Me.chkCloseDashboard.Text = "Close the Dashboard"
        Me.chkCloseDashboard.UseVisualStyleBackColor = True
        '
        'TabPageOther
        '
        Me.TabPageOther.Controls.Add(Me.chkTouchScreenIsOn)
        Me.TabPageOther.Controls.Add(Me.chkSearchModeIsSimple)
        Me.TabPageOther.Location = New System.Drawing.Point(4, 26)
        Me.TabPageOther.Name = "TabPageOther"
        Me.TabPageOther.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOther.Size = New System.Drawing.Size(407, 409)
        Me.TabPageOther.TabIndex = 0
        Me.TabPageOther.Text = "Other"
        Me.TabPageOther.UseVisualStyleBackColor = True
        '
        'chkTouchScreenIsOn
        '
        Me.chkTouchScreenIsOn.AutoSize = True
        Me.chkTouchScreenIsOn.Location = New System.Drawing.Point(47, 76)
        Me.chkTouchScreenIsOn.Name = "chkTouchScreenIsOn"
        Me.chkTouchScreenIsOn.Size = New System.Drawing.Size(143, 21)
        Me.chkTouchScreenIsOn.TabIndex = 1
        Me.chkTouchScreenIsOn.Text = "Touch Screen Mode"
        Me.chkTouchScreenIsOn.UseVisualStyleBackColor = True
        '
        'chkSearchModeIsSimple
        '
        Me.chkSearchModeIsSimple.AutoSize = True
        Me.chkSearchModeIsSimple.Location = New System.Drawing.Point(46, 33)
        Me.chkSearchModeIsSimple.Name = "chkSearchModeIsSimple"
        Me.chkSearchModeIsSimple.Size = New System.Drawing.Size(183, 21)
        Me.chkSearchModeIsSimple.TabIndex = 0
        Me.chkSearchModeIsSimple.Text = "Show Simple Search Mode"
        Me.chkSearchModeIsSimple.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(426, 43)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(81, 33)
        Me.btnCancel.TabIndex = 30
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(426, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSave.Size = New System.Drawing.Size(81, 33)
        Me.btnSave.TabIndex = 29
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Location = New System.Drawing.Point(426, 124)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(80, 65)
        Me.btnDefault.TabIndex = 32
        Me.btnDefault.Text = "Restore Defaults"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'frmOptionsPBViewApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(509, 444)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmOptionsPBViewApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Main Screen"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageFolders.ResumeLayout(False)
        Me.TabPageFolders.PerformLayout()
        Me.TabPageMarketing.ResumeLayout(False)
        Me.TabPageMarketing.PerformLayout()
        Me.TabPageCrm.ResumeLayout(False)
        Me.TabPageCrm.PerformLayout()
        Me.TabPageDashboard.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPageOther.ResumeLayout(False)
        Me.TabPageOther.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPageOther As TabPage
    Private WithEvents TabPageFolders As TabPage
    Private WithEvents btnCancel As Button
    Private WithEvents btnSave As Button
    Private WithEvents TabPageMarketing As TabPage
    Private WithEvents TabPageDashboard As TabPage
    Private WithEvents Label2 As Label
    Private WithEvents chkShowFolderByGroups As CheckBox
    Private WithEvents chkShowFolderSentEmails As CheckBox
    Private WithEvents chkShowFolderMarketing As CheckBox
    Private WithEvents chkHideFoldersArea As CheckBox
    Private WithEvents chkSearchModeIsSimple As CheckBox
    Private WithEvents chkShowMarketingToolbar As CheckBox
    Private WithEvents lvwMarketing As ListView
    Private WithEvents ImageList1 As ImageList
    Private WithEvents Label3 As Label
    Private WithEvents TabPageCrm As TabPage
    Private WithEvents Label4 As Label
    Private WithEvents lvwCrm As ListView
    Private WithEvents chkShowCrmToolbar As CheckBox
    Private WithEvents TabControl2 As TabControl
    Private WithEvents TabPage6 As TabPage
    Private WithEvents Label5 As Label
    Private WithEvents lvwDashboard As ListView
    Private WithEvents chkShowDashboardToolbar As CheckBox
    Private WithEvents TabPage7 As TabPage
    Private WithEvents TabPage8 As TabPage
    Private WithEvents chkDashPanelReferrals As CheckBox
    Private WithEvents chkDashPanelCategories As CheckBox
    Private WithEvents Label6 As Label
    Private WithEvents chkDashPanelMarketing As CheckBox
    Private WithEvents chkDashPanelMailingLists As CheckBox
    Private WithEvents chkDashPanelDatasheet As CheckBox
    Private WithEvents chkDashPanelLinks As CheckBox
    Private WithEvents chkDashPanelLog As CheckBox
    Private WithEvents Label7 As Label
    Private WithEvents chkDashPanelFields As CheckBox
    Private WithEvents chkDashPanelMyNotes As CheckBox
    Private WithEvents chkDashPanelSentEmails As CheckBox
    Private WithEvents chkDashPanelCalendar As CheckBox
    Private WithEvents btnDefault As Button
    Private WithEvents chkDashPanelBackground As CheckBox
    Private WithEvents TabPage1 As TabPage
    Private WithEvents chkCloseDashboard As CheckBox
    Private WithEvents chkTouchScreenIsOn As CheckBox
    Private WithEvents chkShowFolderImport As CheckBox
    Private WithEvents chkDashPanelDocLinks As CheckBox
    Private WithEvents chkShowFolderAllPB As CheckBox
End Class
End Namespace
