Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccReport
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
        Me.cmdCopyFormatToLog = New System.Windows.Forms.Button()
        Me.cmdEditContactNames = New System.Windows.Forms.Button()
        Me.fraTrack = New System.Windows.Forms.GroupBox()
        Me.chkLogTrack = New System.Windows.Forms.CheckBox()
        Me.txtTrack = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkUseUpperName = New System.Windows.Forms.CheckBox()
        Me.cboContactName = New System.Windows.Forms.ComboBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.chkUseContactName = New System.Windows.Forms.CheckBox()
        Me.chkUseContactCompany = New System.Windows.Forms.CheckBox()
        Me.chkUseContactPosition = New System.Windows.Forms.CheckBox()
        Me.chkUseContactDept = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.spinAddressCount = New System.Windows.Forms.NumericUpDown()
        Me.spinPhoneCount = New System.Windows.Forms.NumericUpDown()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.cboDocFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lab = New System.Windows.Forms.Label()
        Me.fraTrack.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.spinAddressCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinPhoneCount, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.chkCopyToLog.TabIndex = 26
        Me.chkCopyToLog.Text = "Copy to Track Log"
        Me.ToolTip1.SetToolTip(Me.chkCopyToLog, "Always copies the selected format name to the 'Document Tracking Log' section bel" &
        "ow")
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
        Me.cmdCopyFormatToLog.TabIndex = 22
        Me.cmdCopyFormatToLog.Text = "Copy Format"
        Me.ToolTip1.SetToolTip(Me.cmdCopyFormatToLog, "Set the Log text to the Format Name (from step 1)")
        Me.cmdCopyFormatToLog.UseVisualStyleBackColor = True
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
        Me.cmdEditContactNames.TabIndex = 5
        Me.cmdEditContactNames.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdEditContactNames, "Edit Your Return Address")
        Me.cmdEditContactNames.UseVisualStyleBackColor = True
        '
        'fraTrack
        '
        Me.fraTrack.BackColor = System.Drawing.SystemColors.Control
        Me.fraTrack.Controls.Add(Me.chkLogTrack)
        Me.fraTrack.Controls.Add(Me.txtTrack)
        Me.fraTrack.Controls.Add(Me.cmdCopyFormatToLog)
        Me.fraTrack.Controls.Add(Me.Label6)
        Me.fraTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTrack.Location = New System.Drawing.Point(352, 144)
        Me.fraTrack.Name = "fraTrack"
        Me.fraTrack.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTrack.Size = New System.Drawing.Size(297, 113)
        Me.fraTrack.TabIndex = 19
        Me.fraTrack.TabStop = False
        Me.fraTrack.Text = " &5 - Document Tracking Log "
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
        Me.chkLogTrack.TabIndex = 20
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
        Me.txtTrack.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(37, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(210, 17)
        Me.Label6.TabIndex = 23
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
        Me.cmdCancel.TabIndex = 25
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
        Me.cmdDone.TabIndex = 24
        Me.cmdDone.TabStop = False
        Me.cmdDone.Text = "C&ontinue"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkUseUpperName)
        Me.Frame3.Controls.Add(Me.cboContactName)
        Me.Frame3.Controls.Add(Me.cmdEditContactNames)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 96)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(333, 89)
        Me.Frame3.TabIndex = 3
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "&2 - Contact Name Format"
        '
        'chkUseUpperName
        '
        Me.chkUseUpperName.AutoSize = True
        Me.chkUseUpperName.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseUpperName.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseUpperName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseUpperName.Location = New System.Drawing.Point(24, 54)
        Me.chkUseUpperName.Name = "chkUseUpperName"
        Me.chkUseUpperName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseUpperName.Size = New System.Drawing.Size(182, 21)
        Me.chkUseUpperName.TabIndex = 6
        Me.chkUseUpperName.Text = "Use Upper Case for Name"
        Me.chkUseUpperName.UseVisualStyleBackColor = True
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
        Me.cboContactName.TabIndex = 4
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
        Me.Frame2.TabIndex = 14
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "&4 - Include in the Contact Address"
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
        Me.chkUseContactName.TabIndex = 15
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
        Me.chkUseContactCompany.TabIndex = 17
        Me.chkUseContactCompany.Text = "Company"
        Me.chkUseContactCompany.UseVisualStyleBackColor = True
        '
        'chkUseContactPosition
        '
        Me.chkUseContactPosition.AutoSize = True
        Me.chkUseContactPosition.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactPosition.Location = New System.Drawing.Point(24, 55)
        Me.chkUseContactPosition.Name = "chkUseContactPosition"
        Me.chkUseContactPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactPosition.Size = New System.Drawing.Size(73, 21)
        Me.chkUseContactPosition.TabIndex = 16
        Me.chkUseContactPosition.Text = "Position"
        Me.chkUseContactPosition.UseVisualStyleBackColor = True
        '
        'chkUseContactDept
        '
        Me.chkUseContactDept.AutoSize = True
        Me.chkUseContactDept.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactDept.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactDept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactDept.Location = New System.Drawing.Point(128, 55)
        Me.chkUseContactDept.Name = "chkUseContactDept"
        Me.chkUseContactDept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactDept.Size = New System.Drawing.Size(96, 21)
        Me.chkUseContactDept.TabIndex = 18
        Me.chkUseContactDept.Text = "Department"
        Me.chkUseContactDept.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.spinAddressCount)
        Me.Frame1.Controls.Add(Me.spinPhoneCount)
        Me.Frame1.Controls.Add(Me.lblPhone)
        Me.Frame1.Controls.Add(Me.lblAddress)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 192)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(333, 65)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "&3 - Number of ... "
        '
        'spinAddressCount
        '
        Me.spinAddressCount.Location = New System.Drawing.Point(231, 24)
        Me.spinAddressCount.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.spinAddressCount.Name = "spinAddressCount"
        Me.spinAddressCount.Size = New System.Drawing.Size(50, 25)
        Me.spinAddressCount.TabIndex = 15
        '
        'spinPhoneCount
        '
        Me.spinPhoneCount.Location = New System.Drawing.Point(88, 25)
        Me.spinPhoneCount.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.spinPhoneCount.Name = "spinPhoneCount"
        Me.spinPhoneCount.Size = New System.Drawing.Size(50, 25)
        Me.spinPhoneCount.TabIndex = 14
        '
        'lblPhone
        '
        Me.lblPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPhone.Location = New System.Drawing.Point(8, 26)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(73, 25)
        Me.lblPhone.TabIndex = 8
        Me.lblPhone.Text = " Phones"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAddress
        '
        Me.lblAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAddress.Location = New System.Drawing.Point(144, 26)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress.Size = New System.Drawing.Size(81, 25)
        Me.lblAddress.TabIndex = 11
        Me.lblAddress.Text = " Addresses"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.Label4.Size = New System.Drawing.Size(158, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Select the Report Options"
        '
        'Lab
        '
        Me.Lab.AutoSize = True
        Me.Lab.BackColor = System.Drawing.Color.Transparent
        Me.Lab.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lab.Location = New System.Drawing.Point(8, 40)
        Me.Lab.Name = "Lab"
        Me.Lab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lab.Size = New System.Drawing.Size(117, 17)
        Me.Lab.TabIndex = 1
        Me.Lab.Text = " &1 - Report Format"
        '
        'frmAccReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(754, 268)
        Me.Controls.Add(Me.chkCopyToLog)
        Me.Controls.Add(Me.fraTrack)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cboDocFormat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Lab)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(124, 63)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccReport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports"
        Me.fraTrack.ResumeLayout(False)
        Me.fraTrack.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.spinAddressCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinPhoneCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents chkCopyToLog As System.Windows.Forms.CheckBox
    Private WithEvents chkLogTrack As System.Windows.Forms.CheckBox
    Private WithEvents txtTrack As System.Windows.Forms.TextBox
    Private WithEvents cmdCopyFormatToLog As System.Windows.Forms.Button
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents fraTrack As System.Windows.Forms.GroupBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdDone As System.Windows.Forms.Button
    Private WithEvents chkUseUpperName As System.Windows.Forms.CheckBox
    Private WithEvents cboContactName As System.Windows.Forms.ComboBox
    Private WithEvents cmdEditContactNames As System.Windows.Forms.Button
    Private WithEvents Frame3 As System.Windows.Forms.GroupBox
    Private WithEvents chkUseContactName As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactCompany As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactPosition As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactDept As System.Windows.Forms.CheckBox
    Private WithEvents Frame2 As System.Windows.Forms.GroupBox
    Private WithEvents lblPhone As System.Windows.Forms.Label
    Private WithEvents lblAddress As System.Windows.Forms.Label
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
    Private WithEvents cboDocFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Lab As System.Windows.Forms.Label
    Private WithEvents spinPhoneCount As NumericUpDown
    Private WithEvents spinAddressCount As NumericUpDown
End Class
End Namespace
