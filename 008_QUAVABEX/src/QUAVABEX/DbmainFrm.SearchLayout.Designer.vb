Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents tslShutoff As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbMMAlerts As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControlFolders As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSearchAllPB As System.Windows.Forms.TabPage
    Friend WithEvents tvAllPB As CYVEVEXControls.cyvevexTreeViewSelect
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPageSearchCampaignGroups As System.Windows.Forms.TabPage
    Friend WithEvents tvCampaignGroups As CYVEVEXControls.cyvevexTreeViewSelect
    Friend WithEvents cboCampaignGroups As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageSearchImportFolders As System.Windows.Forms.TabPage
    Friend WithEvents tvImportFolders As CYVEVEXControls.cyvevexTreeViewSelect
    Friend WithEvents picSearchResult As System.Windows.Forms.Panel
    Friend WithEvents panelSR As System.Windows.Forms.Panel
    Friend WithEvents ALVsb As System.Windows.Forms.VScrollBar

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.imlFolderIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.imlFolderIcons.Images.SetKeyName(0, "Public")
        Me.imlFolderIcons.Images.SetKeyName(1, "Enterprise")
        Me.imlFolderIcons.Images.SetKeyName(2, "Folder")
        Me.imlFolderIcons.Images.SetKeyName(3, "Standard")
        Me.imlFolderIcons.Images.SetKeyName(4, "AccBars")
        Me.imlFolderIcons.Images.SetKeyName(5, "Event")
        Me.imlFolderIcons.Images.SetKeyName(6, "Other")
        Me.imlFolderIcons.Images.SetKeyName(7, "MailerRoot")
        Me.imlFolderIcons.Images.SetKeyName(8, "MailerSub")
        Me.imlFolderIcons.Images.SetKeyName(9, "KeyFirm")
        Me.imlFolderIcons.Images.SetKeyName(10, "KeyUser")
        Me.imlFolderIcons.Images.SetKeyName(11, "KeyBoth")
        Me.imlFolderIcons.Images.SetKeyName(12, "Shared")
        Me.imlFolderIcons.Images.SetKeyName(13, "Link")
        Me.imlFolderIcons.Images.SetKeyName(14, "Phone")
        Me.timerButtonPad.Interval = 10
        Me.picSearchMore.AutoSize = True
        Me.picSearchMore.BackColor = System.Drawing.SystemColors.Control
        Me.picSearchMore.Controls.Add(Me.lblSCTest)
        Me.picSearchMore.Controls.Add(Me.cmdSearchLess)
        Me.picSearchMore.Controls.Add(Me.Command1)
        Me.picSearchMore.Controls.Add(Me.cboSC6)
        Me.picSearchMore.Controls.Add(Me.cboSC5)
        Me.picSearchMore.Controls.Add(Me.cboSC4)
        Me.picSearchMore.Controls.Add(Me.cboSC3)
        Me.picSearchMore.Controls.Add(Me.cboSC2)
        Me.picSearchMore.Controls.Add(Me.cboSC1)
        Me.picSearchMore.Controls.Add(Me.cboSC0)
        Me.picSearchMore.Controls.Add(Me.picSearchContext)
        Me.picSearchMore.Controls.Add(Me.cmdSearch1)
        Me.picSearchMore.Controls.Add(Me.dropCat)
        Me.picSearchMore.Controls.Add(Me.cmdRestoreSC)
        Me.picSearchMore.Controls.Add(Me.cmdAddNewContact)
        Me.picSearchMore.Controls.Add(Me.rbComboSC1)
        Me.picSearchMore.Controls.Add(Me.rbComboSC2)
        Me.picSearchMore.Controls.Add(Me.rbComboSC0)
        Me.picSearchMore.Controls.Add(Me.rbComboSC3)
        Me.picSearchMore.Controls.Add(Me.rbComboSC4)
        Me.picSearchMore.Controls.Add(Me.rbComboSC5)
        Me.picSearchMore.Controls.Add(Me.rbComboSC6)
        Me.picSearchMore.Controls.Add(Me.SCLab0)
        Me.picSearchMore.Controls.Add(Me.SCLab1)
        Me.picSearchMore.Controls.Add(Me.SCLab2)
        Me.picSearchMore.Controls.Add(Me.SCLab3)
        Me.picSearchMore.Controls.Add(Me.SCLab4)
        Me.picSearchMore.Controls.Add(Me.SCLab5)
        Me.picSearchMore.Controls.Add(Me.SCLab6)
        Me.picSearchMore.Controls.Add(Me.SCLab7)
        Me.picSearchMore.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSearchMore.Dock = System.Windows.Forms.DockStyle.Top
        Me.picSearchMore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSearchMore.Location = New System.Drawing.Point(3, 118)
        Me.picSearchMore.Name = "picSearchMore"
        Me.picSearchMore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSearchMore.Size = New System.Drawing.Size(811, 103)
        Me.picSearchMore.TabIndex = 27
        '
        'lblSCTest
        '
        Me.lblSCTest.AutoSize = True
        Me.lblSCTest.Location = New System.Drawing.Point(4, 59)
        Me.lblSCTest.Name = "lblSCTest"
        Me.lblSCTest.Size = New System.Drawing.Size(46, 17)
        Me.lblSCTest.TabIndex = 51
        Me.lblSCTest.Text = "Label1"
        Me.lblSCTest.UseMnemonic = False
        Me.lblSCTest.Visible = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(64, 40)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(57, 25)
        Me.Command1.TabIndex = 50
        Me.Command1.Text = "test"
        Me.Command1.UseVisualStyleBackColor = True
        Me.Command1.Visible = False
        '
        'cboSC6
        '
        Me.cboSC6.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC6.DropDownHeight = 206
        Me.cboSC6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC6.DropDownWidth = 205
        Me.cboSC6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC6.IntegralHeight = False
        Me.cboSC6.Location = New System.Drawing.Point(458, 51)
        Me.cboSC6.Name = "cboSC6"
        Me.cboSC6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC6.Size = New System.Drawing.Size(105, 25)
        Me.cboSC6.TabIndex = 12
        Me.cboSC6.Visible = False
        '
        'cboSC5
        '
        Me.cboSC5.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC5.DropDownHeight = 206
        Me.cboSC5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC5.DropDownWidth = 205
        Me.cboSC5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC5.IntegralHeight = False
        Me.cboSC5.Location = New System.Drawing.Point(458, 27)
        Me.cboSC5.Name = "cboSC5"
        Me.cboSC5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC5.Size = New System.Drawing.Size(105, 25)
        Me.cboSC5.TabIndex = 10
        Me.cboSC5.Visible = False
        '
        'cboSC4
        '
        Me.cboSC4.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC4.DropDownHeight = 206
        Me.cboSC4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC4.DropDownWidth = 205
        Me.cboSC4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC4.IntegralHeight = False
        Me.cboSC4.Location = New System.Drawing.Point(458, 3)
        Me.cboSC4.Name = "cboSC4"
        Me.cboSC4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC4.Size = New System.Drawing.Size(105, 25)
        Me.cboSC4.TabIndex = 8
        Me.cboSC4.Visible = False
        '
        'cboSC3
        '
        Me.cboSC3.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC3.DropDownHeight = 206
        Me.cboSC3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC3.DropDownWidth = 205
        Me.cboSC3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC3.IntegralHeight = False
        Me.cboSC3.Location = New System.Drawing.Point(180, 75)
        Me.cboSC3.Name = "cboSC3"
        Me.cboSC3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC3.Size = New System.Drawing.Size(105, 25)
        Me.cboSC3.TabIndex = 6
        Me.cboSC3.Visible = False
        '
        'cboSC2
        '
        Me.cboSC2.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC2.DropDownHeight = 206
        Me.cboSC2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC2.DropDownWidth = 205
        Me.cboSC2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC2.IntegralHeight = False
        Me.cboSC2.Location = New System.Drawing.Point(180, 51)
        Me.cboSC2.Name = "cboSC2"
        Me.cboSC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC2.Size = New System.Drawing.Size(105, 25)
        Me.cboSC2.TabIndex = 4
        Me.cboSC2.Visible = False
        '
        'cboSC1
        '
        Me.cboSC1.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC1.DropDownHeight = 206
        Me.cboSC1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC1.DropDownWidth = 205
        Me.cboSC1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC1.IntegralHeight = False
        Me.cboSC1.Location = New System.Drawing.Point(180, 27)
        Me.cboSC1.Name = "cboSC1"
        Me.cboSC1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC1.Size = New System.Drawing.Size(105, 25)
        Me.cboSC1.TabIndex = 2
        Me.cboSC1.Visible = False
        '
        'cboSC0
        '
        Me.cboSC0.BackColor = System.Drawing.SystemColors.Window
        Me.cboSC0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSC0.DropDownHeight = 206
        Me.cboSC0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSC0.DropDownWidth = 205
        Me.cboSC0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSC0.IntegralHeight = False
        Me.cboSC0.Location = New System.Drawing.Point(180, 3)
        Me.cboSC0.Name = "cboSC0"
        Me.cboSC0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSC0.Size = New System.Drawing.Size(105, 25)
        Me.cboSC0.TabIndex = 0
        Me.cboSC0.Visible = False
        '
        'picSearchContext
        '
        Me.picSearchContext.BackColor = System.Drawing.SystemColors.Control
        Me.picSearchContext.Controls.Add(Me.cmdShowMoreAdvSearch)
        Me.picSearchContext.Controls.Add(Me.chkAdvSearch)
        Me.picSearchContext.Controls.Add(Me.optSearchContext0)
        Me.picSearchContext.Controls.Add(Me.optSearchContext1)
        Me.picSearchContext.Controls.Add(Me.optSearchContext2)
        Me.picSearchContext.Controls.Add(Me.lblSearchInFolder)
        Me.picSearchContext.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSearchContext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSearchContext.Location = New System.Drawing.Point(648, 4)
        Me.picSearchContext.Name = "picSearchContext"
        Me.picSearchContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSearchContext.Size = New System.Drawing.Size(153, 94)
        Me.picSearchContext.TabIndex = 41
        '
        'cmdShowMoreAdvSearch
        '
        Me.cmdShowMoreAdvSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShowMoreAdvSearch.ArrowDirection = rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.cmdShowMoreAdvSearch.BorderIsThin = False
        Me.cmdShowMoreAdvSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowMoreAdvSearch.IsDown = False
        Me.cmdShowMoreAdvSearch.Location = New System.Drawing.Point(137, 75)
        Me.cmdShowMoreAdvSearch.MaxArrowWidth = 0
        Me.cmdShowMoreAdvSearch.Name = "cmdShowMoreAdvSearch"
        Me.cmdShowMoreAdvSearch.Size = New System.Drawing.Size(16, 16)
        Me.cmdShowMoreAdvSearch.TabIndex = 0
        Me.cmdShowMoreAdvSearch.Visible = False
        '
        'chkAdvSearch
        '
        Me.chkAdvSearch.AutoSize = True
        Me.chkAdvSearch.BackColor = System.Drawing.SystemColors.Control
        Me.chkAdvSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAdvSearch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdvSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdvSearch.Location = New System.Drawing.Point(8, 74)
        Me.chkAdvSearch.Name = "chkAdvSearch"
        Me.chkAdvSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdvSearch.Size = New System.Drawing.Size(113, 17)
        Me.chkAdvSearch.TabIndex = 46
        Me.chkAdvSearch.TabStop = False
        Me.chkAdvSearch.Text = "Advanced Search"
        Me.chkAdvSearch.UseVisualStyleBackColor = True
        '
        'optSearchContext0
        '
        Me.optSearchContext0.AutoSize = True
        Me.optSearchContext0.BackColor = System.Drawing.SystemColors.Control
        Me.optSearchContext0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSearchContext0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSearchContext0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSearchContext0.Location = New System.Drawing.Point(8, 18)
        Me.optSearchContext0.Name = "optSearchContext0"
        Me.optSearchContext0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSearchContext0.Size = New System.Drawing.Size(138, 17)
        Me.optSearchContext0.TabIndex = 44
        Me.optSearchContext0.Text = "Selected Folder or List"
        Me.optSearchContext0.UseVisualStyleBackColor = True
        '
        'optSearchContext1
        '
        Me.optSearchContext1.AutoSize = True
        Me.optSearchContext1.BackColor = System.Drawing.SystemColors.Control
        Me.optSearchContext1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSearchContext1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSearchContext1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSearchContext1.Location = New System.Drawing.Point(8, 36)
        Me.optSearchContext1.Name = "optSearchContext1"
        Me.optSearchContext1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSearchContext1.Size = New System.Drawing.Size(105, 17)
        Me.optSearchContext1.TabIndex = 43
        Me.optSearchContext1.Text = "My Phone Book"
        Me.optSearchContext1.UseVisualStyleBackColor = True
        '
        'optSearchContext2
        '
        Me.optSearchContext2.AutoSize = True
        Me.optSearchContext2.BackColor = System.Drawing.SystemColors.Control
        Me.optSearchContext2.Checked = True
        Me.optSearchContext2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSearchContext2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSearchContext2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSearchContext2.Location = New System.Drawing.Point(8, 54)
        Me.optSearchContext2.Name = "optSearchContext2"
        Me.optSearchContext2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSearchContext2.Size = New System.Drawing.Size(86, 17)
        Me.optSearchContext2.TabIndex = 42
        Me.optSearchContext2.TabStop = True
        Me.optSearchContext2.Text = "All Contacts"
        Me.optSearchContext2.UseVisualStyleBackColor = True
        '
        'lblSearchInFolder
        '
        Me.lblSearchInFolder.AutoSize = True
        Me.lblSearchInFolder.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchInFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchInFolder.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchInFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchInFolder.Location = New System.Drawing.Point(8, 3)
        Me.lblSearchInFolder.Name = "lblSearchInFolder"
        Me.lblSearchInFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchInFolder.Size = New System.Drawing.Size(90, 13)
        Me.lblSearchInFolder.TabIndex = 45
        Me.lblSearchInFolder.Text = "Search In Folder"
        '
        'dropCat
        '
        Me.dropCat.BackColor = System.Drawing.SystemColors.Window
        Me.dropCat.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dropCat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.dropCat.ItemData1 = 0
        Me.dropCat.ItemData2 = 0
        Me.dropCat.Location = New System.Drawing.Point(458, 75)
        Me.dropCat.Name = "dropCat"
        Me.dropCat.Size = New System.Drawing.Size(185, 24)
        Me.dropCat.StringData1 = ""
        Me.dropCat.StringData2 = ""
        Me.dropCat.StringData3 = ""
        Me.dropCat.TabIndex = 14
        Me.dropCat.TabStop = False
        '
        'rbComboSC1
        '
        Me.rbComboSC1.BorderOn = True
        Me.rbComboSC1.DisableAutotext = False
        Me.rbComboSC1.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC1.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC1.IsPhoneNumber = False
        Me.rbComboSC1.Location = New System.Drawing.Point(180, 27)
        Me.rbComboSC1.Name = "rbComboSC1"
        Me.rbComboSC1.SelLength = 0
        Me.rbComboSC1.SelStart = 0
        Me.rbComboSC1.SelText = ""
        Me.rbComboSC1.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC1.TabIndex = 3
        '
        'rbComboSC2
        '
        Me.rbComboSC2.BorderOn = True
        Me.rbComboSC2.DisableAutotext = False
        Me.rbComboSC2.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC2.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC2.IsPhoneNumber = False
        Me.rbComboSC2.Location = New System.Drawing.Point(180, 51)
        Me.rbComboSC2.Name = "rbComboSC2"
        Me.rbComboSC2.SelLength = 0
        Me.rbComboSC2.SelStart = 0
        Me.rbComboSC2.SelText = ""
        Me.rbComboSC2.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC2.TabIndex = 5
        '
        'rbComboSC0
        '
        Me.rbComboSC0.BorderOn = True
        Me.rbComboSC0.DisableAutotext = False
        Me.rbComboSC0.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC0.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC0.IsPhoneNumber = False
        Me.rbComboSC0.Location = New System.Drawing.Point(180, 3)
        Me.rbComboSC0.Name = "rbComboSC0"
        Me.rbComboSC0.SelLength = 0
        Me.rbComboSC0.SelStart = 0
        Me.rbComboSC0.SelText = ""
        Me.rbComboSC0.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC0.TabIndex = 1
        '
        'rbComboSC3
        '
        Me.rbComboSC3.BorderOn = True
        Me.rbComboSC3.DisableAutotext = False
        Me.rbComboSC3.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC3.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC3.IsPhoneNumber = False
        Me.rbComboSC3.Location = New System.Drawing.Point(180, 75)
        Me.rbComboSC3.Name = "rbComboSC3"
        Me.rbComboSC3.SelLength = 0
        Me.rbComboSC3.SelStart = 0
        Me.rbComboSC3.SelText = ""
        Me.rbComboSC3.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC3.TabIndex = 7
        '
        'rbComboSC4
        '
        Me.rbComboSC4.BorderOn = True
        Me.rbComboSC4.DisableAutotext = False
        Me.rbComboSC4.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC4.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC4.IsPhoneNumber = False
        Me.rbComboSC4.Location = New System.Drawing.Point(458, 3)
        Me.rbComboSC4.Name = "rbComboSC4"
        Me.rbComboSC4.SelLength = 0
        Me.rbComboSC4.SelStart = 0
        Me.rbComboSC4.SelText = ""
        Me.rbComboSC4.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC4.TabIndex = 9
        '
        'rbComboSC5
        '
        Me.rbComboSC5.BorderOn = True
        Me.rbComboSC5.DisableAutotext = False
        Me.rbComboSC5.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC5.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC5.IsPhoneNumber = False
        Me.rbComboSC5.Location = New System.Drawing.Point(458, 27)
        Me.rbComboSC5.Name = "rbComboSC5"
        Me.rbComboSC5.SelLength = 0
        Me.rbComboSC5.SelStart = 0
        Me.rbComboSC5.SelText = ""
        Me.rbComboSC5.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC5.TabIndex = 11
        '
        'rbComboSC6
        '
        Me.rbComboSC6.BorderOn = True
        Me.rbComboSC6.DisableAutotext = False
        Me.rbComboSC6.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.FirstCaps
        Me.rbComboSC6.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.rbComboSC6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbComboSC6.IsPhoneNumber = False
        Me.rbComboSC6.Location = New System.Drawing.Point(458, 51)
        Me.rbComboSC6.Name = "rbComboSC6"
        Me.rbComboSC6.SelLength = 0
        Me.rbComboSC6.SelStart = 0
        Me.rbComboSC6.SelText = ""
        Me.rbComboSC6.Size = New System.Drawing.Size(185, 24)
        Me.rbComboSC6.TabIndex = 13
        '
        'SCLab0
        '
        Me.SCLab0.BackColor = System.Drawing.Color.Transparent
        Me.SCLab0.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab0.Location = New System.Drawing.Point(87, 6)
        Me.SCLab0.Name = "SCLab0"
        Me.SCLab0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab0.Size = New System.Drawing.Size(94, 19)
        Me.SCLab0.TabIndex = 38
        Me.SCLab0.Text = "Last Name"
        Me.SCLab0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab0.UseMnemonic = False
        '
        'SCLab1
        '
        Me.SCLab1.BackColor = System.Drawing.Color.Transparent
        Me.SCLab1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab1.Location = New System.Drawing.Point(87, 30)
        Me.SCLab1.Name = "SCLab1"
        Me.SCLab1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab1.Size = New System.Drawing.Size(94, 19)
        Me.SCLab1.TabIndex = 37
        Me.SCLab1.Text = "First Name"
        Me.SCLab1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab1.UseMnemonic = False
        '
        'SCLab2
        '
        Me.SCLab2.BackColor = System.Drawing.Color.Transparent
        Me.SCLab2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab2.Location = New System.Drawing.Point(87, 54)
        Me.SCLab2.Name = "SCLab2"
        Me.SCLab2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab2.Size = New System.Drawing.Size(94, 19)
        Me.SCLab2.TabIndex = 36
        Me.SCLab2.Text = "Any Company"
        Me.SCLab2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab2.UseMnemonic = False
        '
        'SCLab3
        '
        Me.SCLab3.BackColor = System.Drawing.Color.Transparent
        Me.SCLab3.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab3.Location = New System.Drawing.Point(87, 78)
        Me.SCLab3.Name = "SCLab3"
        Me.SCLab3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab3.Size = New System.Drawing.Size(94, 18)
        Me.SCLab3.TabIndex = 35
        Me.SCLab3.Text = "City"
        Me.SCLab3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab3.UseMnemonic = False
        '
        'SCLab4
        '
        Me.SCLab4.BackColor = System.Drawing.Color.Transparent
        Me.SCLab4.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab4.Location = New System.Drawing.Point(365, 6)
        Me.SCLab4.Name = "SCLab4"
        Me.SCLab4.Size = New System.Drawing.Size(94, 19)
        Me.SCLab4.TabIndex = 34
        Me.SCLab4.Text = "Zip"
        Me.SCLab4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab4.UseMnemonic = False
        '
        'SCLab5
        '
        Me.SCLab5.BackColor = System.Drawing.Color.Transparent
        Me.SCLab5.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab5.Location = New System.Drawing.Point(365, 30)
        Me.SCLab5.Name = "SCLab5"
        Me.SCLab5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab5.Size = New System.Drawing.Size(94, 19)
        Me.SCLab5.TabIndex = 33
        Me.SCLab5.Text = "Background"
        Me.SCLab5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab5.UseMnemonic = False
        '
        'SCLab6
        '
        Me.SCLab6.BackColor = System.Drawing.Color.Transparent
        Me.SCLab6.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab6.Location = New System.Drawing.Point(365, 54)
        Me.SCLab6.Name = "SCLab6"
        Me.SCLab6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab6.Size = New System.Drawing.Size(94, 19)
        Me.SCLab6.TabIndex = 32
        Me.SCLab6.Text = "Any Notes"
        Me.SCLab6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab6.UseMnemonic = False
        '
        'SCLab7
        '
        Me.SCLab7.BackColor = System.Drawing.Color.Transparent
        Me.SCLab7.Cursor = System.Windows.Forms.Cursors.Default
        Me.SCLab7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SCLab7.Location = New System.Drawing.Point(365, 78)
        Me.SCLab7.Name = "SCLab7"
        Me.SCLab7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SCLab7.Size = New System.Drawing.Size(94, 18)
        Me.SCLab7.TabIndex = 31
        Me.SCLab7.Text = "Category"
        Me.SCLab7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.SCLab7.UseMnemonic = False
        '
        'timerShutdown
        '
        Me.timerShutdown.Interval = 10000
        '
        'TableLayoutMain
        '
        Me.TableLayoutMain.ColumnCount = 1
        Me.TableLayoutMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutMain.Controls.Add(Me.toolstripShutoff, 0, 0)
        Me.TableLayoutMain.Controls.Add(Me.toolstripMarketing, 0, 1)
        Me.TableLayoutMain.Controls.Add(Me.toolstripCrm, 0, 2)
        Me.TableLayoutMain.Controls.Add(Me.picSearchLess, 0, 3)
        Me.TableLayoutMain.Controls.Add(Me.picSearchMore, 0, 4)
        Me.TableLayoutMain.Controls.Add(Me.splitDashboardNew, 0, 5)
        Me.TableLayoutMain.Controls.Add(Me.cmdDashboard, 0, 6)
        Me.TableLayoutMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutMain.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutMain.Name = "TableLayoutMain"
        Me.TableLayoutMain.RowCount = 7
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutMain.Size = New System.Drawing.Size(817, 515)
        Me.TableLayoutMain.TabIndex = 90
        Me.TableLayoutMain.Visible = False
        '
        'toolstripShutoff
        '
        Me.toolstripShutoff.BackColor = System.Drawing.Color.Red
        Me.toolstripShutoff.CanOverflow = False
        Me.toolstripShutoff.ClickThrough = True
        Me.toolstripShutoff.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolstripShutoff.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolstripShutoff.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslShutoff})
        Me.toolstripShutoff.Location = New System.Drawing.Point(0, 0)
        Me.toolstripShutoff.Name = "toolstripShutoff"
        Me.toolstripShutoff.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolstripShutoff.Size = New System.Drawing.Size(817, 25)
        Me.toolstripShutoff.TabIndex = 61
        Me.toolstripShutoff.Text = "ToolStrip1"
        Me.toolstripShutoff.Visible = False
        '
        'tslShutoff
        '
        Me.tslShutoff.ForeColor = System.Drawing.Color.White
        Me.tslShutoff.Name = "tslShutoff"
        Me.tslShutoff.Size = New System.Drawing.Size(26, 22)
        Me.tslShutoff.Text = "tsl"
        '
        'toolstripMarketing
        '
        Me.toolstripMarketing.CanOverflow = False
        Me.toolstripMarketing.ClickThrough = True
        Me.toolstripMarketing.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolstripMarketing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOa1mm, Me.sepMarketing1, Me.tsbMMConsole, Me.tsbMMEditDoc, Me.tsbMMSendEmail, Me.tsbMMAlerts, Me.sepMarketing2, Me.tsbMMImport, Me.tsbMarketingOptions, Me.tsbMMHelp})
        Me.toolstripMarketing.Location = New System.Drawing.Point(0, 0)
        Me.toolstripMarketing.Name = "toolstripMarketing"
        Me.toolstripMarketing.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolstripMarketing.Size = New System.Drawing.Size(817, 39)
        Me.toolstripMarketing.TabIndex = 61
        Me.toolstripMarketing.Text = "ToolStrip1"
        '
        'tsbOa1mm
        '
        Me.tsbOa1mm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOa1mm.Image = My.Resources.Resources.oamobile
        Me.tsbOa1mm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOa1mm.Name = "tsbOa1mm"
        Me.tsbOa1mm.Size = New System.Drawing.Size(36, 36)
        Me.tsbOa1mm.Tag = "Launch OA Mobile"
        Me.tsbOa1mm.ToolTipText = "Launch OA Mobile"
        '
        'sepMarketing1
        '
        Me.sepMarketing1.Name = "sepMarketing1"
        Me.sepMarketing1.Size = New System.Drawing.Size(6, 39)
        '
        'tsbMMConsole
        '
        Me.tsbMMConsole.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMMConsole.Image = My.Resources.Resources.a1_marketing
        Me.tsbMMConsole.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMMConsole.Name = "tsbMMConsole"
        Me.tsbMMConsole.Size = New System.Drawing.Size(36, 36)
        Me.tsbMMConsole.Tag = "Marketing Console"
        Me.tsbMMConsole.ToolTipText = "The OA Email Marketing Console"
        '
        'tsbMMEditDoc
        '
        Me.tsbMMEditDoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMMEditDoc.Image = My.Resources.Resources.em_editdoc
        Me.tsbMMEditDoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMMEditDoc.Name = "tsbMMEditDoc"
        Me.tsbMMEditDoc.Size = New System.Drawing.Size(36, 36)
        Me.tsbMMEditDoc.Tag = "Email Documents"
        Me.tsbMMEditDoc.ToolTipText = "Create and Edit Email Documents"
        '
        'tsbMMSendEmail
        '
        Me.tsbMMSendEmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMMSendEmail.Image = My.Resources.Resources.em_sendemail
        Me.tsbMMSendEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMMSendEmail.Name = "tsbMMSendEmail"
        Me.tsbMMSendEmail.Size = New System.Drawing.Size(36, 36)
        Me.tsbMMSendEmail.Tag = "Send Emails"
        Me.tsbMMSendEmail.ToolTipText = "Send Marketing Emails"
        '
        'tsbMMAlerts
        '
        Me.tsbMMAlerts.Image = My.Resources.Resources.mm_alert
        Me.tsbMMAlerts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMMAlerts.Name = "tsbMMAlerts"
        Me.tsbMMAlerts.Size = New System.Drawing.Size(36, 36)
        Me.tsbMMAlerts.Tag = "Lead Alerts"
        Me.tsbMMAlerts.ToolTipText = "Lead Alert Console"
        '
        'sepMarketing2
        '
        Me.sepMarketing2.Name = "sepMarketing2"
        Me.sepMarketing2.Size = New System.Drawing.Size(6, 39)
        '
        'tsbMMImport
        '
        Me.tsbMMImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMMImport.Image = My.Resources.Resources.mmimport
        Me.tsbMMImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMMImport.Name = "tsbMMImport"
        Me.tsbMMImport.Size = New System.Drawing.Size(36, 36)
        Me.tsbMMImport.Tag = "Import Contacts"
        Me.tsbMMImport.ToolTipText = "Import Contacts"
        '
        'tsbMarketingOptions
        '
        Me.tsbMarketingOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMarketingOptions.Image = My.Resources.Resources.mm_options
        Me.tsbMarketingOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMarketingOptions.Name = "tsbMarketingOptions"
        Me.tsbMarketingOptions.Size = New System.Drawing.Size(36, 36)
        Me.tsbMarketingOptions.Tag = "Marketing Options"
        Me.tsbMarketingOptions.ToolTipText = "Marketing Options"
        '
        'tsbMMHelp
        '
        Me.tsbMMHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMMHelp.Image = My.Resources.Resources.s_help
        Me.tsbMMHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMMHelp.Name = "tsbMMHelp"
        Me.tsbMMHelp.Size = New System.Drawing.Size(36, 36)
        Me.tsbMMHelp.Tag = "OA Support"
        Me.tsbMMHelp.ToolTipText = "OA Support Site"
        '
        'splitDashboardNew
        '
        Me.splitDashboardNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitDashboardNew.Location = New System.Drawing.Point(3, 227)
        Me.splitDashboardNew.Name = "splitDashboardNew"
        Me.splitDashboardNew.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitDashboardNew.Panel1
        '
        Me.splitDashboardNew.Panel1.Controls.Add(Me.splitFolderNew)
        Me.splitDashboardNew.Panel1MinSize = 150
        '
        'splitDashboardNew.Panel2
        '
        Me.splitDashboardNew.Panel2.Controls.Add(Me.panelDashboard)
        Me.splitDashboardNew.Size = New System.Drawing.Size(811, 254)
        Me.splitDashboardNew.SplitterDistance = 168
        Me.splitDashboardNew.TabIndex = 60
        Me.splitDashboardNew.TabStop = False
        '
        'splitFolderNew
        '
        Me.splitFolderNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitFolderNew.Location = New System.Drawing.Point(0, 0)
        Me.splitFolderNew.Name = "splitFolderNew"
        '
        'splitFolderNew.Panel1
        '
        Me.splitFolderNew.Panel1.Controls.Add(Me.TabControlFolders)
        Me.splitFolderNew.Panel1MinSize = 180
        '
        'splitFolderNew.Panel2
        '
        Me.splitFolderNew.Panel2.Controls.Add(Me.picSearchResult)
        Me.splitFolderNew.Panel2MinSize = 300
        Me.splitFolderNew.Size = New System.Drawing.Size(811, 168)
        Me.splitFolderNew.SplitterDistance = 214
        Me.splitFolderNew.TabIndex = 0
        Me.splitFolderNew.TabStop = False
        '
        'TabControlFolders
        '
        Me.TabControlFolders.Controls.Add(Me.TabPageSearchFolder)
        Me.TabControlFolders.Controls.Add(Me.TabPageSearchAllPB)
        Me.TabControlFolders.Controls.Add(Me.TabPageSearchWebsites)
        Me.TabControlFolders.Controls.Add(Me.TabPageSearchCampaigns)
        Me.TabControlFolders.Controls.Add(Me.TabPageSearchCampaignGroups)
        Me.TabControlFolders.Controls.Add(Me.TabPageSearchImportFolders)
        Me.TabControlFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlFolders.Location = New System.Drawing.Point(0, 0)
        Me.TabControlFolders.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlFolders.Name = "TabControlFolders"
        Me.TabControlFolders.SelectedIndex = 0
        Me.TabControlFolders.ShowToolTips = True
        Me.TabControlFolders.Size = New System.Drawing.Size(214, 168)
        Me.TabControlFolders.TabIndex = 89
        '
        'TabPageSearchAllPB
        '
        Me.TabPageSearchAllPB.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPageSearchAllPB.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSearchAllPB.Name = "TabPageSearchAllPB"
        Me.TabPageSearchAllPB.Size = New System.Drawing.Size(206, 138)
        Me.TabPageSearchAllPB.TabIndex = 7
        Me.TabPageSearchAllPB.Text = "All PB"
        Me.TabPageSearchAllPB.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Button1, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.tvAllPB, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(206, 138)
        Me.TableLayoutPanel9.TabIndex = 86
        '
        'tvAllPB
        '
        Me.tvAllPB.AllowDrop = True
        Me.tvAllPB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel9.SetColumnSpan(Me.tvAllPB, 2)
        Me.tvAllPB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvAllPB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvAllPB.HideSelection = False
        Me.tvAllPB.HotTracking = True
        Me.tvAllPB.Indent = 22
        Me.tvAllPB.Location = New System.Drawing.Point(0, 32)
        Me.tvAllPB.Margin = New System.Windows.Forms.Padding(0)
        Me.tvAllPB.Name = "tvAllPB"
        Me.tvAllPB.Size = New System.Drawing.Size(206, 106)
        Me.tvAllPB.TabIndex = 83
        Me.tvAllPB.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 17)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "All User Phone Books"
        '
        'TabPageSearchCampaignGroups
        '
        Me.TabPageSearchCampaignGroups.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageSearchCampaignGroups.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSearchCampaignGroups.Name = "TabPageSearchCampaignGroups"
        Me.TabPageSearchCampaignGroups.Size = New System.Drawing.Size(206, 138)
        Me.TabPageSearchCampaignGroups.TabIndex = 3
        Me.TabPageSearchCampaignGroups.Text = "by Groups"
        Me.TabPageSearchCampaignGroups.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tvCampaignGroups, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCampaignGroups, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSelectCampaignGroup, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(206, 138)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'tvCampaignGroups
        '
        Me.tvCampaignGroups.AllowDrop = True
        Me.tvCampaignGroups.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.tvCampaignGroups, 2)
        Me.tvCampaignGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCampaignGroups.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvCampaignGroups.HideSelection = False
        Me.tvCampaignGroups.HotTracking = True
        Me.tvCampaignGroups.Indent = 22
        Me.tvCampaignGroups.Location = New System.Drawing.Point(0, 32)
        Me.tvCampaignGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.tvCampaignGroups.Name = "tvCampaignGroups"
        Me.tvCampaignGroups.Size = New System.Drawing.Size(206, 106)
        Me.tvCampaignGroups.TabIndex = 85
        Me.tvCampaignGroups.TabStop = False
        '
        'cboCampaignGroups
        '
        Me.cboCampaignGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCampaignGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCampaignGroups.FormattingEnabled = True
        Me.cboCampaignGroups.Location = New System.Drawing.Point(0, 3)
        Me.cboCampaignGroups.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cboCampaignGroups.Name = "cboCampaignGroups"
        Me.cboCampaignGroups.Size = New System.Drawing.Size(141, 25)
        Me.cboCampaignGroups.Sorted = True
        Me.cboCampaignGroups.TabIndex = 0
        '
        'TabPageSearchImportFolders
        '
        Me.TabPageSearchImportFolders.Controls.Add(Me.tvImportFolders)
        Me.TabPageSearchImportFolders.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSearchImportFolders.Name = "TabPageSearchImportFolders"
        Me.TabPageSearchImportFolders.Size = New System.Drawing.Size(206, 138)
        Me.TabPageSearchImportFolders.TabIndex = 6
        Me.TabPageSearchImportFolders.Text = "Imports"
        Me.TabPageSearchImportFolders.UseVisualStyleBackColor = True
        '
        'tvImportFolders
        '
        Me.tvImportFolders.AllowDrop = True
        Me.tvImportFolders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvImportFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvImportFolders.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvImportFolders.HideSelection = False
        Me.tvImportFolders.HotTracking = True
        Me.tvImportFolders.Indent = 22
        Me.tvImportFolders.Location = New System.Drawing.Point(0, 0)
        Me.tvImportFolders.Margin = New System.Windows.Forms.Padding(0)
        Me.tvImportFolders.Name = "tvImportFolders"
        Me.tvImportFolders.Size = New System.Drawing.Size(206, 138)
        Me.tvImportFolders.TabIndex = 84
        Me.tvImportFolders.TabStop = False
        '
        'picSearchResult
        '
        Me.picSearchResult.BackColor = System.Drawing.SystemColors.Control
        Me.picSearchResult.Controls.Add(Me.TableLayoutPanel5)
        Me.picSearchResult.Controls.Add(Me.TabPic0)
        Me.picSearchResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSearchResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSearchResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSearchResult.Location = New System.Drawing.Point(0, 0)
        Me.picSearchResult.Name = "picSearchResult"
        Me.picSearchResult.Padding = New System.Windows.Forms.Padding(3)
        Me.picSearchResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSearchResult.Size = New System.Drawing.Size(593, 168)
        Me.picSearchResult.TabIndex = 22
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.panelSR, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.panelSRTabs, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 27)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(587, 138)
        Me.TableLayoutPanel5.TabIndex = 91
        '
        'panelSR
        '
        Me.panelSR.AllowDrop = True
        Me.panelSR.BackColor = System.Drawing.SystemColors.Window
        Me.panelSR.Controls.Add(Me.ALVsb)
        Me.panelSR.Controls.Add(Me.picSize)
        Me.panelSR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSR.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelSR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.panelSR.Location = New System.Drawing.Point(0, 66)
        Me.panelSR.Margin = New System.Windows.Forms.Padding(0)
        Me.panelSR.Name = "panelSR"
        Me.panelSR.Size = New System.Drawing.Size(587, 72)
        Me.panelSR.TabIndex = 61
        Me.panelSR.TabStop = True
        '
        'ALVsb
        '
        Me.ALVsb.Cursor = System.Windows.Forms.Cursors.Default
        Me.ALVsb.Dock = System.Windows.Forms.DockStyle.Right
        Me.ALVsb.LargeChange = 16
        Me.ALVsb.Location = New System.Drawing.Point(569, 0)
        Me.ALVsb.Maximum = 32782
        Me.ALVsb.Name = "ALVsb"
        Me.ALVsb.Size = New System.Drawing.Size(18, 72)
        Me.ALVsb.TabIndex = 24
        Me.ALVsb.Visible = False
        '
        'picSize
        '
        Me.picSize.BackColor = System.Drawing.SystemColors.WindowText
        Me.picSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSize.Location = New System.Drawing.Point(29, 10)
        Me.picSize.Name = "picSize"
        Me.picSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSize.Size = New System.Drawing.Size(25, 25)
        Me.picSize.TabIndex = 25
        Me.picSize.TabStop = False
        Me.picSize.Visible = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblSRDescription, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Toolbar2, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 33)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(581, 30)
        Me.TableLayoutPanel4.TabIndex = 90
        '
        'lblSRDescription
        '
        Me.lblSRDescription.AutoSize = True
        Me.lblSRDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblSRDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSRDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSRDescription.Location = New System.Drawing.Point(401, 0)
        Me.lblSRDescription.Name = "lblSRDescription"
        Me.lblSRDescription.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblSRDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSRDescription.Size = New System.Drawing.Size(86, 23)
        Me.lblSRDescription.TabIndex = 26
        Me.lblSRDescription.Text = "Search Result"
        Me.lblSRDescription.UseMnemonic = False
        '
        'Toolbar2
        '
        Me.Toolbar2.CanOverflow = False
        Me.Toolbar2.ClickThrough = True
        Me.Toolbar2.Dock = System.Windows.Forms.DockStyle.None
        Me.Toolbar2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar2.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.Toolbar2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFoldersAreaShow, Me.tsbFoldersAreaHide, Me.tsbSearchSame, Me.tddSearchSame, Me.tsbFastSearchIsOn, Me.tsbFastSearchIsOff, Me.tsbSRView, Me.tsbUndo, Me.tsbSaveToCat, Me.ToolStripSeparator1, Me.tsbMergeAll, Me.tsbGroupCommon, Me.tsbRemoveCommon, Me.ToolStripSeparator2, Me.tsbCheck, Me.tsbUnchecked, Me.tsbCheckAll, Me.ToolStripSeparator3, Me.tsbClearSR, Me.tsbTextBigger})
        Me.Toolbar2.Location = New System.Drawing.Point(0, 2)
        Me.Toolbar2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Toolbar2.Name = "Toolbar2"
        Me.Toolbar2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Toolbar2.Size = New System.Drawing.Size(398, 28)
        Me.Toolbar2.TabIndex = 49
        '
        'tsbFoldersAreaShow
        '
        Me.tsbFoldersAreaShow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFoldersAreaShow.Image = My.Resources.Resources.a2_foldersshow
        Me.tsbFoldersAreaShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFoldersAreaShow.Name = "tsbFoldersAreaShow"
        Me.tsbFoldersAreaShow.Size = New System.Drawing.Size(26, 25)
        Me.tsbFoldersAreaShow.Text = "Show Folders Area"
        Me.tsbFoldersAreaShow.Visible = False
        '
        'tsbFoldersAreaHide
        '
        Me.tsbFoldersAreaHide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFoldersAreaHide.Image = My.Resources.Resources.a2_foldershide
        Me.tsbFoldersAreaHide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFoldersAreaHide.Name = "tsbFoldersAreaHide"
        Me.tsbFoldersAreaHide.Size = New System.Drawing.Size(26, 25)
        Me.tsbFoldersAreaHide.Text = "Hide Folders Area"
        '
        'tsbSearchSame
        '
        Me.tsbSearchSame.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchSame.Image = My.Resources.Resources.a2_searchlike
        Me.tsbSearchSame.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchSame.Name = "tsbSearchSame"
        Me.tsbSearchSame.Size = New System.Drawing.Size(26, 25)
        Me.tsbSearchSame.Text = "Search Same Company"
        Me.tsbSearchSame.ToolTipText = "Find Contacts with the same Company (Exact)"
        '
        'tddSearchSame
        '
        Me.tddSearchSame.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tddSearchSame.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChooseAMenuOptionBelowToToolStripMenuItem, Me.FindContactsLikeTheSelectedContactToolStripMenuItem, Me.ToolStripMenuItem2, Me.tsmNoContact, Me.tsmSameCompanyExact, Me.tsmSameCompanyFirstWord, Me.tsmSameLastName, Me.tsmSameFirstName, Me.tsmSameFirstLastName, Me.tsmSameStreetCity, Me.tsmSameStreetCityExact, Me.tsmSameCity, Me.tsmSameState, Me.tsmSameZip, Me.tsmSameAreaCode, Me.tsmSamePhone, Me.tsmSameEmailAddress, Me.tsmSameEmailDomain})
        Me.tddSearchSame.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tddSearchSame.Name = "tddSearchSame"
        Me.tddSearchSame.Size = New System.Drawing.Size(13, 25)
        '
        'ChooseAMenuOptionBelowToToolStripMenuItem
        '
        Me.ChooseAMenuOptionBelowToToolStripMenuItem.Name = "ChooseAMenuOptionBelowToToolStripMenuItem"
        Me.ChooseAMenuOptionBelowToToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ChooseAMenuOptionBelowToToolStripMenuItem.Text = "Choose a menu option below to"
        '
        'FindContactsLikeTheSelectedContactToolStripMenuItem
        '
        Me.FindContactsLikeTheSelectedContactToolStripMenuItem.Name = "FindContactsLikeTheSelectedContactToolStripMenuItem"
        Me.FindContactsLikeTheSelectedContactToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.FindContactsLikeTheSelectedContactToolStripMenuItem.Text = "find Contacts like the Selected Contact."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(278, 6)
        '
        'tsmNoContact
        '
        Me.tsmNoContact.Name = "tsmNoContact"
        Me.tsmNoContact.Size = New System.Drawing.Size(281, 22)
        Me.tsmNoContact.Text = "<no contact currently selected>"
        '
        'tsmSameCompanyExact
        '
        Me.tsmSameCompanyExact.Name = "tsmSameCompanyExact"
        Me.tsmSameCompanyExact.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameCompanyExact.Text = "Same Company (exact)"
        '
        'tsmSameCompanyFirstWord
        '
        Me.tsmSameCompanyFirstWord.Name = "tsmSameCompanyFirstWord"
        Me.tsmSameCompanyFirstWord.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameCompanyFirstWord.Text = "Same Company (first word)"
        '
        'tsmSameLastName
        '
        Me.tsmSameLastName.Name = "tsmSameLastName"
        Me.tsmSameLastName.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameLastName.Text = "Same Last Name"
        '
        'tsmSameFirstName
        '
        Me.tsmSameFirstName.Name = "tsmSameFirstName"
        Me.tsmSameFirstName.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameFirstName.Text = "Same First Name"
        '
        'tsmSameFirstLastName
        '
        Me.tsmSameFirstLastName.Name = "tsmSameFirstLastName"
        Me.tsmSameFirstLastName.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameFirstLastName.Text = "Same First and Last Name"
        '
        'tsmSameStreetCity
        '
        Me.tsmSameStreetCity.Name = "tsmSameStreetCity"
        Me.tsmSameStreetCity.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameStreetCity.Text = "On the same Street/City"
        '
        'tsmSameStreetCityExact
        '
        Me.tsmSameStreetCityExact.Name = "tsmSameStreetCityExact"
        Me.tsmSameStreetCityExact.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameStreetCityExact.Text = "Same Street/City (exact)"
        '
        'tsmSameCity
        '
        Me.tsmSameCity.Name = "tsmSameCity"
        Me.tsmSameCity.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameCity.Text = "Same City"
        '
        'tsmSameState
        '
        Me.tsmSameState.Name = "tsmSameState"
        Me.tsmSameState.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameState.Text = "Same State"
        '
        'tsmSameZip
        '
        Me.tsmSameZip.Name = "tsmSameZip"
        Me.tsmSameZip.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameZip.Text = "Same Zip"
        '
        'tsmSameAreaCode
        '
        Me.tsmSameAreaCode.Name = "tsmSameAreaCode"
        Me.tsmSameAreaCode.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameAreaCode.Text = "Same Area Code"
        '
        'tsmSamePhone
        '
        Me.tsmSamePhone.Name = "tsmSamePhone"
        Me.tsmSamePhone.Size = New System.Drawing.Size(281, 22)
        Me.tsmSamePhone.Text = "Same Phone Number"
        '
        'tsmSameEmailAddress
        '
        Me.tsmSameEmailAddress.Name = "tsmSameEmailAddress"
        Me.tsmSameEmailAddress.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameEmailAddress.Text = "Same Email Address"
        '
        'tsmSameEmailDomain
        '
        Me.tsmSameEmailDomain.Name = "tsmSameEmailDomain"
        Me.tsmSameEmailDomain.Size = New System.Drawing.Size(281, 22)
        Me.tsmSameEmailDomain.Text = "Same Email Domain (after the @)"
        '
        'tsbFastSearchIsOn
        '
        Me.tsbFastSearchIsOn.BackColor = System.Drawing.SystemColors.Control
        Me.tsbFastSearchIsOn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFastSearchIsOn.Image = My.Resources.Resources.a2_fastsearchon
        Me.tsbFastSearchIsOn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFastSearchIsOn.Name = "tsbFastSearchIsOn"
        Me.tsbFastSearchIsOn.Size = New System.Drawing.Size(26, 25)
        Me.tsbFastSearchIsOn.Text = "Fast Search"
        Me.tsbFastSearchIsOn.ToolTipText = "Turn Off Fast Search"
        '
        'tsbFastSearchIsOff
        '
        Me.tsbFastSearchIsOff.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFastSearchIsOff.Image = My.Resources.Resources.a2_fastsearchoff
        Me.tsbFastSearchIsOff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFastSearchIsOff.Name = "tsbFastSearchIsOff"
        Me.tsbFastSearchIsOff.Size = New System.Drawing.Size(26, 25)
        Me.tsbFastSearchIsOff.Text = "Fast Search"
        Me.tsbFastSearchIsOff.ToolTipText = "Turn On Fast Search"
        '
        'tsbSRView
        '
        Me.tsbSRView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSRView.Image = My.Resources.Resources.a2_srview
        Me.tsbSRView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSRView.Name = "tsbSRView"
        Me.tsbSRView.Size = New System.Drawing.Size(26, 25)
        Me.tsbSRView.Text = "Toggle View"
        Me.tsbSRView.ToolTipText = "Toggle Search Result View (F12)"
        '
        'tsbUndo
        '
        Me.tsbUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUndo.Image = My.Resources.Resources.a2_undo
        Me.tsbUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndo.Name = "tsbUndo"
        Me.tsbUndo.Size = New System.Drawing.Size(26, 25)
        Me.tsbUndo.Text = "Undo Last Search"
        '
        'tsbSaveToCat
        '
        Me.tsbSaveToCat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    End Sub

End Class
End Namespace
