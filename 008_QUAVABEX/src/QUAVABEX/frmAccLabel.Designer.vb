Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccLabel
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
	Private ToolTip1 As System.Windows.Forms.ToolTip
	Private WithEvents chkCopyToLog As System.Windows.Forms.CheckBox
	Private WithEvents txtTrack As System.Windows.Forms.TextBox
	Private WithEvents chkLogTrack As System.Windows.Forms.CheckBox
	Private WithEvents cmdCopyFormatToLog As System.Windows.Forms.Button
	Private WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents fraTrack As System.Windows.Forms.GroupBox
	Private WithEvents txtSkip As System.Windows.Forms.TextBox
	Private WithEvents chkUseReturnAddress As System.Windows.Forms.CheckBox
	Private WithEvents txtReturnAddress As System.Windows.Forms.TextBox
	Private WithEvents cmdEditRetAddr As System.Windows.Forms.Button
	Private WithEvents lblSkip As System.Windows.Forms.Label
	Private WithEvents fraReturnAddress As System.Windows.Forms.GroupBox
	Private WithEvents txtCopyCount As System.Windows.Forms.TextBox
	Private WithEvents chkUseEconomize As System.Windows.Forms.CheckBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdDone As System.Windows.Forms.Button
	Private WithEvents picLabelSheet As System.Windows.Forms.PictureBox
	Private WithEvents cboContactName As System.Windows.Forms.ComboBox
	Private WithEvents cmdEditContactNames As System.Windows.Forms.Button
	Private WithEvents Frame4 As System.Windows.Forms.GroupBox
	Private WithEvents chkUseBarcode As System.Windows.Forms.CheckBox
	Private WithEvents chkUsePostalReg As System.Windows.Forms.CheckBox
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Frame3 As System.Windows.Forms.GroupBox
	Private WithEvents chkUseContactDept As System.Windows.Forms.CheckBox
	Private WithEvents chkUseContactPosition As System.Windows.Forms.CheckBox
	Private WithEvents chkUseContactCompany As System.Windows.Forms.CheckBox
	Private WithEvents chkUseContactName As System.Windows.Forms.CheckBox
	Private WithEvents Frame2 As System.Windows.Forms.GroupBox
	Private WithEvents cboDocFormat As System.Windows.Forms.ComboBox
	Private WithEvents lblCopies As System.Windows.Forms.Label
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents lblRow As System.Windows.Forms.Label
	Private WithEvents lblColumn As System.Windows.Forms.Label
	Private WithEvents lblLabelSheet As System.Windows.Forms.Label
	Private WithEvents lblDocFormat As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.chkCopyToLog = New System.Windows.Forms.CheckBox()
		Me.cmdCopyFormatToLog = New System.Windows.Forms.Button()
		Me.cmdEditRetAddr = New System.Windows.Forms.Button()
		Me.cmdEditContactNames = New System.Windows.Forms.Button()
		Me.fraTrack = New System.Windows.Forms.GroupBox()
		Me.txtTrack = New System.Windows.Forms.TextBox()
		Me.chkLogTrack = New System.Windows.Forms.CheckBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.fraReturnAddress = New System.Windows.Forms.GroupBox()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.txtReturnAddress = New System.Windows.Forms.TextBox()
		Me.txtSkip = New System.Windows.Forms.TextBox()
		Me.chkUseReturnAddress = New System.Windows.Forms.CheckBox()
		Me.lblSkip = New System.Windows.Forms.Label()
		Me.txtCopyCount = New System.Windows.Forms.TextBox()
		Me.chkUseEconomize = New System.Windows.Forms.CheckBox()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdDone = New System.Windows.Forms.Button()
		Me.picLabelSheet = New System.Windows.Forms.PictureBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.cboContactName = New System.Windows.Forms.ComboBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.chkUseBarcode = New System.Windows.Forms.CheckBox()
		Me.chkUsePostalReg = New System.Windows.Forms.CheckBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.chkUseContactDept = New System.Windows.Forms.CheckBox()
		Me.chkUseContactPosition = New System.Windows.Forms.CheckBox()
		Me.chkUseContactCompany = New System.Windows.Forms.CheckBox()
		Me.chkUseContactName = New System.Windows.Forms.CheckBox()
		Me.cboDocFormat = New System.Windows.Forms.ComboBox()
		Me.lblCopies = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lblRow = New System.Windows.Forms.Label()
		Me.lblColumn = New System.Windows.Forms.Label()
		Me.lblLabelSheet = New System.Windows.Forms.Label()
		Me.lblDocFormat = New System.Windows.Forms.Label()
		Me.fraTrack.SuspendLayout()
		Me.fraReturnAddress.SuspendLayout()
		Me.Panel1.SuspendLayout()
		CType(Me.picLabelSheet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkCopyToLog
		'
		Me.chkCopyToLog.AutoSize = True
		Me.chkCopyToLog.BackColor = System.Drawing.SystemColors.Control
		Me.chkCopyToLog.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCopyToLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCopyToLog.Location = New System.Drawing.Point(192, 40)
		Me.chkCopyToLog.Name = "chkCopyToLog"
		Me.chkCopyToLog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCopyToLog.Size = New System.Drawing.Size(134, 21)
		Me.chkCopyToLog.TabIndex = 36
		Me.chkCopyToLog.Text = "Copy to Track Log"
		Me.ToolTip1.SetToolTip(Me.chkCopyToLog, "Always copies the selected format name to the 'Document Tracking Log' section below")
		Me.chkCopyToLog.UseVisualStyleBackColor = True
		'
		'cmdCopyFormatToLog
		'
		Me.cmdCopyFormatToLog.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
		Me.cmdCopyFormatToLog.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
		Me.cmdCopyFormatToLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdCopyFormatToLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopyFormatToLog.Location = New System.Drawing.Point(181, 29)
		Me.cmdCopyFormatToLog.Name = "cmdCopyFormatToLog"
		Me.cmdCopyFormatToLog.Size = New System.Drawing.Size(100, 26)
		Me.cmdCopyFormatToLog.TabIndex = 32
		Me.cmdCopyFormatToLog.Text = "Copy Format"
		Me.ToolTip1.SetToolTip(Me.cmdCopyFormatToLog, "Set the Log text to the Format Name (from step 1)")
		Me.cmdCopyFormatToLog.UseVisualStyleBackColor = True
		'
		'cmdEditRetAddr
		'
		Me.cmdEditRetAddr.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
		Me.cmdEditRetAddr.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
		Me.cmdEditRetAddr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdEditRetAddr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditRetAddr.Location = New System.Drawing.Point(280, 24)
		Me.cmdEditRetAddr.Name = "cmdEditRetAddr"
		Me.cmdEditRetAddr.Size = New System.Drawing.Size(41, 25)
		Me.cmdEditRetAddr.TabIndex = 6
		Me.cmdEditRetAddr.Text = "Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEditRetAddr, "Edit Your Return Address")
		Me.cmdEditRetAddr.UseVisualStyleBackColor = True
		'
		'cmdEditContactNames
		'
		Me.cmdEditContactNames.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
		Me.cmdEditContactNames.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
		Me.cmdEditContactNames.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdEditContactNames.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditContactNames.Location = New System.Drawing.Point(280, 24)
		Me.cmdEditContactNames.Name = "cmdEditContactNames"
		Me.cmdEditContactNames.Size = New System.Drawing.Size(41, 25)
		Me.cmdEditContactNames.TabIndex = 11
		Me.cmdEditContactNames.Text = "Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEditContactNames, "Edit Your Return Address")
		Me.cmdEditContactNames.UseVisualStyleBackColor = True
		'
		'fraTrack
		'
		Me.fraTrack.BackColor = System.Drawing.SystemColors.Control
		Me.fraTrack.Controls.Add(Me.txtTrack)
		Me.fraTrack.Controls.Add(Me.chkLogTrack)
		Me.fraTrack.Controls.Add(Me.cmdCopyFormatToLog)
		Me.fraTrack.Controls.Add(Me.Label6)
		Me.fraTrack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTrack.Location = New System.Drawing.Point(352, 424)
		Me.fraTrack.Name = "fraTrack"
		Me.fraTrack.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTrack.Size = New System.Drawing.Size(297, 113)
		Me.fraTrack.TabIndex = 29
		Me.fraTrack.TabStop = False
		Me.fraTrack.Text = " &7 - Document Tracking Log "
		'
		'txtTrack
		'
		Me.txtTrack.AcceptsReturn = True
		Me.txtTrack.BackColor = System.Drawing.SystemColors.Window
		Me.txtTrack.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrack.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTrack.Location = New System.Drawing.Point(16, 56)
		Me.txtTrack.MaxLength = 0
		Me.txtTrack.Name = "txtTrack"
		Me.txtTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrack.Size = New System.Drawing.Size(265, 25)
		Me.txtTrack.TabIndex = 31
		'
		'chkLogTrack
		'
		Me.chkLogTrack.AutoSize = True
		Me.chkLogTrack.BackColor = System.Drawing.SystemColors.Control
		Me.chkLogTrack.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLogTrack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLogTrack.Location = New System.Drawing.Point(16, 24)
		Me.chkLogTrack.Name = "chkLogTrack"
		Me.chkLogTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLogTrack.Size = New System.Drawing.Size(144, 21)
		Me.chkLogTrack.TabIndex = 30
		Me.chkLogTrack.Text = "Add Log Text below"
		Me.chkLogTrack.UseVisualStyleBackColor = True
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(36, 88)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(210, 17)
		Me.Label6.TabIndex = 33
		Me.Label6.Text = "(adds to the Contact's Activity Log)"
		'
		'fraReturnAddress
		'
		Me.fraReturnAddress.BackColor = System.Drawing.SystemColors.Control
		Me.fraReturnAddress.Controls.Add(Me.Panel1)
		Me.fraReturnAddress.Controls.Add(Me.txtSkip)
		Me.fraReturnAddress.Controls.Add(Me.chkUseReturnAddress)
		Me.fraReturnAddress.Controls.Add(Me.cmdEditRetAddr)
		Me.fraReturnAddress.Controls.Add(Me.lblSkip)
		Me.fraReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraReturnAddress.Location = New System.Drawing.Point(8, 96)
		Me.fraReturnAddress.Name = "fraReturnAddress"
		Me.fraReturnAddress.Padding = New System.Windows.Forms.Padding(0)
		Me.fraReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraReturnAddress.Size = New System.Drawing.Size(333, 153)
		Me.fraReturnAddress.TabIndex = 3
		Me.fraReturnAddress.TabStop = False
		Me.fraReturnAddress.Text = " &2 - Print your Return Address (if label supports it) "
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.txtReturnAddress)
		Me.Panel1.Location = New System.Drawing.Point(40, 24)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(233, 89)
		Me.Panel1.TabIndex = 9
		'
		'txtReturnAddress
		'
		Me.txtReturnAddress.AcceptsReturn = True
		Me.txtReturnAddress.BackColor = System.Drawing.SystemColors.Window
		Me.txtReturnAddress.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReturnAddress.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtReturnAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReturnAddress.Location = New System.Drawing.Point(0, 0)
		Me.txtReturnAddress.MaxLength = 0
		Me.txtReturnAddress.Multiline = True
		Me.txtReturnAddress.Name = "txtReturnAddress"
		Me.txtReturnAddress.ReadOnly = True
		Me.txtReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReturnAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtReturnAddress.Size = New System.Drawing.Size(233, 89)
		Me.txtReturnAddress.TabIndex = 4
		'
		'txtSkip
		'
		Me.txtSkip.AcceptsReturn = True
		Me.txtSkip.BackColor = System.Drawing.SystemColors.Window
		Me.txtSkip.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSkip.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSkip.Location = New System.Drawing.Point(280, 120)
		Me.txtSkip.MaxLength = 3
		Me.txtSkip.Name = "txtSkip"
		Me.txtSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSkip.Size = New System.Drawing.Size(41, 25)
		Me.txtSkip.TabIndex = 8
		Me.txtSkip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkUseReturnAddress
		'
		Me.chkUseReturnAddress.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseReturnAddress.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseReturnAddress.Location = New System.Drawing.Point(16, 24)
		Me.chkUseReturnAddress.Name = "chkUseReturnAddress"
		Me.chkUseReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseReturnAddress.Size = New System.Drawing.Size(17, 17)
		Me.chkUseReturnAddress.TabIndex = 5
		Me.chkUseReturnAddress.UseVisualStyleBackColor = True
		'
		'lblSkip
		'
		Me.lblSkip.AutoSize = True
		Me.lblSkip.BackColor = System.Drawing.Color.Transparent
		Me.lblSkip.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSkip.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSkip.Location = New System.Drawing.Point(13, 123)
		Me.lblSkip.Name = "lblSkip"
		Me.lblSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSkip.Size = New System.Drawing.Size(255, 17)
		Me.lblSkip.TabIndex = 7
		Me.lblSkip.Text = "# of lines to skip when no Return Address:"
		'
		'txtCopyCount
		'
		Me.txtCopyCount.AcceptsReturn = True
		Me.txtCopyCount.BackColor = System.Drawing.SystemColors.Window
		Me.txtCopyCount.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCopyCount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCopyCount.Location = New System.Drawing.Point(424, 344)
		Me.txtCopyCount.MaxLength = 3
		Me.txtCopyCount.Name = "txtCopyCount"
		Me.txtCopyCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCopyCount.Size = New System.Drawing.Size(49, 25)
		Me.txtCopyCount.TabIndex = 27
		Me.txtCopyCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'chkUseEconomize
		'
		Me.chkUseEconomize.AutoSize = True
		Me.chkUseEconomize.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseEconomize.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseEconomize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseEconomize.Location = New System.Drawing.Point(496, 347)
		Me.chkUseEconomize.Name = "chkUseEconomize"
		Me.chkUseEconomize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseEconomize.Size = New System.Drawing.Size(131, 21)
		Me.chkUseEconomize.TabIndex = 28
		Me.chkUseEconomize.Text = "Economize Labels"
		Me.chkUseEconomize.UseVisualStyleBackColor = True
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(664, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 35
		Me.cmdCancel.TabStop = False
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdDone
		'
		Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDone.Location = New System.Drawing.Point(664, 8)
		Me.cmdDone.Name = "cmdDone"
		Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDone.Size = New System.Drawing.Size(81, 33)
		Me.cmdDone.TabIndex = 34
		Me.cmdDone.TabStop = False
		Me.cmdDone.Text = "C&ontinue"
		Me.cmdDone.UseVisualStyleBackColor = True
		'
		'picLabelSheet
		'
		Me.picLabelSheet.BackColor = System.Drawing.Color.White
		Me.picLabelSheet.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLabelSheet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picLabelSheet.Location = New System.Drawing.Point(360, 64)
		Me.picLabelSheet.Name = "picLabelSheet"
		Me.picLabelSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLabelSheet.Size = New System.Drawing.Size(204, 264)
		Me.picLabelSheet.TabIndex = 25
		Me.picLabelSheet.TabStop = False
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.cboContactName)
		Me.Frame4.Controls.Add(Me.cmdEditContactNames)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(8, 256)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(333, 65)
		Me.Frame4.TabIndex = 9
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "&3 - Recipient Name Format"
		'
		'cboContactName
		'
		Me.cboContactName.BackColor = System.Drawing.SystemColors.Window
		Me.cboContactName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboContactName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboContactName.Location = New System.Drawing.Point(16, 24)
		Me.cboContactName.Name = "cboContactName"
		Me.cboContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboContactName.Size = New System.Drawing.Size(257, 25)
		Me.cboContactName.TabIndex = 10
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.chkUseBarcode)
		Me.Frame3.Controls.Add(Me.chkUsePostalReg)
		Me.Frame3.Controls.Add(Me.Label2)
		Me.Frame3.Controls.Add(Me.Label3)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(8, 424)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(333, 113)
		Me.Frame3.TabIndex = 17
		Me.Frame3.TabStop = False
		Me.Frame3.Text = " &5 - Printing Format Options "
		'
		'chkUseBarcode
		'
		Me.chkUseBarcode.AutoSize = True
		Me.chkUseBarcode.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseBarcode.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseBarcode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseBarcode.Location = New System.Drawing.Point(24, 68)
		Me.chkUseBarcode.Name = "chkUseBarcode"
		Me.chkUseBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseBarcode.Size = New System.Drawing.Size(120, 21)
		Me.chkUseBarcode.TabIndex = 20
		Me.chkUseBarcode.Text = "Postal Barcodes"
		Me.chkUseBarcode.UseVisualStyleBackColor = True
		'
		'chkUsePostalReg
		'
		Me.chkUsePostalReg.AutoSize = True
		Me.chkUsePostalReg.BackColor = System.Drawing.SystemColors.Control
		Me.chkUsePostalReg.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUsePostalReg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUsePostalReg.Location = New System.Drawing.Point(24, 24)
		Me.chkUsePostalReg.Name = "chkUsePostalReg"
		Me.chkUsePostalReg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUsePostalReg.Size = New System.Drawing.Size(158, 21)
		Me.chkUsePostalReg.TabIndex = 18
		Me.chkUsePostalReg.Text = "per Postal Regulations"
		Me.chkUsePostalReg.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(43, 91)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(235, 17)
		Me.Label2.TabIndex = 21
		Me.Label2.Text = "(not included on all document formats)"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(41, 48)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(177, 17)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "(all caps and no punctuation)"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.chkUseContactDept)
		Me.Frame2.Controls.Add(Me.chkUseContactPosition)
		Me.Frame2.Controls.Add(Me.chkUseContactCompany)
		Me.Frame2.Controls.Add(Me.chkUseContactName)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 328)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(333, 89)
		Me.Frame2.TabIndex = 12
		Me.Frame2.TabStop = False
		Me.Frame2.Text = " &4 - Include in the Contact Address "
		'
		'chkUseContactDept
		'
		Me.chkUseContactDept.AutoSize = True
		Me.chkUseContactDept.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseContactDept.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseContactDept.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseContactDept.Location = New System.Drawing.Point(128, 52)
		Me.chkUseContactDept.Name = "chkUseContactDept"
		Me.chkUseContactDept.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseContactDept.Size = New System.Drawing.Size(96, 21)
		Me.chkUseContactDept.TabIndex = 16
		Me.chkUseContactDept.Text = "Department"
		Me.chkUseContactDept.UseVisualStyleBackColor = True
		'
		'chkUseContactPosition
		'
		Me.chkUseContactPosition.AutoSize = True
		Me.chkUseContactPosition.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseContactPosition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseContactPosition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseContactPosition.Location = New System.Drawing.Point(24, 54)
		Me.chkUseContactPosition.Name = "chkUseContactPosition"
		Me.chkUseContactPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseContactPosition.Size = New System.Drawing.Size(73, 21)
		Me.chkUseContactPosition.TabIndex = 14
		Me.chkUseContactPosition.Text = "Position"
		Me.chkUseContactPosition.UseVisualStyleBackColor = True
		'
		'chkUseContactCompany
		'
		Me.chkUseContactCompany.AutoSize = True
		Me.chkUseContactCompany.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseContactCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseContactCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseContactCompany.Location = New System.Drawing.Point(128, 24)
		Me.chkUseContactCompany.Name = "chkUseContactCompany"
		Me.chkUseContactCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseContactCompany.Size = New System.Drawing.Size(82, 21)
		Me.chkUseContactCompany.TabIndex = 15
		Me.chkUseContactCompany.Text = "Company"
		Me.chkUseContactCompany.UseVisualStyleBackColor = True
		'
		'chkUseContactName
		'
		Me.chkUseContactName.AutoSize = True
		Me.chkUseContactName.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseContactName.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseContactName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseContactName.Location = New System.Drawing.Point(24, 24)
		Me.chkUseContactName.Name = "chkUseContactName"
		Me.chkUseContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseContactName.Size = New System.Drawing.Size(62, 21)
		Me.chkUseContactName.TabIndex = 13
		Me.chkUseContactName.Text = "Name"
		Me.chkUseContactName.UseVisualStyleBackColor = True
		'
		'cboDocFormat
		'
		Me.cboDocFormat.BackColor = System.Drawing.SystemColors.Window
		Me.cboDocFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDocFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDocFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDocFormat.Location = New System.Drawing.Point(8, 64)
		Me.cboDocFormat.Name = "cboDocFormat"
		Me.cboDocFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDocFormat.Size = New System.Drawing.Size(333, 25)
		Me.cboDocFormat.Sorted = True
		Me.cboDocFormat.TabIndex = 2
		'
		'lblCopies
		'
		Me.lblCopies.AutoSize = True
		Me.lblCopies.BackColor = System.Drawing.SystemColors.Control
		Me.lblCopies.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopies.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCopies.Location = New System.Drawing.Point(362, 349)
		Me.lblCopies.Name = "lblCopies"
		Me.lblCopies.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopies.Size = New System.Drawing.Size(51, 17)
		Me.lblCopies.TabIndex = 26
		Me.lblCopies.Text = "Copies:"
		Me.lblCopies.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 8)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(149, 17)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = "Select the Label Options"
		'
		'lblRow
		'
		Me.lblRow.AutoSize = True
		Me.lblRow.BackColor = System.Drawing.Color.Transparent
		Me.lblRow.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblRow.Location = New System.Drawing.Point(584, 116)
		Me.lblRow.Name = "lblRow"
		Me.lblRow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRow.Size = New System.Drawing.Size(37, 17)
		Me.lblRow.TabIndex = 24
		Me.lblRow.Text = "Row "
		'
		'lblColumn
		'
		Me.lblColumn.AutoSize = True
		Me.lblColumn.BackColor = System.Drawing.Color.Transparent
		Me.lblColumn.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblColumn.Location = New System.Drawing.Point(584, 88)
		Me.lblColumn.Name = "lblColumn"
		Me.lblColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumn.Size = New System.Drawing.Size(56, 17)
		Me.lblColumn.TabIndex = 23
		Me.lblColumn.Text = "Column "
		'
		'lblLabelSheet
		'
		Me.lblLabelSheet.AutoSize = True
		Me.lblLabelSheet.BackColor = System.Drawing.Color.Transparent
		Me.lblLabelSheet.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLabelSheet.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblLabelSheet.Location = New System.Drawing.Point(360, 40)
		Me.lblLabelSheet.Name = "lblLabelSheet"
		Me.lblLabelSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLabelSheet.Size = New System.Drawing.Size(113, 17)
		Me.lblLabelSheet.TabIndex = 22
		Me.lblLabelSheet.Text = " &6 - Label Position"
		'
		'lblDocFormat
		'
		Me.lblDocFormat.AutoSize = True
		Me.lblDocFormat.BackColor = System.Drawing.Color.Transparent
		Me.lblDocFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDocFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDocFormat.Location = New System.Drawing.Point(8, 40)
		Me.lblDocFormat.Name = "lblDocFormat"
		Me.lblDocFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDocFormat.Size = New System.Drawing.Size(108, 17)
		Me.lblDocFormat.TabIndex = 1
		Me.lblDocFormat.Text = " &1 - Label Format"
		'
		'frmAccLabel
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(754, 546)
		Me.Controls.Add(Me.chkCopyToLog)
		Me.Controls.Add(Me.fraTrack)
		Me.Controls.Add(Me.fraReturnAddress)
		Me.Controls.Add(Me.txtCopyCount)
		Me.Controls.Add(Me.chkUseEconomize)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdDone)
		Me.Controls.Add(Me.picLabelSheet)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.cboDocFormat)
		Me.Controls.Add(Me.lblCopies)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.lblRow)
		Me.Controls.Add(Me.lblColumn)
		Me.Controls.Add(Me.lblLabelSheet)
		Me.Controls.Add(Me.lblDocFormat)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(33, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAccLabel"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Label"
		Me.fraTrack.ResumeLayout(False)
		Me.fraTrack.PerformLayout()
		Me.fraReturnAddress.ResumeLayout(False)
		Me.fraReturnAddress.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		CType(Me.picLabelSheet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame4.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
End Namespace
