Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAccForm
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
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.chkCopyToLog = New System.Windows.Forms.CheckBox()
		Me.cmdEditRetAddr = New System.Windows.Forms.Button()
		Me.cmdCopyFormatToLog = New System.Windows.Forms.Button()
		Me.cmdEditSalesmanNames = New System.Windows.Forms.Button()
		Me.fraReturnAddress = New System.Windows.Forms.GroupBox()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.txtReturnAddress = New System.Windows.Forms.TextBox()
		Me.chkUseReturnAddress = New System.Windows.Forms.CheckBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.chkUsePostalReg = New System.Windows.Forms.CheckBox()
		Me.chkUseBarCode = New System.Windows.Forms.CheckBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.fraTrack = New System.Windows.Forms.GroupBox()
		Me.txtTrack = New System.Windows.Forms.TextBox()
		Me.chkLogTrack = New System.Windows.Forms.CheckBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdDone = New System.Windows.Forms.Button()
		Me.cboSalesmanName = New System.Windows.Forms.ComboBox()
		Me.cboDate = New System.Windows.Forms.ComboBox()
		Me.cboDocFormat = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lblContactName = New System.Windows.Forms.Label()
		Me.lblDate = New System.Windows.Forms.Label()
		Me.lblDocFormat = New System.Windows.Forms.Label()
		Me.fraReturnAddress.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.fraTrack.SuspendLayout()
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
		Me.chkCopyToLog.TabIndex = 24
		Me.chkCopyToLog.Text = "Copy to Track Log"
		Me.ToolTip1.SetToolTip(Me.chkCopyToLog, "Always copies the selected format name to the 'Document Tracking Log' section bel" &
        "ow")
		Me.chkCopyToLog.UseVisualStyleBackColor = True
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
		Me.cmdEditRetAddr.TabIndex = 11
		Me.cmdEditRetAddr.Text = "Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEditRetAddr, "Edit Your Return Address")
		Me.cmdEditRetAddr.UseVisualStyleBackColor = True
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
		Me.cmdCopyFormatToLog.TabIndex = 20
		Me.cmdCopyFormatToLog.Text = "Copy Format"
		Me.ToolTip1.SetToolTip(Me.cmdCopyFormatToLog, "Set the Log text to the Format Name (from step 1)")
		Me.cmdCopyFormatToLog.UseVisualStyleBackColor = True
		'
		'cmdEditSalesmanNames
		'
		Me.cmdEditSalesmanNames.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
		Me.cmdEditSalesmanNames.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
		Me.cmdEditSalesmanNames.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdEditSalesmanNames.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditSalesmanNames.Location = New System.Drawing.Point(296, 176)
		Me.cmdEditSalesmanNames.Name = "cmdEditSalesmanNames"
		Me.cmdEditSalesmanNames.Size = New System.Drawing.Size(41, 25)
		Me.cmdEditSalesmanNames.TabIndex = 7
		Me.cmdEditSalesmanNames.Text = "Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEditSalesmanNames, "Edit Your Return Address")
		Me.cmdEditSalesmanNames.UseVisualStyleBackColor = True
		'
		'fraReturnAddress
		'
		Me.fraReturnAddress.BackColor = System.Drawing.SystemColors.Control
		Me.fraReturnAddress.Controls.Add(Me.Panel1)
		Me.fraReturnAddress.Controls.Add(Me.chkUseReturnAddress)
		Me.fraReturnAddress.Controls.Add(Me.cmdEditRetAddr)
		Me.fraReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraReturnAddress.Location = New System.Drawing.Point(8, 208)
		Me.fraReturnAddress.Name = "fraReturnAddress"
		Me.fraReturnAddress.Padding = New System.Windows.Forms.Padding(0)
		Me.fraReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraReturnAddress.Size = New System.Drawing.Size(333, 121)
		Me.fraReturnAddress.TabIndex = 8
		Me.fraReturnAddress.TabStop = False
		Me.fraReturnAddress.Text = " &4 - Print your Return Address "
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.txtReturnAddress)
		Me.Panel1.Location = New System.Drawing.Point(40, 24)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(233, 89)
		Me.Panel1.TabIndex = 12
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
		Me.txtReturnAddress.TabIndex = 9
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
		Me.chkUseReturnAddress.TabIndex = 10
		Me.chkUseReturnAddress.UseVisualStyleBackColor = True
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.chkUsePostalReg)
		Me.Frame3.Controls.Add(Me.chkUseBarCode)
		Me.Frame3.Controls.Add(Me.Label2)
		Me.Frame3.Controls.Add(Me.Label3)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(352, 40)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(297, 161)
		Me.Frame3.TabIndex = 12
		Me.Frame3.TabStop = False
		Me.Frame3.Text = " &5 - Printing Format Options "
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
		Me.chkUsePostalReg.TabIndex = 13
		Me.chkUsePostalReg.Text = "per Postal Regulations"
		Me.chkUsePostalReg.UseVisualStyleBackColor = True
		'
		'chkUseBarCode
		'
		Me.chkUseBarCode.AutoSize = True
		Me.chkUseBarCode.BackColor = System.Drawing.SystemColors.Control
		Me.chkUseBarCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUseBarCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUseBarCode.Location = New System.Drawing.Point(24, 88)
		Me.chkUseBarCode.Name = "chkUseBarCode"
		Me.chkUseBarCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUseBarCode.Size = New System.Drawing.Size(120, 21)
		Me.chkUseBarCode.TabIndex = 15
		Me.chkUseBarCode.Text = "Postal Barcodes"
		Me.chkUseBarCode.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(41, 120)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(235, 17)
		Me.Label2.TabIndex = 16
		Me.Label2.Text = "(not included on all document formats)"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(41, 56)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(177, 17)
		Me.Label3.TabIndex = 14
		Me.Label3.Text = "(all caps and no punctuation)"
		'
		'fraTrack
		'
		Me.fraTrack.BackColor = System.Drawing.SystemColors.Control
		Me.fraTrack.Controls.Add(Me.txtTrack)
		Me.fraTrack.Controls.Add(Me.chkLogTrack)
		Me.fraTrack.Controls.Add(Me.cmdCopyFormatToLog)
		Me.fraTrack.Controls.Add(Me.Label6)
		Me.fraTrack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTrack.Location = New System.Drawing.Point(352, 208)
		Me.fraTrack.Name = "fraTrack"
		Me.fraTrack.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTrack.Size = New System.Drawing.Size(297, 121)
		Me.fraTrack.TabIndex = 17
		Me.fraTrack.TabStop = False
		Me.fraTrack.Text = " &6 - Document Tracking Log "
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
		Me.txtTrack.TabIndex = 19
		'
		'chkLogTrack
		'
		Me.chkLogTrack.AutoSize = True
		Me.chkLogTrack.BackColor = System.Drawing.SystemColors.Control
		Me.chkLogTrack.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLogTrack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLogTrack.Location = New System.Drawing.Point(24, 24)
		Me.chkLogTrack.Name = "chkLogTrack"
		Me.chkLogTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLogTrack.Size = New System.Drawing.Size(144, 21)
		Me.chkLogTrack.TabIndex = 18
		Me.chkLogTrack.Text = "Add Log Text below"
		Me.chkLogTrack.UseVisualStyleBackColor = True
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(40, 88)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(210, 17)
		Me.Label6.TabIndex = 21
		Me.Label6.Text = "(adds to the Contact's Activity Log)"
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
		Me.cmdCancel.TabIndex = 23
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
		Me.cmdDone.TabIndex = 22
		Me.cmdDone.TabStop = False
		Me.cmdDone.Text = "C&ontinue"
		Me.cmdDone.UseVisualStyleBackColor = True
		'
		'cboSalesmanName
		'
		Me.cboSalesmanName.BackColor = System.Drawing.SystemColors.Window
		Me.cboSalesmanName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSalesmanName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSalesmanName.Location = New System.Drawing.Point(8, 176)
		Me.cboSalesmanName.Name = "cboSalesmanName"
		Me.cboSalesmanName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSalesmanName.Size = New System.Drawing.Size(277, 25)
		Me.cboSalesmanName.TabIndex = 6
		'
		'cboDate
		'
		Me.cboDate.BackColor = System.Drawing.SystemColors.Window
		Me.cboDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDate.Location = New System.Drawing.Point(8, 120)
		Me.cboDate.Name = "cboDate"
		Me.cboDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDate.Size = New System.Drawing.Size(333, 25)
		Me.cboDate.TabIndex = 4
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
		Me.Label4.Size = New System.Drawing.Size(148, 17)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = "Select the Form Options"
		'
		'lblContactName
		'
		Me.lblContactName.AutoSize = True
		Me.lblContactName.BackColor = System.Drawing.Color.Transparent
		Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblContactName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblContactName.Location = New System.Drawing.Point(16, 152)
		Me.lblContactName.Name = "lblContactName"
		Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblContactName.Size = New System.Drawing.Size(216, 17)
		Me.lblContactName.TabIndex = 5
		Me.lblContactName.Text = " &3 - Name Field   (Salesperson, etc.)"
		'
		'lblDate
		'
		Me.lblDate.AutoSize = True
		Me.lblDate.BackColor = System.Drawing.Color.Transparent
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDate.Location = New System.Drawing.Point(16, 96)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate.Size = New System.Drawing.Size(59, 17)
		Me.lblDate.TabIndex = 3
		Me.lblDate.Text = " &2 - Date"
		'
		'lblDocFormat
		'
		Me.lblDocFormat.AutoSize = True
		Me.lblDocFormat.BackColor = System.Drawing.Color.Transparent
		Me.lblDocFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDocFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDocFormat.Location = New System.Drawing.Point(16, 40)
		Me.lblDocFormat.Name = "lblDocFormat"
		Me.lblDocFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDocFormat.Size = New System.Drawing.Size(160, 17)
		Me.lblDocFormat.TabIndex = 1
		Me.lblDocFormat.Text = " &1 - Business Form Format"
		'
		'frmAccForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(754, 338)
		Me.Controls.Add(Me.chkCopyToLog)
		Me.Controls.Add(Me.fraReturnAddress)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.fraTrack)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdDone)
		Me.Controls.Add(Me.cboSalesmanName)
		Me.Controls.Add(Me.cboDate)
		Me.Controls.Add(Me.cboDocFormat)
		Me.Controls.Add(Me.cmdEditSalesmanNames)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.lblContactName)
		Me.Controls.Add(Me.lblDate)
		Me.Controls.Add(Me.lblDocFormat)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(121, 42)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAccForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Form"
		Me.fraReturnAddress.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.fraTrack.ResumeLayout(False)
		Me.fraTrack.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Private ToolTip1 As System.Windows.Forms.ToolTip
	Private WithEvents chkCopyToLog As CheckBox
	Private WithEvents txtReturnAddress As TextBox
	Private WithEvents chkUseReturnAddress As CheckBox
	Private WithEvents cmdEditRetAddr As Button
	Private WithEvents fraReturnAddress As GroupBox
	Private WithEvents chkUsePostalReg As CheckBox
	Private WithEvents chkUseBarCode As CheckBox
	Private WithEvents Label2 As Label
	Private WithEvents Label3 As Label
	Private WithEvents Frame3 As GroupBox
	Private WithEvents txtTrack As TextBox
	Private WithEvents chkLogTrack As CheckBox
	Private WithEvents cmdCopyFormatToLog As Button
	Private WithEvents Label6 As Label
	Private WithEvents fraTrack As GroupBox
	Private WithEvents cmdCancel As Button
	Private WithEvents cmdDone As Button
	Private WithEvents cboSalesmanName As ComboBox
	Private WithEvents cboDate As ComboBox
	Private WithEvents cboDocFormat As ComboBox
	Private WithEvents cmdEditSalesmanNames As Button
	Private WithEvents Label4 As Label
	Private WithEvents lblContactName As Label
	Private WithEvents lblDate As Label
	Private WithEvents lblDocFormat As Label
    Private WithEvents Panel1 As Panel
End Class
End Namespace
