Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.tsbSaveToCat.Image = My.Resources.Resources.a2_savecat
        Me.tsbSaveToCat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveToCat.Name = "tsbSaveToCat"
        Me.tsbSaveToCat.Size = New System.Drawing.Size(26, 25)
        Me.tsbSaveToCat.Text = "Save to Category"
        Me.tsbSaveToCat.ToolTipText = "Save (or Remove) Contacts to (from) a Category"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'tsbMergeAll
        '
        Me.tsbMergeAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMergeAll.Image = My.Resources.Resources.a2_mergeall
        Me.tsbMergeAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMergeAll.Name = "tsbMergeAll"
        Me.tsbMergeAll.Size = New System.Drawing.Size(26, 25)
        Me.tsbMergeAll.Text = "Merge All"
        Me.tsbMergeAll.ToolTipText = "Merge All Contacts of Previous Search to the Current"
        '
        'tsbGroupCommon
        '
        Me.tsbGroupCommon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGroupCommon.Image = My.Resources.Resources.a2_groupcommon
        Me.tsbGroupCommon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGroupCommon.Name = "tsbGroupCommon"
        Me.tsbGroupCommon.Size = New System.Drawing.Size(26, 25)
        Me.tsbGroupCommon.Text = "Group Common"
        Me.tsbGroupCommon.ToolTipText = "Group Common of Previous Result and Current Result"
        '
        'tsbRemoveCommon
        '
        Me.tsbRemoveCommon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRemoveCommon.Image = My.Resources.Resources.a2_removecommon
        Me.tsbRemoveCommon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemoveCommon.Name = "tsbRemoveCommon"
        Me.tsbRemoveCommon.Size = New System.Drawing.Size(26, 25)
        Me.tsbRemoveCommon.Text = "Remove Common"
        Me.tsbRemoveCommon.ToolTipText = "Remove Common of Previous Result from Current Result"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'tsbCheck
        '
        Me.tsbCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCheck.Image = My.Resources.Resources.a2_check
        Me.tsbCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCheck.Name = "tsbCheck"
        Me.tsbCheck.Size = New System.Drawing.Size(26, 25)
        Me.tsbCheck.Text = "Keep Checked"
        Me.tsbCheck.ToolTipText = "Keep Checked Contacts"
        '
        'tsbUnchecked
        '
        Me.tsbUnchecked.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUnchecked.Image = My.Resources.Resources.a2_uncheck
        Me.tsbUnchecked.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUnchecked.Name = "tsbUnchecked"
        Me.tsbUnchecked.Size = New System.Drawing.Size(26, 25)
        Me.tsbUnchecked.Text = "Keep Unchecked"
        Me.tsbUnchecked.ToolTipText = "Keep Unchecked Contacts"
        '
        'tsbCheckAll
        '
        Me.tsbCheckAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCheckAll.Image = My.Resources.Resources.a2_checkall
        Me.tsbCheckAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCheckAll.Name = "tsbCheckAll"
        Me.tsbCheckAll.Size = New System.Drawing.Size(26, 25)
        Me.tsbCheckAll.Text = "Check Range"
        Me.tsbCheckAll.ToolTipText = "Check a Range of Contacts"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'tsbClearSR
        '
        Me.tsbClearSR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearSR.Image = My.Resources.Resources.s_clearsr
        Me.tsbClearSR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearSR.Name = "tsbClearSR"
        Me.tsbClearSR.Size = New System.Drawing.Size(26, 25)
        Me.tsbClearSR.Text = "Clear the Current Search Result"
        '
        'tsbTextBigger
        '
        Me.tsbTextBigger.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTextBigger.Image = My.Resources.Resources.textsize7
        Me.tsbTextBigger.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTextBigger.Name = "tsbTextBigger"
        Me.tsbTextBigger.Size = New System.Drawing.Size(26, 25)
        Me.tsbTextBigger.Text = "Set the Search Result Text Size"
        '
        'panelSRTabs
        '
        Me.panelSRTabs.ColumnCount = 2
        Me.panelSRTabs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelSRTabs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelSRTabs.Controls.Add(Me.optSRTab0, 0, 0)
        Me.panelSRTabs.Controls.Add(Me.optSRTab1, 1, 0)
        Me.panelSRTabs.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelSRTabs.Location = New System.Drawing.Point(0, 0)
        Me.panelSRTabs.Margin = New System.Windows.Forms.Padding(0)
        Me.panelSRTabs.Name = "panelSRTabs"
        Me.panelSRTabs.RowCount = 1
        Me.panelSRTabs.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.panelSRTabs.Size = New System.Drawing.Size(587, 30)
        Me.panelSRTabs.TabIndex = 78
        '
        'optSRTab0
        '
        Me.optSRTab0.Appearance = System.Windows.Forms.Appearance.Button
        Me.optSRTab0.BackColor = System.Drawing.SystemColors.Control
        Me.optSRTab0.Checked = True
        Me.optSRTab0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optSRTab0.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.optSRTab0.FlatAppearance.BorderSize = 2
        Me.optSRTab0.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.Control
        Me.optSRTab0.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.optSRTab0.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.optSRTab0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optSRTab0.Location = New System.Drawing.Point(0, 0)
        Me.optSRTab0.Margin = New System.Windows.Forms.Padding(0)
        Me.optSRTab0.Name = "optSRTab0"
        Me.optSRTab0.Size = New System.Drawing.Size(293, 30)
        Me.optSRTab0.TabIndex = 6
        Me.optSRTab0.TabStop = True
        Me.optSRTab0.Text = "Current SR"
        Me.optSRTab0.UseVisualStyleBackColor = False
        '
        'optSRTab1
        '
        Me.optSRTab1.Appearance = System.Windows.Forms.Appearance.Button
        Me.optSRTab1.BackColor = System.Drawing.SystemColors.Control
        Me.optSRTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optSRTab1.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.optSRTab1.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.Control
        Me.optSRTab1.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.optSRTab1.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.optSRTab1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optSRTab1.Location = New System.Drawing.Point(293, 0)
        Me.optSRTab1.Margin = New System.Windows.Forms.Padding(0)
        Me.optSRTab1.Name = "optSRTab1"
        Me.optSRTab1.Size = New System.Drawing.Size(294, 30)
        Me.optSRTab1.TabIndex = 7
        Me.optSRTab1.Text = "Previous SR"
        Me.optSRTab1.UseVisualStyleBackColor = False
        '
        'TabPic0
        '
        Me.TabPic0.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabPic0.ExtendUp = False
        Me.TabPic0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPic0.Location = New System.Drawing.Point(3, 3)
        Me.TabPic0.Name = "TabPic0"
        Me.TabPic0.Shading = True
        Me.TabPic0.Size = New System.Drawing.Size(587, 24)
        Me.TabPic0.TabCount = 0
        Me.TabPic0.TabIndex = 77
        Me.TabPic0.TextAlign = 2
        Me.TabPic0.TextIndent = 0
        '
        'panelDashboard
        '
        Me.panelDashboard.Controls.Add(Me.btnDashClose)
        Me.panelDashboard.Controls.Add(Me.TableLayoutPanel2)
        Me.panelDashboard.Controls.Add(Me.ToolBarDash)
        Me.panelDashboard.Controls.Add(Me.lblDashboardTitleBar)
        Me.panelDashboard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelDashboard.Location = New System.Drawing.Point(0, 0)
        Me.panelDashboard.Name = "panelDashboard"
        Me.panelDashboard.Size = New System.Drawing.Size(811, 82)
        Me.panelDashboard.TabIndex = 88
        '
        'btnDashClose
        '
        Me.btnDashClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDashClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDashClose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDashClose.Location = New System.Drawing.Point(760, 0)
        Me.btnDashClose.Name = "btnDashClose"
        Me.btnDashClose.Size = New System.Drawing.Size(51, 22)
        Me.btnDashClose.TabIndex = 1
        Me.btnDashClose.Text = "close"
        Me.btnDashClose.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControlDash2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbWebDashboard0, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControlDash1, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 51)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(811, 31)
        Me.TableLayoutPanel2.TabIndex = 89
        '
        'TabControlDash2
        '
        Me.TabControlDash2.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlDash2.Controls.Add(Me.TabPageNotes)
        Me.TabControlDash2.Controls.Add(Me.TabPageMyNotes)
        Me.TabControlDash2.Controls.Add(Me.TabPageSentEmails)
        Me.TabControlDash2.Controls.Add(Me.TabPageActions)
        Me.TabControlDash2.Controls.Add(Me.TabPageFields)
        Me.TabControlDash2.Controls.Add(Me.TabPageLog)
        Me.TabControlDash2.Controls.Add(Me.TabPageLinks)
        Me.TabControlDash2.Controls.Add(Me.TabPageDocLinks)
        Me.TabControlDash2.Controls.Add(Me.TabPageBackground)
        Me.TabControlDash2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlDash2.Location = New System.Drawing.Point(540, 0)
        Me.TabControlDash2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlDash2.Name = "TabControlDash2"
        Me.TabControlDash2.Padding = New System.Drawing.Point(3, 3)
        Me.TabControlDash2.SelectedIndex = 0
        Me.TabControlDash2.Size = New System.Drawing.Size(271, 31)
        Me.TabControlDash2.TabIndex = 59
        '
        'TabPageNotes
        '
        Me.TabPageNotes.Location = New System.Drawing.Point(4, 4)
        Me.TabPageNotes.Name = "TabPageNotes"
        Me.TabPageNotes.Size = New System.Drawing.Size(263, 1)
        Me.TabPageNotes.TabIndex = 1
        Me.TabPageNotes.Text = "Notes"
        Me.TabPageNotes.UseVisualStyleBackColor = True
        '
        'TabPageMyNotes
        '
        Me.TabPageMyNotes.Controls.Add(Me.rbWebDashboard2)
        Me.TabPageMyNotes.Location = New System.Drawing.Point(4, 4)
        Me.TabPageMyNotes.Name = "TabPageMyNotes"
        Me.TabPageMyNotes.Size = New System.Drawing.Size(263, 2)
        Me.TabPageMyNotes.TabIndex = 2
        Me.TabPageMyNotes.Text = "My Notes"
        Me.TabPageMyNotes.UseVisualStyleBackColor = True
        '
        'rbWebDashboard2
        '
        Me.rbWebDashboard2.AllowDrop = True
        Me.rbWebDashboard2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebDashboard2.DisableHyperlinks = False
        Me.rbWebDashboard2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebDashboard2.DroppedEventEnabled = True
        Me.rbWebDashboard2.EditMode = False
        Me.rbWebDashboard2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebDashboard2.Location = New System.Drawing.Point(0, 0)
        Me.rbWebDashboard2.Name = "rbWebDashboard2"
        Me.rbWebDashboard2.PrintBackgroundForceOff = False
        Me.rbWebDashboard2.PrintBackgroundForceOn = False
        Me.rbWebDashboard2.PrintPageSetupFooter = Nothing
        Me.rbWebDashboard2.PrintPageSetupHeader = Nothing
        Me.rbWebDashboard2.PrintPageSetupOverride = False
        Me.rbWebDashboard2.Size = New System.Drawing.Size(263, 2)
        Me.rbWebDashboard2.TabIndex = 57
        Me.rbWebDashboard2.Zoom = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TabPageSentEmails
        '
        Me.TabPageSentEmails.Location = New System.Drawing.Point(4, 4)
        Me.TabPageSentEmails.Name = "TabPageSentEmails"
        Me.TabPageSentEmails.Size = New System.Drawing.Size(263, 2)
        Me.TabPageSentEmails.TabIndex = 7
        Me.TabPageSentEmails.Text = "Sent Emails"
        Me.TabPageSentEmails.UseVisualStyleBackColor = True
        '
        'TabPageActions
        '
        Me.TabPageActions.Location = New System.Drawing.Point(4, 4)
        Me.TabPageActions.Margin = New System.Windows.Forms.Padding(1)
        Me.TabPageActions.Name = "TabPageActions"
        Me.TabPageActions.Size = New System.Drawing.Size(263, 2)
        Me.TabPageActions.TabIndex = 0
        Me.TabPageActions.Text = "Calendar"
        Me.TabPageActions.UseVisualStyleBackColor = True
        '
        'TabPageFields
        '
        Me.TabPageFields.Location = New System.Drawing.Point(4, 4)
        Me.TabPageFields.Name = "TabPageFields"
        Me.TabPageFields.Size = New System.Drawing.Size(263, 2)
        Me.TabPageFields.TabIndex = 3
        Me.TabPageFields.Text = "Fields"
        Me.TabPageFields.UseVisualStyleBackColor = True
        '
        'TabPageLog
        '
        Me.TabPageLog.Location = New System.Drawing.Point(4, 4)
        Me.TabPageLog.Name = "TabPageLog"
        Me.TabPageLog.Size = New System.Drawing.Size(263, 2)
        Me.TabPageLog.TabIndex = 4
        Me.TabPageLog.Text = "Log"
        Me.TabPageLog.UseVisualStyleBackColor = True
        '
        'TabPageLinks
        '
        Me.TabPageLinks.Location = New System.Drawing.Point(4, 4)
        Me.TabPageLinks.Name = "TabPageLinks"
        Me.TabPageLinks.Size = New System.Drawing.Size(263, 2)
        Me.TabPageLinks.TabIndex = 6
        Me.TabPageLinks.Text = "Contacts"
        Me.TabPageLinks.UseVisualStyleBackColor = True
        '
        'TabPageDocLinks
        '
        Me.TabPageDocLinks.Location = New System.Drawing.Point(4, 4)
        Me.TabPageDocLinks.Name = "TabPageDocLinks"
        Me.TabPageDocLinks.Size = New System.Drawing.Size(263, 2)
        Me.TabPageDocLinks.TabIndex = 8
        Me.TabPageDocLinks.Text = "Docs"
        Me.TabPageDocLinks.UseVisualStyleBackColor = True
        '
        'TabPageBackground
        '
        Me.TabPageBackground.Location = New System.Drawing.Point(4, 4)
        Me.TabPageBackground.Name = "TabPageBackground"
        Me.TabPageBackground.Size = New System.Drawing.Size(263, 2)
        Me.TabPageBackground.TabIndex = 5
        Me.TabPageBackground.Text = "Notations"
        Me.TabPageBackground.UseVisualStyleBackColor = True
        '
        'rbWebDashboard0
        '
        Me.rbWebDashboard0.AllowDrop = True
        Me.rbWebDashboard0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebDashboard0.DisableHyperlinks = False
        Me.rbWebDashboard0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebDashboard0.DroppedEventEnabled = True
        Me.rbWebDashboard0.EditMode = False
        Me.rbWebDashboard0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebDashboard0.Location = New System.Drawing.Point(0, 3)
        Me.rbWebDashboard0.Margin = New System.Windows.Forms.Padding(0, 3, 0, 1)
        Me.rbWebDashboard0.Name = "rbWebDashboard0"
        Me.rbWebDashboard0.PrintBackgroundForceOff = False
        Me.rbWebDashboard0.PrintBackgroundForceOn = False
        Me.rbWebDashboard0.PrintPageSetupFooter = Nothing
        Me.rbWebDashboard0.PrintPageSetupHeader = Nothing
        Me.rbWebDashboard0.PrintPageSetupOverride = False
        Me.rbWebDashboard0.Size = New System.Drawing.Size(270, 27)
        Me.rbWebDashboard0.TabIndex = 55
        Me.rbWebDashboard0.Zoom = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TabControlDash1
        '
        Me.TabControlDash1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlDash1.Controls.Add(Me.TabPageFolders)
        Me.TabControlDash1.Controls.Add(Me.TabPageMailingLists)
        Me.TabControlDash1.Controls.Add(Me.TabPageMarketing)
        Me.TabControlDash1.Controls.Add(Me.TabPageCats)
        Me.TabControlDash1.Controls.Add(Me.TabPageDataSheet)
        Me.TabControlDash1.Controls.Add(Me.TabPageReferrals)
        Me.TabControlDash1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlDash1.Location = New System.Drawing.Point(270, 0)
        Me.TabControlDash1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlDash1.Name = "TabControlDash1"
        Me.TabControlDash1.Padding = New System.Drawing.Point(3, 3)
        Me.TabControlDash1.SelectedIndex = 0
        Me.TabControlDash1.Size = New System.Drawing.Size(270, 31)
        Me.TabControlDash1.TabIndex = 58
        '
        'TabPageFolders
        '
        Me.TabPageFolders.Controls.Add(Me.rbWebDashboard1)
        Me.TabPageFolders.Location = New System.Drawing.Point(4, 4)
        Me.TabPageFolders.Name = "TabPageFolders"
        Me.TabPageFolders.Size = New System.Drawing.Size(262, 1)
        Me.TabPageFolders.TabIndex = 2
        Me.TabPageFolders.Text = "Folders"
        Me.TabPageFolders.UseVisualStyleBackColor = True
        '
        'rbWebDashboard1
        '
        Me.rbWebDashboard1.AllowDrop = True
        Me.rbWebDashboard1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebDashboard1.DisableHyperlinks = False
        Me.rbWebDashboard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebDashboard1.DroppedEventEnabled = True
        Me.rbWebDashboard1.EditMode = False
        Me.rbWebDashboard1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebDashboard1.Location = New System.Drawing.Point(0, 0)
        Me.rbWebDashboard1.Name = "rbWebDashboard1"
        Me.rbWebDashboard1.PrintBackgroundForceOff = False
        Me.rbWebDashboard1.PrintBackgroundForceOn = False
        Me.rbWebDashboard1.PrintPageSetupFooter = Nothing
        Me.rbWebDashboard1.PrintPageSetupHeader = Nothing
        Me.rbWebDashboard1.PrintPageSetupOverride = False
        Me.rbWebDashboard1.Size = New System.Drawing.Size(262, 1)
        Me.rbWebDashboard1.TabIndex = 56
        Me.rbWebDashboard1.Zoom = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TabPageMailingLists
        '
        Me.TabPageMailingLists.Location = New System.Drawing.Point(4, 4)
        Me.TabPageMailingLists.Name = "TabPageMailingLists"
        Me.TabPageMailingLists.Size = New System.Drawing.Size(262, 2)
        Me.TabPageMailingLists.TabIndex = 1
        Me.TabPageMailingLists.Text = "Mailing Lists"
        Me.TabPageMailingLists.UseVisualStyleBackColor = True
        '
        'TabPageMarketing
        '
        Me.TabPageMarketing.Location = New System.Drawing.Point(4, 4)
        Me.TabPageMarketing.Name = "TabPageMarketing"
        Me.TabPageMarketing.Size = New System.Drawing.Size(262, 2)
        Me.TabPageMarketing.TabIndex = 4
        Me.TabPageMarketing.Text = "Marketing"
        Me.TabPageMarketing.UseVisualStyleBackColor = True
        '
        'TabPageCats
        '
        Me.TabPageCats.Location = New System.Drawing.Point(4, 4)
        Me.TabPageCats.Name = "TabPageCats"
        Me.TabPageCats.Size = New System.Drawing.Size(262, 2)
        Me.TabPageCats.TabIndex = 3
        Me.TabPageCats.Text = "Categories"
        Me.TabPageCats.UseVisualStyleBackColor = True
        '
        'TabPageDataSheet
        '
        Me.TabPageDataSheet.Location = New System.Drawing.Point(4, 4)
        Me.TabPageDataSheet.Name = "TabPageDataSheet"
        Me.TabPageDataSheet.Size = New System.Drawing.Size(262, 2)
        Me.TabPageDataSheet.TabIndex = 0
        Me.TabPageDataSheet.Text = "Data Sheet"
        Me.TabPageDataSheet.UseVisualStyleBackColor = True
        '
        'TabPageReferrals
        '
        Me.TabPageReferrals.Location = New System.Drawing.Point(4, 4)
        Me.TabPageReferrals.Name = "TabPageReferrals"
        Me.TabPageReferrals.Size = New System.Drawing.Size(262, 2)
        Me.TabPageReferrals.TabIndex = 5
        Me.TabPageReferrals.Text = "Referrals"
        Me.TabPageReferrals.UseVisualStyleBackColor = True
        '
        'ToolBarDash
        '
        Me.ToolBarDash.ClickThrough = True
        Me.ToolBarDash.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBarDash.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolBarDash.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDashOAMobile, Me.tsbDashPrint, Me.tsbDashFolders, Me.tsbDashMailingLists, Me.tsbDashCategories, Me.tsbMarketingFolders, Me.tsbDashDataSheet, Me.tsbDashAction, Me.tsbDashSendEmail, Me.tsbSendMarketingEmail, Me.tsbDashPasteTo, Me.tsbDashRefresh, Me.tsbDashTextSize})
        Me.ToolBarDash.Location = New System.Drawing.Point(0, 22)
        Me.ToolBarDash.Name = "ToolBarDash"
        Me.ToolBarDash.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBarDash.Size = New System.Drawing.Size(811, 29)
        Me.ToolBarDash.TabIndex = 90
        Me.ToolBarDash.Text = "ToolStrip1"
        '
        'tsbDashOAMobile
        '
        Me.tsbDashOAMobile.Image = My.Resources.Resources.oamobile
        Me.tsbDashOAMobile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashOAMobile.Name = "tsbDashOAMobile"
        Me.tsbDashOAMobile.Size = New System.Drawing.Size(90, 26)
        Me.tsbDashOAMobile.Text = "OA Mobile"
        '
        'tsbDashPrint
        '
        Me.tsbDashPrint.Image = My.Resources.Resources.d_print
        Me.tsbDashPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashPrint.Name = "tsbDashPrint"
        Me.tsbDashPrint.Size = New System.Drawing.Size(58, 26)
        Me.tsbDashPrint.Tag = ""
        Me.tsbDashPrint.Text = "Print"
        '
        'tsbDashFolders
        '
        Me.tsbDashFolders.Image = My.Resources.Resources.d_folders
        Me.tsbDashFolders.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashFolders.Name = "tsbDashFolders"
        Me.tsbDashFolders.Size = New System.Drawing.Size(71, 26)
        Me.tsbDashFolders.Text = "Folders"
        '
        'tsbDashMailingLists
        '
        Me.tsbDashMailingLists.Image = My.Resources.Resources.d_mailinglists
        Me.tsbDashMailingLists.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashMailingLists.Name = "tsbDashMailingLists"
        Me.tsbDashMailingLists.Size = New System.Drawing.Size(99, 26)
        Me.tsbDashMailingLists.Text = "Mailing Lists"
        '
        'tsbDashCategories
        '
        Me.tsbDashCategories.Image = My.Resources.Resources.d_categories
        Me.tsbDashCategories.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashCategories.Name = "tsbDashCategories"
        Me.tsbDashCategories.Size = New System.Drawing.Size(89, 26)
        Me.tsbDashCategories.Text = "Categories"
        '
        'tsbMarketingFolders
        '
        Me.tsbMarketingFolders.Image = My.Resources.Resources.d_marketingfolders
        Me.tsbMarketingFolders.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMarketingFolders.Name = "tsbMarketingFolders"
        Me.tsbMarketingFolders.Size = New System.Drawing.Size(87, 26)
        Me.tsbMarketingFolders.Text = "Marketing"
        '
        'tsbDashDataSheet
        '
        Me.tsbDashDataSheet.Image = My.Resources.Resources.d_datasheet
        Me.tsbDashDataSheet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashDataSheet.Name = "tsbDashDataSheet"
        Me.tsbDashDataSheet.Size = New System.Drawing.Size(109, 26)
        Me.tsbDashDataSheet.Text = "My Data Sheet"
        '
        'tsbDashAction
        '
        Me.tsbDashAction.Image = My.Resources.Resources.d_newaction
        Me.tsbDashAction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashAction.Name = "tsbDashAction"
        Me.tsbDashAction.Size = New System.Drawing.Size(119, 26)
        Me.tsbDashAction.Text = "Add to Calendar"
        '
        'tsbDashSendEmail
        '
        Me.tsbDashSendEmail.Image = My.Resources.Resources.d_sendemail
        Me.tsbDashSendEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashSendEmail.Name = "tsbDashSendEmail"
        Me.tsbDashSendEmail.Size = New System.Drawing.Size(91, 26)
        Me.tsbDashSendEmail.Text = "Send Email"
        '
        'tsbSendMarketingEmail
        '
        Me.tsbSendMarketingEmail.Image = My.Resources.Resources.d_sendemail2
        Me.tsbSendMarketingEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSendMarketingEmail.Name = "tsbSendMarketingEmail"
        Me.tsbSendMarketingEmail.Size = New System.Drawing.Size(148, 26)
        Me.tsbSendMarketingEmail.Text = "Send Marketing Email"
        '
        'tsbDashPasteTo
        '
        Me.tsbDashPasteTo.Image = My.Resources.Resources.d_pasteaddress
        Me.tsbDashPasteTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashPasteTo.Name = "tsbDashPasteTo"
        Me.tsbDashPasteTo.Size = New System.Drawing.Size(130, 26)
        Me.tsbDashPasteTo.Text = "Copy to Clipboard"
        '
        'lblDashboardTitleBar
        '
        Me.lblDashboardTitleBar.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblDashboardTitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDashboardTitleBar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDashboardTitleBar.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblDashboardTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.lblDashboardTitleBar.Name = "lblDashboardTitleBar"
        Me.lblDashboardTitleBar.Size = New System.Drawing.Size(811, 22)
        Me.lblDashboardTitleBar.TabIndex = 0
        Me.lblDashboardTitleBar.Text = "Personal Dashboard"
        Me.lblDashboardTitleBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDashboard
        '
        Me.cmdDashboard.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdDashboard.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDashboard.Location = New System.Drawing.Point(3, 487)
        Me.cmdDashboard.Name = "cmdDashboard"
        Me.cmdDashboard.Size = New System.Drawing.Size(811, 25)
        Me.cmdDashboard.TabIndex = 53
        '
        'cmdMessage
        '
        Me.cmdMessage.AutoSize = True
        Me.cmdMessage.BackColor = System.Drawing.SystemColors.Window
        Me.cmdMessage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdMessage.Location = New System.Drawing.Point(689, 287)
        Me.cmdMessage.Name = "cmdMessage"
        Me.cmdMessage.Size = New System.Drawing.Size(353, 145)
        Me.cmdMessage.TabIndex = 84
        Me.cmdMessage.Text = "Please wait while the search completes."
        Me.cmdMessage.UseVisualStyleBackColor = False
        Me.cmdMessage.Visible = False
        '
        'ctlMoreAdvSearch
        '
        Me.ctlMoreAdvSearch.EnableMultiCats = False
        Me.ctlMoreAdvSearch.EnableOrSearching = False
        Me.ctlMoreAdvSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlMoreAdvSearch.Location = New System.Drawing.Point(753, 239)
        Me.ctlMoreAdvSearch.Name = "ctlMoreAdvSearch"
        Me.ctlMoreAdvSearch.OnAllCats = 0
        Me.ctlMoreAdvSearch.Size = New System.Drawing.Size(289, 225)
        Me.ctlMoreAdvSearch.TabIndex = 51
        Me.ctlMoreAdvSearch.Visible = False
        '
        'tsbDashRefresh
        '
        Me.tsbDashRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDashRefresh.Image = My.Resources.Resources.s_refresh
        Me.tsbDashRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashRefresh.Name = "tsbDashRefresh"
        Me.tsbDashRefresh.Size = New System.Drawing.Size(26, 26)
        Me.tsbDashRefresh.Text = "Refresh the Dashboard"
        '
        'tsbDashTextSize
        '
        Me.tsbDashTextSize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDashTextSize.Image = My.Resources.Resources.textsize7
        Me.tsbDashTextSize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDashTextSize.Name = "tsbDashTextSize"
        Me.tsbDashTextSize.Size = New System.Drawing.Size(26, 26)
        Me.tsbDashTextSize.Text = "Dashboard Text Size"
        '
        'DbmainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(817, 561)
        Me.Controls.Add(Me.ButtonPadPic)
        Me.Controls.Add(Me.TableLayoutMain)
        Me.Controls.Add(Me.cmdMessage)
        Me.Controls.Add(Me.ctlMoreAdvSearch)
        Me.Controls.Add(Me.tvCat)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.cmdReloadCats)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(115, 117)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "DbmainFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "t"
        Me.TabPageSearchWebsites.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPageSearchFolder.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TabPageSearchCampaigns.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ButtonPadPic.ResumeLayout(False)
        Me.picSearchLess.ResumeLayout(False)
        Me.picSearchLess.PerformLayout()
        Me.toolstripCrm.ResumeLayout(False)
        Me.toolstripCrm.PerformLayout()
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.picSearchMore.ResumeLayout(False)
        Me.picSearchMore.PerformLayout()
        Me.picSearchContext.ResumeLayout(False)
        Me.picSearchContext.PerformLayout()
        Me.TableLayoutMain.ResumeLayout(False)
        Me.TableLayoutMain.PerformLayout()
        Me.toolstripShutoff.ResumeLayout(False)
        Me.toolstripShutoff.PerformLayout()
        Me.toolstripMarketing.ResumeLayout(False)
        Me.toolstripMarketing.PerformLayout()
        Me.splitDashboardNew.Panel1.ResumeLayout(False)
        Me.splitDashboardNew.Panel2.ResumeLayout(False)
        CType(Me.splitDashboardNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitDashboardNew.ResumeLayout(False)
        Me.splitFolderNew.Panel1.ResumeLayout(False)
        Me.splitFolderNew.Panel2.ResumeLayout(False)
        CType(Me.splitFolderNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitFolderNew.ResumeLayout(False)
        Me.TabControlFolders.ResumeLayout(False)
        Me.TabPageSearchAllPB.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPageSearchCampaignGroups.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPageSearchImportFolders.ResumeLayout(False)
        Me.picSearchResult.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.panelSR.ResumeLayout(False)
        CType(Me.picSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Toolbar2.ResumeLayout(False)
        Me.Toolbar2.PerformLayout()
        Me.panelSRTabs.ResumeLayout(False)
        Me.panelDashboard.ResumeLayout(False)
        Me.panelDashboard.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabControlDash2.ResumeLayout(False)
        Me.TabPageMyNotes.ResumeLayout(False)
        Me.TabControlDash1.ResumeLayout(False)
        Me.TabPageFolders.ResumeLayout(False)
        Me.ToolBarDash.ResumeLayout(False)
        Me.ToolBarDash.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
