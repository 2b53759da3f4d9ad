Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFoldersOptionsNet
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFoldersOptionsNet))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.chkNoDropPrompt = New System.Windows.Forms.CheckBox()
        Me.fraSearch = New System.Windows.Forms.GroupBox()
        Me.chkNoAllContacts = New System.Windows.Forms.CheckBox()
        Me.optSearch2 = New System.Windows.Forms.RadioButton()
        Me.optSearch1 = New System.Windows.Forms.RadioButton()
        Me.optSearch0 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPageStartup = New System.Windows.Forms.TabPage()
        Me.fraStartupFolders = New System.Windows.Forms.GroupBox()
        Me.optStartupFolder0 = New System.Windows.Forms.RadioButton()
        Me.optStartupFolder1 = New System.Windows.Forms.RadioButton()
        Me.optStartupFolder2 = New System.Windows.Forms.RadioButton()
        Me.tvStartupFolders = New System.Windows.Forms.TreeView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkSearchOnStartup = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPageFolders = New System.Windows.Forms.TabPage()
        Me.tvFolders = New System.Windows.Forms.TreeView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPageKeyFolders = New System.Windows.Forms.TabPage()
        Me.cmdKeyFolders = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.fraSearch.SuspendLayout()
        Me.TabPageStartup.SuspendLayout()
        Me.fraStartupFolders.SuspendLayout()
        Me.TabPageFolders.SuspendLayout()
        Me.TabPageKeyFolders.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(508, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(508, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 25
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageStartup)
        Me.TabControl1.Controls.Add(Me.TabPageFolders)
        Me.TabControl1.Controls.Add(Me.TabPageKeyFolders)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(494, 411)
        Me.TabControl1.TabIndex = 41
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.chkNoDropPrompt)
        Me.TabPageGeneral.Controls.Add(Me.fraSearch)
        Me.TabPageGeneral.Controls.Add(Me.Label5)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 26)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(486, 381)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'chkNoDropPrompt
        '
        Me.chkNoDropPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNoDropPrompt.BackColor = System.Drawing.Color.Transparent
        Me.chkNoDropPrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoDropPrompt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoDropPrompt.Location = New System.Drawing.Point(14, 317)
        Me.chkNoDropPrompt.Name = "chkNoDropPrompt"
        Me.chkNoDropPrompt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoDropPrompt.Size = New System.Drawing.Size(441, 41)
        Me.chkNoDropPrompt.TabIndex = 26
        Me.chkNoDropPrompt.Text = "When &dropping contacts, always drop the 'Checked Contacts' and do not ask which " & _
            "contacts should be dropped."
        Me.chkNoDropPrompt.UseVisualStyleBackColor = True
        '
        'fraSearch
        '
        Me.fraSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSearch.BackColor = System.Drawing.Color.Transparent
        Me.fraSearch.Controls.Add(Me.chkNoAllContacts)
        Me.fraSearch.Controls.Add(Me.optSearch2)
        Me.fraSearch.Controls.Add(Me.optSearch1)
        Me.fraSearch.Controls.Add(Me.optSearch0)
        Me.fraSearch.Controls.Add(Me.Label7)
        Me.fraSearch.Controls.Add(Me.Label1)
        Me.fraSearch.Controls.Add(Me.Label6)
        Me.fraSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSearch.Location = New System.Drawing.Point(6, 35)
        Me.fraSearch.Name = "fraSearch"
        Me.fraSearch.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSearch.Size = New System.Drawing.Size(460, 276)
        Me.fraSearch.TabIndex = 24
        Me.fraSearch.TabStop = False
        Me.fraSearch.Text = "&When you click on a Folder or List:"
        '
        'chkNoAllContacts
        '
        Me.chkNoAllContacts.AutoSize = True
        Me.chkNoAllContacts.BackColor = System.Drawing.Color.Transparent
        Me.chkNoAllContacts.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoAllContacts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoAllContacts.Location = New System.Drawing.Point(16, 239)
        Me.chkNoAllContacts.Name = "chkNoAllContacts"
        Me.chkNoAllContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoAllContacts.Size = New System.Drawing.Size(435, 21)
        Me.chkNoAllContacts.TabIndex = 22
        Me.chkNoAllContacts.Text = "Do not display any Contacts when you click on the 'All Contacts' folder"
        Me.chkNoAllContacts.UseVisualStyleBackColor = True
        '
        'optSearch2
        '
        Me.optSearch2.AutoSize = True
        Me.optSearch2.BackColor = System.Drawing.Color.Transparent
        Me.optSearch2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSearch2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSearch2.Location = New System.Drawing.Point(16, 214)
        Me.optSearch2.Name = "optSearch2"
        Me.optSearch2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSearch2.Size = New System.Drawing.Size(306, 21)
        Me.optSearch2.TabIndex = 3
        Me.optSearch2.Text = "Do not display any Contacts in the Folder or List"
        Me.optSearch2.UseVisualStyleBackColor = True
        '
        'optSearch1
        '
        Me.optSearch1.AutoSize = True
        Me.optSearch1.BackColor = System.Drawing.Color.Transparent
        Me.optSearch1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSearch1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSearch1.Location = New System.Drawing.Point(16, 158)
        Me.optSearch1.Name = "optSearch1"
        Me.optSearch1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSearch1.Size = New System.Drawing.Size(256, 21)
        Me.optSearch1.TabIndex = 2
        Me.optSearch1.Text = "Display all Contacts in the Folder or List"
        Me.optSearch1.UseVisualStyleBackColor = True
        '
        'optSearch0
        '
        Me.optSearch0.AutoSize = True
        Me.optSearch0.BackColor = System.Drawing.Color.Transparent
        Me.optSearch0.Checked = True
        Me.optSearch0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSearch0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSearch0.Location = New System.Drawing.Point(16, 99)
        Me.optSearch0.Name = "optSearch0"
        Me.optSearch0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSearch0.Size = New System.Drawing.Size(300, 21)
        Me.optSearch0.TabIndex = 1
        Me.optSearch0.TabStop = True
        Me.optSearch0.Text = "Display the Contacts using the selected A-Z tab"
        Me.optSearch0.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(409, 38)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Automatically display all contacts in the folder (or list), regardless of the cur" & _
            "rent A-Z tab setting."
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(417, 38)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Automatically display only those contacts in the folder (or list) corresponding t" & _
            "o the current A-Z tab setting."
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(441, 72)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(144, 17)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "General Folder Options"
        '
        'TabPageStartup
        '
        Me.TabPageStartup.Controls.Add(Me.fraStartupFolders)
        Me.TabPageStartup.Controls.Add(Me.chkSearchOnStartup)
        Me.TabPageStartup.Controls.Add(Me.Label17)
        Me.TabPageStartup.Location = New System.Drawing.Point(4, 26)
        Me.TabPageStartup.Name = "TabPageStartup"
        Me.TabPageStartup.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageStartup.Size = New System.Drawing.Size(486, 381)
        Me.TabPageStartup.TabIndex = 1
        Me.TabPageStartup.Text = "Startup"
        Me.TabPageStartup.UseVisualStyleBackColor = True
        '
        'fraStartupFolders
        '
        Me.fraStartupFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraStartupFolders.BackColor = System.Drawing.Color.Transparent
        Me.fraStartupFolders.Controls.Add(Me.optStartupFolder0)
        Me.fraStartupFolders.Controls.Add(Me.optStartupFolder1)
        Me.fraStartupFolders.Controls.Add(Me.optStartupFolder2)
        Me.fraStartupFolders.Controls.Add(Me.tvStartupFolders)
        Me.fraStartupFolders.Controls.Add(Me.Label14)
        Me.fraStartupFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStartupFolders.Location = New System.Drawing.Point(10, 56)
        Me.fraStartupFolders.Name = "fraStartupFolders"
        Me.fraStartupFolders.Padding = New System.Windows.Forms.Padding(0)
        Me.fraStartupFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStartupFolders.Size = New System.Drawing.Size(460, 312)
        Me.fraStartupFolders.TabIndex = 49
        Me.fraStartupFolders.TabStop = False
        Me.fraStartupFolders.Text = "&Startup Folder"
        '
        'optStartupFolder0
        '
        Me.optStartupFolder0.AutoSize = True
        Me.optStartupFolder0.BackColor = System.Drawing.Color.Transparent
        Me.optStartupFolder0.Checked = True
        Me.optStartupFolder0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStartupFolder0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStartupFolder0.Location = New System.Drawing.Point(16, 48)
        Me.optStartupFolder0.Name = "optStartupFolder0"
        Me.optStartupFolder0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStartupFolder0.Size = New System.Drawing.Size(117, 21)
        Me.optStartupFolder0.TabIndex = 45
        Me.optStartupFolder0.TabStop = True
        Me.optStartupFolder0.Text = "My Phone Book"
        Me.optStartupFolder0.UseVisualStyleBackColor = True
        '
        'optStartupFolder1
        '
        Me.optStartupFolder1.AutoSize = True
        Me.optStartupFolder1.BackColor = System.Drawing.Color.Transparent
        Me.optStartupFolder1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStartupFolder1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStartupFolder1.Location = New System.Drawing.Point(16, 73)
        Me.optStartupFolder1.Name = "optStartupFolder1"
        Me.optStartupFolder1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStartupFolder1.Size = New System.Drawing.Size(157, 21)
        Me.optStartupFolder1.TabIndex = 44
        Me.optStartupFolder1.TabStop = True
        Me.optStartupFolder1.Text = "The last folder I was in"
        Me.optStartupFolder1.UseVisualStyleBackColor = True
        '
        'optStartupFolder2
        '
        Me.optStartupFolder2.AutoSize = True
        Me.optStartupFolder2.BackColor = System.Drawing.Color.Transparent
        Me.optStartupFolder2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStartupFolder2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStartupFolder2.Location = New System.Drawing.Point(16, 98)
        Me.optStartupFolder2.Name = "optStartupFolder2"
        Me.optStartupFolder2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStartupFolder2.Size = New System.Drawing.Size(125, 21)
        Me.optStartupFolder2.TabIndex = 43
        Me.optStartupFolder2.TabStop = True
        Me.optStartupFolder2.Text = "The folder below"
        Me.optStartupFolder2.UseVisualStyleBackColor = True
        '
        'tvStartupFolders
        '
        Me.tvStartupFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvStartupFolders.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvStartupFolders.HideSelection = False
        Me.tvStartupFolders.HotTracking = True
        Me.tvStartupFolders.Indent = 19
        Me.tvStartupFolders.Location = New System.Drawing.Point(32, 126)
        Me.tvStartupFolders.Name = "tvStartupFolders"
        Me.tvStartupFolders.Size = New System.Drawing.Size(416, 173)
        Me.tvStartupFolders.TabIndex = 48
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(430, 17)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "This setting defines which folder is selected when the phone book starts."
        '
        'chkSearchOnStartup
        '
        Me.chkSearchOnStartup.AutoSize = True
        Me.chkSearchOnStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkSearchOnStartup.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSearchOnStartup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSearchOnStartup.Location = New System.Drawing.Point(10, 29)
        Me.chkSearchOnStartup.Name = "chkSearchOnStartup"
        Me.chkSearchOnStartup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSearchOnStartup.Size = New System.Drawing.Size(469, 21)
        Me.chkSearchOnStartup.TabIndex = 48
        Me.chkSearchOnStartup.Text = "&Display the Contacts in the 'Startup Folder' when the Phone Book first opens"
        Me.chkSearchOnStartup.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(141, 17)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Startup Folder Options"
        '
        'TabPageFolders
        '
        Me.TabPageFolders.Controls.Add(Me.tvFolders)
        Me.TabPageFolders.Controls.Add(Me.Label8)
        Me.TabPageFolders.Controls.Add(Me.Label2)
        Me.TabPageFolders.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFolders.Name = "TabPageFolders"
        Me.TabPageFolders.Size = New System.Drawing.Size(486, 381)
        Me.TabPageFolders.TabIndex = 2
        Me.TabPageFolders.Text = "Folders"
        Me.TabPageFolders.UseVisualStyleBackColor = True
        '
        'tvFolders
        '
        Me.tvFolders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvFolders.CheckBoxes = True
        Me.tvFolders.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvFolders.HideSelection = False
        Me.tvFolders.HotTracking = True
        Me.tvFolders.Indent = 19
        Me.tvFolders.Location = New System.Drawing.Point(12, 59)
        Me.tvFolders.Name = "tvFolders"
        Me.tvFolders.Size = New System.Drawing.Size(460, 308)
        Me.tvFolders.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(362, 17)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Select the Folders to Display on the main Phone Book Screen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Active Folders"
        '
        'TabPageKeyFolders
        '
        Me.TabPageKeyFolders.Controls.Add(Me.cmdKeyFolders)
        Me.TabPageKeyFolders.Controls.Add(Me.Label13)
        Me.TabPageKeyFolders.Controls.Add(Me.Label12)
        Me.TabPageKeyFolders.Controls.Add(Me.Label11)
        Me.TabPageKeyFolders.Controls.Add(Me.Label4)
        Me.TabPageKeyFolders.Controls.Add(Me.Label10)
        Me.TabPageKeyFolders.Controls.Add(Me.Label9)
        Me.TabPageKeyFolders.Location = New System.Drawing.Point(4, 26)
        Me.TabPageKeyFolders.Name = "TabPageKeyFolders"
        Me.TabPageKeyFolders.Size = New System.Drawing.Size(486, 381)
        Me.TabPageKeyFolders.TabIndex = 4
        Me.TabPageKeyFolders.Text = "Key Folders"
        Me.TabPageKeyFolders.UseVisualStyleBackColor = True
        '
        'cmdKeyFolders
        '
        Me.cmdKeyFolders.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKeyFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKeyFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKeyFolders.Location = New System.Drawing.Point(28, 219)
        Me.cmdKeyFolders.Name = "cmdKeyFolders"
        Me.cmdKeyFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeyFolders.Size = New System.Drawing.Size(337, 29)
        Me.cmdKeyFolders.TabIndex = 43
        Me.cmdKeyFolders.Text = "Click here to modify the 'Key Folders'"
        Me.cmdKeyFolders.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(76, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(347, 17)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "The contact is in a folder the Firm has designated as 'Key'."
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(28, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 25)
        Me.Label12.TabIndex = 41
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(76, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(328, 17)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "The contact is in a folder you have designated as 'Key'."
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(28, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 25)
        Me.Label4.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(20, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(441, 76)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(161, 17)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Key Folders"
        '
        'frmFoldersOptionsNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(596, 424)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(612, 462)
        Me.Name = "frmFoldersOptionsNet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Folder Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.fraSearch.ResumeLayout(False)
        Me.fraSearch.PerformLayout()
        Me.TabPageStartup.ResumeLayout(False)
        Me.TabPageStartup.PerformLayout()
        Me.fraStartupFolders.ResumeLayout(False)
        Me.fraStartupFolders.PerformLayout()
        Me.TabPageFolders.ResumeLayout(False)
        Me.TabPageFolders.PerformLayout()
        Me.TabPageKeyFolders.ResumeLayout(False)
        Me.TabPageKeyFolders.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Private WithEvents chkNoDropPrompt As System.Windows.Forms.CheckBox
    Private WithEvents fraSearch As System.Windows.Forms.GroupBox
        Private WithEvents chkNoAllContacts As System.Windows.Forms.CheckBox
        Private WithEvents optSearch2 As System.Windows.Forms.RadioButton
        Private WithEvents optSearch1 As System.Windows.Forms.RadioButton
        Private WithEvents optSearch0 As System.Windows.Forms.RadioButton

        Private WithEvents Label6 As System.Windows.Forms.Label
        Private WithEvents Label7 As System.Windows.Forms.Label
        Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents TabPageStartup As System.Windows.Forms.TabPage
    Private WithEvents fraStartupFolders As System.Windows.Forms.GroupBox
        Private WithEvents optStartupFolder0 As System.Windows.Forms.RadioButton
        Private WithEvents optStartupFolder1 As System.Windows.Forms.RadioButton
        Private WithEvents optStartupFolder2 As System.Windows.Forms.RadioButton
   Private WithEvents tvStartupFolders As System.Windows.Forms.TreeView
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents chkSearchOnStartup As System.Windows.Forms.CheckBox
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents TabPageFolders As System.Windows.Forms.TabPage
    Private WithEvents tvFolders As System.Windows.Forms.TreeView
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents TabPageKeyFolders As System.Windows.Forms.TabPage
    Private WithEvents cmdKeyFolders As System.Windows.Forms.Button
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label

#End Region
End Class
End Namespace
