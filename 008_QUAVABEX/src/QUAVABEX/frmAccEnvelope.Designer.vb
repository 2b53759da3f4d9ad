Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccEnvelope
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkCopyToLog = New System.Windows.Forms.CheckBox()
        Me.cmdEditContactNames = New System.Windows.Forms.Button()
        Me.cmdCopyFormatToLog = New System.Windows.Forms.Button()
        Me.cmdEditRetAddr = New System.Windows.Forms.Button()
        Me.cmdEditNotations = New System.Windows.Forms.Button()
        Me.cmdEditEndorsements = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.cboContactName = New System.Windows.Forms.ComboBox()
        Me.TrackFrame = New System.Windows.Forms.GroupBox()
        Me.chkLogTrack = New System.Windows.Forms.CheckBox()
        Me.txtTrack = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkUseContactName = New System.Windows.Forms.CheckBox()
        Me.chkUseContactCompany = New System.Windows.Forms.CheckBox()
        Me.chkUseContactPosition = New System.Windows.Forms.CheckBox()
        Me.chkUseContactDept = New System.Windows.Forms.CheckBox()
        Me.fraReturnAddress = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtReturnAddress = New System.Windows.Forms.TextBox()
        Me.chkUseReturnAddress = New System.Windows.Forms.CheckBox()
        Me.txtSkip = New System.Windows.Forms.TextBox()
        Me.lblSkip = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkUsePostalReg = New System.Windows.Forms.CheckBox()
        Me.chkUseBarCode = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboEndorsement = New System.Windows.Forms.ComboBox()
        Me.cboNotation = New System.Windows.Forms.ComboBox()
        Me.cboDocFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblEndorsement = New System.Windows.Forms.Label()
        Me.lblNotation = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.TrackFrame.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraReturnAddress.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Frame3.SuspendLayout()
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
        Me.chkCopyToLog.TabIndex = 35
        Me.chkCopyToLog.Text = "Copy to Track Log"
        Me.ToolTip1.SetToolTip(Me.chkCopyToLog, "Always copies the selected format name to the 'Document Tracking Log' section bel" & _
        "ow")
        Me.chkCopyToLog.UseVisualStyleBackColor = True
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
        Me.cmdEditContactNames.TabIndex = 17
        Me.cmdEditContactNames.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditContactNames, "Edit Your Return Address")
        Me.cmdEditContactNames.UseVisualStyleBackColor = True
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
        Me.cmdCopyFormatToLog.TabIndex = 31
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
        Me.cmdEditRetAddr.TabIndex = 12
        Me.cmdEditRetAddr.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditRetAddr, "Edit Your Return Address")
        Me.cmdEditRetAddr.UseVisualStyleBackColor = True
        '
        'cmdEditNotations
        '
        Me.cmdEditNotations.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditNotations.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditNotations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditNotations.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditNotations.Location = New System.Drawing.Point(296, 120)
        Me.cmdEditNotations.Name = "cmdEditNotations"
        Me.cmdEditNotations.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditNotations.TabIndex = 5
        Me.cmdEditNotations.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditNotations, "Edit Your Return Address")
        Me.cmdEditNotations.UseVisualStyleBackColor = True
        '
        'cmdEditEndorsements
        '
        Me.cmdEditEndorsements.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdEditEndorsements.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdEditEndorsements.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditEndorsements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditEndorsements.Location = New System.Drawing.Point(296, 176)
        Me.cmdEditEndorsements.Name = "cmdEditEndorsements"
        Me.cmdEditEndorsements.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditEndorsements.TabIndex = 8
        Me.cmdEditEndorsements.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditEndorsements, "Edit Your Return Address")
        Me.cmdEditEndorsements.UseVisualStyleBackColor = True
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
        Me.cmdCancel.TabIndex = 34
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
        Me.cmdDone.TabIndex = 33
        Me.cmdDone.TabStop = False
        Me.cmdDone.Text = "C&ontinue"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cboContactName)
        Me.Frame4.Controls.Add(Me.cmdEditContactNames)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 368)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(333, 65)
        Me.Frame4.TabIndex = 15
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "&5 - Recipient Name Format"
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
        Me.cboContactName.TabIndex = 16
        '
        'TrackFrame
        '
        Me.TrackFrame.BackColor = System.Drawing.SystemColors.Control
        Me.TrackFrame.Controls.Add(Me.chkLogTrack)
        Me.TrackFrame.Controls.Add(Me.txtTrack)
        Me.TrackFrame.Controls.Add(Me.cmdCopyFormatToLog)
        Me.TrackFrame.Controls.Add(Me.Label6)
        Me.TrackFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackFrame.Location = New System.Drawing.Point(352, 304)
        Me.TrackFrame.Name = "TrackFrame"
        Me.TrackFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.TrackFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TrackFrame.Size = New System.Drawing.Size(297, 129)
        Me.TrackFrame.TabIndex = 28
        Me.TrackFrame.TabStop = False
        Me.TrackFrame.Text = " &8 - Document Tracking Log "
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
        Me.chkLogTrack.TabIndex = 29
        Me.chkLogTrack.Text = "Add Log Text below"
        Me.chkLogTrack.UseVisualStyleBackColor = True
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
        Me.txtTrack.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(38, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(210, 17)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "(adds to the Contact's Activity Log)"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkUseContactName)
        Me.Frame2.Controls.Add(Me.chkUseContactCompany)
        Me.Frame2.Controls.Add(Me.chkUseContactPosition)
        Me.Frame2.Controls.Add(Me.chkUseContactDept)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(352, 40)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(297, 97)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        Me.Frame2.Text = " &6 - Include in the Recipient Address "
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
        Me.chkUseContactName.TabIndex = 19
        Me.chkUseContactName.Text = "Name"
        Me.chkUseContactName.UseVisualStyleBackColor = True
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
        Me.chkUseContactCompany.TabIndex = 21
        Me.chkUseContactCompany.Text = "Company"
        Me.chkUseContactCompany.UseVisualStyleBackColor = True
        '
        'chkUseContactPosition
        '
        Me.chkUseContactPosition.AutoSize = True
        Me.chkUseContactPosition.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactPosition.Location = New System.Drawing.Point(24, 52)
        Me.chkUseContactPosition.Name = "chkUseContactPosition"
        Me.chkUseContactPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactPosition.Size = New System.Drawing.Size(73, 21)
        Me.chkUseContactPosition.TabIndex = 20
        Me.chkUseContactPosition.Text = "Position"
        Me.chkUseContactPosition.UseVisualStyleBackColor = True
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
        Me.chkUseContactDept.TabIndex = 22
        Me.chkUseContactDept.Text = "Department"
        Me.chkUseContactDept.UseVisualStyleBackColor = True
        '
        'fraReturnAddress
        '
        Me.fraReturnAddress.BackColor = System.Drawing.SystemColors.Control
        Me.fraReturnAddress.Controls.Add(Me.Panel1)
        Me.fraReturnAddress.Controls.Add(Me.chkUseReturnAddress)
        Me.fraReturnAddress.Controls.Add(Me.txtSkip)
        Me.fraReturnAddress.Controls.Add(Me.cmdEditRetAddr)
        Me.fraReturnAddress.Controls.Add(Me.lblSkip)
        Me.fraReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraReturnAddress.Location = New System.Drawing.Point(8, 208)
        Me.fraReturnAddress.Name = "fraReturnAddress"
        Me.fraReturnAddress.Padding = New System.Windows.Forms.Padding(0)
        Me.fraReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReturnAddress.Size = New System.Drawing.Size(333, 153)
        Me.fraReturnAddress.TabIndex = 9
        Me.fraReturnAddress.TabStop = False
        Me.fraReturnAddress.Text = " &4 - Print your Return Address "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtReturnAddress)
        Me.Panel1.Location = New System.Drawing.Point(40, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 89)
        Me.Panel1.TabIndex = 15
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
        Me.txtReturnAddress.TabIndex = 10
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
        Me.chkUseReturnAddress.TabIndex = 11
        Me.chkUseReturnAddress.UseVisualStyleBackColor = True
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
        Me.txtSkip.TabIndex = 14
        Me.txtSkip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSkip
        '
        Me.lblSkip.AutoSize = True
        Me.lblSkip.BackColor = System.Drawing.Color.Transparent
        Me.lblSkip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSkip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSkip.Location = New System.Drawing.Point(16, 123)
        Me.lblSkip.Name = "lblSkip"
        Me.lblSkip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSkip.Size = New System.Drawing.Size(255, 17)
        Me.lblSkip.TabIndex = 13
        Me.lblSkip.Text = "# of lines to skip when no Return Address:"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkUsePostalReg)
        Me.Frame3.Controls.Add(Me.chkUseBarCode)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(352, 144)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(297, 153)
        Me.Frame3.TabIndex = 23
        Me.Frame3.TabStop = False
        Me.Frame3.Text = " &7 - Printing Format Options "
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
        Me.chkUsePostalReg.TabIndex = 24
        Me.chkUsePostalReg.Text = "per Postal Regulations"
        Me.chkUsePostalReg.UseVisualStyleBackColor = True
        '
        'chkUseBarCode
        '
        Me.chkUseBarCode.AutoSize = True
        Me.chkUseBarCode.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseBarCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseBarCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseBarCode.Location = New System.Drawing.Point(24, 80)
        Me.chkUseBarCode.Name = "chkUseBarCode"
        Me.chkUseBarCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseBarCode.Size = New System.Drawing.Size(120, 21)
        Me.chkUseBarCode.TabIndex = 26
        Me.chkUseBarCode.Text = "Postal Barcodes"
        Me.chkUseBarCode.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(235, 17)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "(not included on all document formats)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(177, 17)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "(all caps and no punctuation)"
        '
        'cboEndorsement
        '
        Me.cboEndorsement.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndorsement.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndorsement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndorsement.Location = New System.Drawing.Point(8, 176)
        Me.cboEndorsement.Name = "cboEndorsement"
        Me.cboEndorsement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndorsement.Size = New System.Drawing.Size(277, 25)
        Me.cboEndorsement.Sorted = True
        Me.cboEndorsement.TabIndex = 7
        '
        'cboNotation
        '
        Me.cboNotation.BackColor = System.Drawing.SystemColors.Window
        Me.cboNotation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNotation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNotation.Location = New System.Drawing.Point(8, 120)
        Me.cboNotation.Name = "cboNotation"
        Me.cboNotation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNotation.Size = New System.Drawing.Size(277, 25)
        Me.cboNotation.Sorted = True
        Me.cboNotation.TabIndex = 4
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(171, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Select the Envelope Options"
        '
        'lblEndorsement
        '
        Me.lblEndorsement.AutoSize = True
        Me.lblEndorsement.BackColor = System.Drawing.Color.Transparent
        Me.lblEndorsement.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndorsement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEndorsement.Location = New System.Drawing.Point(16, 152)
        Me.lblEndorsement.Name = "lblEndorsement"
        Me.lblEndorsement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndorsement.Size = New System.Drawing.Size(150, 17)
        Me.lblEndorsement.TabIndex = 6
        Me.lblEndorsement.Text = " &3 - Mailer Endorsement"
        '
        'lblNotation
        '
        Me.lblNotation.AutoSize = True
        Me.lblNotation.BackColor = System.Drawing.Color.Transparent
        Me.lblNotation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNotation.Location = New System.Drawing.Point(16, 96)
        Me.lblNotation.Name = "lblNotation"
        Me.lblNotation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotation.Size = New System.Drawing.Size(128, 17)
        Me.lblNotation.TabIndex = 3
        Me.lblNotation.Text = " &2 - Special Notation"
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFormat.Location = New System.Drawing.Point(16, 40)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormat.Size = New System.Drawing.Size(130, 17)
        Me.lblFormat.TabIndex = 1
        Me.lblFormat.Text = " &1 - Envelope Format"
        '
        'frmAccEnvelope
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(754, 442)
        Me.Controls.Add(Me.chkCopyToLog)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.TrackFrame)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.fraReturnAddress)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cboEndorsement)
        Me.Controls.Add(Me.cboNotation)
        Me.Controls.Add(Me.cboDocFormat)
        Me.Controls.Add(Me.cmdEditNotations)
        Me.Controls.Add(Me.cmdEditEndorsements)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblEndorsement)
        Me.Controls.Add(Me.lblNotation)
        Me.Controls.Add(Me.lblFormat)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(90, 33)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccEnvelope"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Envelope"
        Me.Frame4.ResumeLayout(False)
        Me.TrackFrame.ResumeLayout(False)
        Me.TrackFrame.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.fraReturnAddress.ResumeLayout(False)
        Me.fraReturnAddress.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents chkCopyToLog As System.Windows.Forms.CheckBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdDone As System.Windows.Forms.Button
    Private WithEvents cboContactName As System.Windows.Forms.ComboBox
    Private WithEvents cmdEditContactNames As System.Windows.Forms.Button
    Private WithEvents Frame4 As System.Windows.Forms.GroupBox
    Private WithEvents chkLogTrack As System.Windows.Forms.CheckBox
    Private WithEvents txtTrack As System.Windows.Forms.TextBox
    Private WithEvents cmdCopyFormatToLog As System.Windows.Forms.Button
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents TrackFrame As System.Windows.Forms.GroupBox
    Private WithEvents chkUseContactName As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactCompany As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactPosition As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactDept As System.Windows.Forms.CheckBox
    Private WithEvents Frame2 As System.Windows.Forms.GroupBox
    Private WithEvents txtReturnAddress As System.Windows.Forms.TextBox
    Private WithEvents chkUseReturnAddress As System.Windows.Forms.CheckBox
    Private WithEvents txtSkip As System.Windows.Forms.TextBox
    Private WithEvents cmdEditRetAddr As System.Windows.Forms.Button
    Private WithEvents lblSkip As System.Windows.Forms.Label
    Private WithEvents fraReturnAddress As System.Windows.Forms.GroupBox
    Private WithEvents chkUsePostalReg As System.Windows.Forms.CheckBox
    Private WithEvents chkUseBarCode As System.Windows.Forms.CheckBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Frame3 As System.Windows.Forms.GroupBox
    Private WithEvents cboEndorsement As System.Windows.Forms.ComboBox
    Private WithEvents cboNotation As System.Windows.Forms.ComboBox
    Private WithEvents cboDocFormat As System.Windows.Forms.ComboBox
    Private WithEvents cmdEditNotations As System.Windows.Forms.Button
    Private WithEvents cmdEditEndorsements As System.Windows.Forms.Button
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents lblEndorsement As System.Windows.Forms.Label
    Private WithEvents lblNotation As System.Windows.Forms.Label
    Private WithEvents lblFormat As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
