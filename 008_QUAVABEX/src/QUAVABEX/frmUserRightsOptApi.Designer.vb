Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserRightsOptApi
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserRightsOptApi))
		Me.chkMSO2ContactSync = New System.Windows.Forms.CheckBox()
		Me.chkMSO2CalendarSync = New System.Windows.Forms.CheckBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.fraContactAccess = New System.Windows.Forms.GroupBox()
		Me.optContactAccess4 = New System.Windows.Forms.RadioButton()
		Me.optContactAccess3 = New System.Windows.Forms.RadioButton()
		Me.optContactAccess2 = New System.Windows.Forms.RadioButton()
		Me.optContactAccess1 = New System.Windows.Forms.RadioButton()
		Me.optContactAccess0 = New System.Windows.Forms.RadioButton()
		Me.cboOwner = New System.Windows.Forms.ComboBox()
		Me.chkDefaultOwner = New System.Windows.Forms.CheckBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.optAssign0 = New System.Windows.Forms.RadioButton()
		Me.optAssign1 = New System.Windows.Forms.RadioButton()
		Me.optAssign2 = New System.Windows.Forms.RadioButton()
		Me.optAssign3 = New System.Windows.Forms.RadioButton()
		Me.optAssign4 = New System.Windows.Forms.RadioButton()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmdClearRights = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblUser = New System.Windows.Forms.Label()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPageUserLevel = New System.Windows.Forms.TabPage()
		Me.TabPagePB = New System.Windows.Forms.TabPage()
		Me.lblRights = New System.Windows.Forms.Label()
		Me.lstRights = New System.Windows.Forms.CheckedListBox()
		Me.TabPageMarketing = New System.Windows.Forms.TabPage()
		Me.chkMarketing_EmailDisabled = New System.Windows.Forms.CheckBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.TabPageAdvOwner = New System.Windows.Forms.TabPage()
		Me.chkOwnerIncludeDisabled = New System.Windows.Forms.CheckBox()
		Me.TabPageOutlookSync = New System.Windows.Forms.TabPage()
		Me.fraContactAccess.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.TabPageUserLevel.SuspendLayout()
		Me.TabPagePB.SuspendLayout()
		Me.TabPageMarketing.SuspendLayout()
		Me.TabPageAdvOwner.SuspendLayout()
		Me.TabPageOutlookSync.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkMSO2ContactSync
		'
		Me.chkMSO2ContactSync.AutoSize = True
		Me.chkMSO2ContactSync.BackColor = System.Drawing.Color.Transparent
		Me.chkMSO2ContactSync.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMSO2ContactSync.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMSO2ContactSync.Location = New System.Drawing.Point(23, 191)
		Me.chkMSO2ContactSync.Name = "chkMSO2ContactSync"
		Me.chkMSO2ContactSync.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMSO2ContactSync.Size = New System.Drawing.Size(206, 21)
		Me.chkMSO2ContactSync.TabIndex = 54
		Me.chkMSO2ContactSync.Text = "Allow the user to sync contacts"
		Me.chkMSO2ContactSync.UseVisualStyleBackColor = True
		'
		'chkMSO2CalendarSync
		'
		Me.chkMSO2CalendarSync.AutoSize = True
		Me.chkMSO2CalendarSync.BackColor = System.Drawing.Color.Transparent
		Me.chkMSO2CalendarSync.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMSO2CalendarSync.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMSO2CalendarSync.Location = New System.Drawing.Point(23, 239)
		Me.chkMSO2CalendarSync.Name = "chkMSO2CalendarSync"
		Me.chkMSO2CalendarSync.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMSO2CalendarSync.Size = New System.Drawing.Size(230, 21)
		Me.chkMSO2CalendarSync.TabIndex = 76
		Me.chkMSO2CalendarSync.Text = "Allow the user to sync the calendar"
		Me.chkMSO2CalendarSync.UseVisualStyleBackColor = True
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(20, 32)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(536, 126)
		Me.Label12.TabIndex = 73
		Me.Label12.Text = resources.GetString("Label12.Text")
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(8, 8)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(149, 17)
		Me.Label11.TabIndex = 71
		Me.Label11.Text = "Outlook Synchronization"
		'
		'fraContactAccess
		'
		Me.fraContactAccess.BackColor = System.Drawing.Color.Transparent
		Me.fraContactAccess.Controls.Add(Me.optContactAccess4)
		Me.fraContactAccess.Controls.Add(Me.optContactAccess3)
		Me.fraContactAccess.Controls.Add(Me.optContactAccess2)
		Me.fraContactAccess.Controls.Add(Me.optContactAccess1)
		Me.fraContactAccess.Controls.Add(Me.optContactAccess0)
		Me.fraContactAccess.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraContactAccess.Location = New System.Drawing.Point(14, 164)
		Me.fraContactAccess.Name = "fraContactAccess"
		Me.fraContactAccess.Padding = New System.Windows.Forms.Padding(0)
		Me.fraContactAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraContactAccess.Size = New System.Drawing.Size(569, 182)
		Me.fraContactAccess.TabIndex = 41
		Me.fraContactAccess.TabStop = False
		Me.fraContactAccess.Text = "Default Contact Access Level"
		'
		'optContactAccess4
		'
		Me.optContactAccess4.AutoSize = True
		Me.optContactAccess4.BackColor = System.Drawing.Color.Transparent
		Me.optContactAccess4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optContactAccess4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optContactAccess4.Location = New System.Drawing.Point(24, 140)
		Me.optContactAccess4.Name = "optContactAccess4"
		Me.optContactAccess4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optContactAccess4.Size = New System.Drawing.Size(494, 38)
		Me.optContactAccess4.TabIndex = 46
		Me.optContactAccess4.TabStop = True
		Me.optContactAccess4.Text = "Full Access for Owner and Proxies," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Read-Only Access to name, addresses, phones, emails," &
	" and web sites for Others"
		Me.optContactAccess4.UseVisualStyleBackColor = True
		'
		'optContactAccess3
		'
		Me.optContactAccess3.AutoSize = True
		Me.optContactAccess3.BackColor = System.Drawing.Color.Transparent
		Me.optContactAccess3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optContactAccess3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optContactAccess3.Location = New System.Drawing.Point(24, 98)
		Me.optContactAccess3.Name = "optContactAccess3"
		Me.optContactAccess3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optContactAccess3.Size = New System.Drawing.Size(306, 38)
		Me.optContactAccess3.TabIndex = 45
		Me.optContactAccess3.TabStop = True
		Me.optContactAccess3.Text = "Full Access for Owner and Proxies," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Read-Only Access to All Contact data for Others"
		Me.optContactAccess3.UseVisualStyleBackColor = True
		'
		'optContactAccess2
		'
		Me.optContactAccess2.AutoSize = True
		Me.optContactAccess2.BackColor = System.Drawing.Color.Transparent
		Me.optContactAccess2.Checked = True
		Me.optContactAccess2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optContactAccess2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optContactAccess2.Location = New System.Drawing.Point(24, 73)
		Me.optContactAccess2.Name = "optContactAccess2"
		Me.optContactAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optContactAccess2.Size = New System.Drawing.Size(79, 21)
		Me.optContactAccess2.TabIndex = 44
		Me.optContactAccess2.TabStop = True
		Me.optContactAccess2.Text = "Everyone"
		Me.optContactAccess2.UseVisualStyleBackColor = True
		'
		'optContactAccess1
		'
		Me.optContactAccess1.AutoSize = True
		Me.optContactAccess1.BackColor = System.Drawing.Color.Transparent
		Me.optContactAccess1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optContactAccess1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optContactAccess1.Location = New System.Drawing.Point(24, 48)
		Me.optContactAccess1.Name = "optContactAccess1"
		Me.optContactAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optContactAccess1.Size = New System.Drawing.Size(166, 21)
		Me.optContactAccess1.TabIndex = 43
		Me.optContactAccess1.TabStop = True
		Me.optContactAccess1.Text = "Owner and Proxies Only"
		Me.optContactAccess1.UseVisualStyleBackColor = True
		'
		'optContactAccess0
		'
		Me.optContactAccess0.AutoSize = True
		Me.optContactAccess0.BackColor = System.Drawing.Color.Transparent
		Me.optContactAccess0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optContactAccess0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optContactAccess0.Location = New System.Drawing.Point(24, 23)
		Me.optContactAccess0.Name = "optContactAccess0"
		Me.optContactAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optContactAccess0.Size = New System.Drawing.Size(94, 21)
		Me.optContactAccess0.TabIndex = 42
		Me.optContactAccess0.TabStop = True
		Me.optContactAccess0.Text = "Owner Only"
		Me.optContactAccess0.UseVisualStyleBackColor = True
		'
		'cboOwner
		'
		Me.cboOwner.BackColor = System.Drawing.SystemColors.Window
		Me.cboOwner.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOwner.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOwner.Location = New System.Drawing.Point(58, 76)
		Me.cboOwner.Name = "cboOwner"
		Me.cboOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOwner.Size = New System.Drawing.Size(321, 25)
		Me.cboOwner.Sorted = True
		Me.cboOwner.TabIndex = 15
		'
		'chkDefaultOwner
		'
		Me.chkDefaultOwner.AutoSize = True
		Me.chkDefaultOwner.BackColor = System.Drawing.Color.Transparent
		Me.chkDefaultOwner.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDefaultOwner.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDefaultOwner.Location = New System.Drawing.Point(30, 41)
		Me.chkDefaultOwner.Name = "chkDefaultOwner"
		Me.chkDefaultOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDefaultOwner.Size = New System.Drawing.Size(203, 21)
		Me.chkDefaultOwner.TabIndex = 14
		Me.chkDefaultOwner.Text = "Set the New Contact Owner to"
		Me.chkDefaultOwner.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(262, 17)
		Me.Label1.TabIndex = 13
		Me.Label1.Text = "Advanced Owner Settings for New Contacts"
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(536, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 28
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(536, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 27
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'optAssign0
		'
		Me.optAssign0.AutoSize = True
		Me.optAssign0.BackColor = System.Drawing.Color.Transparent
		Me.optAssign0.Checked = True
		Me.optAssign0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAssign0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAssign0.Location = New System.Drawing.Point(33, 61)
		Me.optAssign0.Name = "optAssign0"
		Me.optAssign0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAssign0.Size = New System.Drawing.Size(277, 21)
		Me.optAssign0.TabIndex = 0
		Me.optAssign0.TabStop = True
		Me.optAssign0.Text = "User has Read-Only Rights to Contact Data"
		Me.optAssign0.UseVisualStyleBackColor = True
		'
		'optAssign1
		'
		Me.optAssign1.AutoSize = True
		Me.optAssign1.BackColor = System.Drawing.Color.Transparent
		Me.optAssign1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAssign1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAssign1.Location = New System.Drawing.Point(33, 87)
		Me.optAssign1.Name = "optAssign1"
		Me.optAssign1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAssign1.Size = New System.Drawing.Size(296, 21)
		Me.optAssign1.TabIndex = 1
		Me.optAssign1.Text = "Standard User (recommended for most users)"
		Me.optAssign1.UseVisualStyleBackColor = True
		'
		'optAssign2
		'
		Me.optAssign2.AutoSize = True
		Me.optAssign2.BackColor = System.Drawing.Color.Transparent
		Me.optAssign2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAssign2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAssign2.Location = New System.Drawing.Point(33, 113)
		Me.optAssign2.Name = "optAssign2"
		Me.optAssign2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAssign2.Size = New System.Drawing.Size(93, 21)
		Me.optAssign2.TabIndex = 2
		Me.optAssign2.Text = "Power User"
		Me.optAssign2.UseVisualStyleBackColor = True
		'
		'optAssign3
		'
		Me.optAssign3.AutoSize = True
		Me.optAssign3.BackColor = System.Drawing.Color.Transparent
		Me.optAssign3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAssign3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAssign3.Location = New System.Drawing.Point(33, 139)
		Me.optAssign3.Name = "optAssign3"
		Me.optAssign3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAssign3.Size = New System.Drawing.Size(256, 21)
		Me.optAssign3.TabIndex = 3
		Me.optAssign3.Text = "Assign All Rights (assign very sparingly)"
		Me.optAssign3.UseVisualStyleBackColor = True
		'
		'optAssign4
		'
		Me.optAssign4.AutoSize = True
		Me.optAssign4.BackColor = System.Drawing.Color.Transparent
		Me.optAssign4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAssign4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAssign4.Location = New System.Drawing.Point(33, 165)
		Me.optAssign4.Name = "optAssign4"
		Me.optAssign4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAssign4.Size = New System.Drawing.Size(126, 21)
		Me.optAssign4.TabIndex = 4
		Me.optAssign4.Text = "Customize Rights"
		Me.optAssign4.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(9, 13)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(577, 41)
		Me.Label4.TabIndex = 25
		Me.Label4.Text = "The selected user level below affects the settings for the 'Phone Book' and 'Sync'" &
	" tabs above."
		'
		'cmdClearRights
		'
		Me.cmdClearRights.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClearRights.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClearRights.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClearRights.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearRights.Location = New System.Drawing.Point(514, 5)
		Me.cmdClearRights.Name = "cmdClearRights"
		Me.cmdClearRights.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClearRights.Size = New System.Drawing.Size(81, 29)
		Me.cmdClearRights.TabIndex = 10
		Me.cmdClearRights.TabStop = False
		Me.cmdClearRights.Text = "Clear &All"
		Me.cmdClearRights.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 32)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(298, 34)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Set the Rights for this User below." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Changes take effect the next time the user logs" &
	" in."
		'
		'lblUser
		'
		Me.lblUser.AutoSize = True
		Me.lblUser.BackColor = System.Drawing.Color.Transparent
		Me.lblUser.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUser.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUser.Location = New System.Drawing.Point(8, 8)
		Me.lblUser.Name = "lblUser"
		Me.lblUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUser.Size = New System.Drawing.Size(75, 17)
		Me.lblUser.TabIndex = 7
		Me.lblUser.Text = "User Rights"
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPageUserLevel)
		Me.TabControl1.Controls.Add(Me.TabPagePB)
		Me.TabControl1.Controls.Add(Me.TabPageMarketing)
		Me.TabControl1.Controls.Add(Me.TabPageAdvOwner)
		Me.TabControl1.Controls.Add(Me.TabPageOutlookSync)
		Me.TabControl1.Location = New System.Drawing.Point(8, 88)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(609, 544)
		Me.TabControl1.TabIndex = 65
		'
		'TabPageUserLevel
		'
		Me.TabPageUserLevel.Controls.Add(Me.optAssign0)
		Me.TabPageUserLevel.Controls.Add(Me.optAssign1)
		Me.TabPageUserLevel.Controls.Add(Me.Label4)
		Me.TabPageUserLevel.Controls.Add(Me.optAssign2)
		Me.TabPageUserLevel.Controls.Add(Me.optAssign4)
		Me.TabPageUserLevel.Controls.Add(Me.optAssign3)
		Me.TabPageUserLevel.Location = New System.Drawing.Point(4, 26)
		Me.TabPageUserLevel.Name = "TabPageUserLevel"
		Me.TabPageUserLevel.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageUserLevel.Size = New System.Drawing.Size(601, 514)
		Me.TabPageUserLevel.TabIndex = 0
		Me.TabPageUserLevel.Text = "User Level"
		Me.TabPageUserLevel.UseVisualStyleBackColor = True
		'
		'TabPagePB
		'
		Me.TabPagePB.Controls.Add(Me.lblRights)
		Me.TabPagePB.Controls.Add(Me.lstRights)
		Me.TabPagePB.Controls.Add(Me.cmdClearRights)
		Me.TabPagePB.Location = New System.Drawing.Point(4, 26)
		Me.TabPagePB.Name = "TabPagePB"
		Me.TabPagePB.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPagePB.Size = New System.Drawing.Size(601, 514)
		Me.TabPagePB.TabIndex = 1
		Me.TabPagePB.Text = "Phone Book"
		Me.TabPagePB.UseVisualStyleBackColor = True
		'
		'lblRights
		'
		Me.lblRights.AutoSize = True
		Me.lblRights.Location = New System.Drawing.Point(6, 9)
		Me.lblRights.Name = "lblRights"
		Me.lblRights.Size = New System.Drawing.Size(46, 17)
		Me.lblRights.TabIndex = 12
		Me.lblRights.Text = "Label5"
		'
		'lstRights
		'
		Me.lstRights.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lstRights.CheckOnClick = True
		Me.lstRights.FormattingEnabled = True
		Me.lstRights.Location = New System.Drawing.Point(7, 37)
		Me.lstRights.Name = "lstRights"
		Me.lstRights.Size = New System.Drawing.Size(588, 464)
		Me.lstRights.TabIndex = 11
		'
		'TabPageMarketing
		'
		Me.TabPageMarketing.Controls.Add(Me.chkMarketing_EmailDisabled)
		Me.TabPageMarketing.Controls.Add(Me.Label3)
		Me.TabPageMarketing.Location = New System.Drawing.Point(4, 26)
		Me.TabPageMarketing.Name = "TabPageMarketing"
		Me.TabPageMarketing.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageMarketing.Size = New System.Drawing.Size(601, 514)
		Me.TabPageMarketing.TabIndex = 8
		Me.TabPageMarketing.Text = "Marketing"
		Me.TabPageMarketing.UseVisualStyleBackColor = True
		'
		'chkMarketing_EmailDisabled
		'
		Me.chkMarketing_EmailDisabled.AutoSize = True
		Me.chkMarketing_EmailDisabled.Location = New System.Drawing.Point(62, 51)
		Me.chkMarketing_EmailDisabled.Name = "chkMarketing_EmailDisabled"
		Me.chkMarketing_EmailDisabled.Size = New System.Drawing.Size(168, 21)
		Me.chkMarketing_EmailDisabled.TabIndex = 27
		Me.chkMarketing_EmailDisabled.Text = "Disable Email Marketing"
		Me.chkMarketing_EmailDisabled.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(15, 18)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(321, 17)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "By default, a user has access to all Marketing options."
		'
		'TabPageAdvOwner
		'
		Me.TabPageAdvOwner.Controls.Add(Me.Label1)
		Me.TabPageAdvOwner.Controls.Add(Me.fraContactAccess)
		Me.TabPageAdvOwner.Controls.Add(Me.chkOwnerIncludeDisabled)
		Me.TabPageAdvOwner.Controls.Add(Me.chkDefaultOwner)
		Me.TabPageAdvOwner.Controls.Add(Me.cboOwner)
		Me.TabPageAdvOwner.Location = New System.Drawing.Point(4, 26)
		Me.TabPageAdvOwner.Name = "TabPageAdvOwner"
		Me.TabPageAdvOwner.Size = New System.Drawing.Size(601, 514)
		Me.TabPageAdvOwner.TabIndex = 4
		Me.TabPageAdvOwner.Text = "Advanced Owner"
		Me.TabPageAdvOwner.UseVisualStyleBackColor = True
		'
		'chkOwnerIncludeDisabled
		'
		Me.chkOwnerIncludeDisabled.AutoSize = True
		Me.chkOwnerIncludeDisabled.BackColor = System.Drawing.Color.Transparent
		Me.chkOwnerIncludeDisabled.Checked = True
		Me.chkOwnerIncludeDisabled.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkOwnerIncludeDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkOwnerIncludeDisabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkOwnerIncludeDisabled.Location = New System.Drawing.Point(101, 120)
		Me.chkOwnerIncludeDisabled.Name = "chkOwnerIncludeDisabled"
		Me.chkOwnerIncludeDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkOwnerIncludeDisabled.Size = New System.Drawing.Size(194, 21)
		Me.chkOwnerIncludeDisabled.TabIndex = 26
		Me.chkOwnerIncludeDisabled.Text = "(Include inactive user names)"
		Me.chkOwnerIncludeDisabled.UseVisualStyleBackColor = True
		'
		'TabPageOutlookSync
		'
		Me.TabPageOutlookSync.Controls.Add(Me.chkMSO2ContactSync)
		Me.TabPageOutlookSync.Controls.Add(Me.Label11)
		Me.TabPageOutlookSync.Controls.Add(Me.Label12)
		Me.TabPageOutlookSync.Controls.Add(Me.chkMSO2CalendarSync)
		Me.TabPageOutlookSync.Location = New System.Drawing.Point(4, 26)
		Me.TabPageOutlookSync.Name = "TabPageOutlookSync"
		Me.TabPageOutlookSync.Size = New System.Drawing.Size(601, 514)
		Me.TabPageOutlookSync.TabIndex = 3
		Me.TabPageOutlookSync.Text = "Outlook Sync"
		Me.TabPageOutlookSync.UseVisualStyleBackColor = True
		'
		'frmUserRightsOptApi
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(624, 640)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblUser)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(640, 516)
		Me.Name = "frmUserRightsOptApi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "User Application Rights"
		Me.fraContactAccess.ResumeLayout(False)
		Me.fraContactAccess.PerformLayout()
		Me.TabControl1.ResumeLayout(False)
		Me.TabPageUserLevel.ResumeLayout(False)
		Me.TabPageUserLevel.PerformLayout()
		Me.TabPagePB.ResumeLayout(False)
		Me.TabPagePB.PerformLayout()
		Me.TabPageMarketing.ResumeLayout(False)
		Me.TabPageMarketing.PerformLayout()
		Me.TabPageAdvOwner.ResumeLayout(False)
		Me.TabPageAdvOwner.PerformLayout()
		Me.TabPageOutlookSync.ResumeLayout(False)
		Me.TabPageOutlookSync.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
	Private WithEvents chkMSO2ContactSync As CheckBox
	Private WithEvents chkMSO2CalendarSync As CheckBox
	Private WithEvents Label12 As Label
	Private WithEvents Label11 As Label
	Private WithEvents optContactAccess4 As RadioButton
	Private WithEvents optContactAccess3 As RadioButton
	Private WithEvents optContactAccess2 As RadioButton
	Private WithEvents optContactAccess1 As RadioButton
	Private WithEvents optContactAccess0 As RadioButton
	Private WithEvents fraContactAccess As GroupBox
	Private WithEvents cboOwner As ComboBox
	Private WithEvents chkDefaultOwner As CheckBox
	Private WithEvents Label1 As Label
	Private WithEvents cmdCancel As Button
	Private WithEvents cmdSave As Button
	Private WithEvents optAssign0 As RadioButton
	Private WithEvents optAssign1 As RadioButton
	Private WithEvents optAssign2 As RadioButton
	Private WithEvents optAssign3 As RadioButton
	Private WithEvents optAssign4 As RadioButton
	Private WithEvents Label4 As Label
	Private WithEvents cmdClearRights As Button
	Private WithEvents Label2 As Label
	Private WithEvents lblUser As Label
	Private WithEvents TabControl1 As TabControl
	Private WithEvents TabPageUserLevel As TabPage
	Private WithEvents TabPagePB As TabPage
	Private WithEvents TabPageOutlookSync As TabPage
	Private WithEvents TabPageAdvOwner As TabPage
	Private WithEvents TabPageMarketing As TabPage
	Private WithEvents chkMarketing_EmailDisabled As CheckBox
	Private WithEvents Label3 As Label
	Friend WithEvents lblRights As Label
	Friend WithEvents lstRights As CheckedListBox
	Private WithEvents chkOwnerIncludeDisabled As CheckBox
End Class
End Namespace
