Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMapAddressPin
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
		Me.fraShowMap = New System.Windows.Forms.GroupBox
		Me.optMap2 = New System.Windows.Forms.RadioButton
		Me.optMap1 = New System.Windows.Forms.RadioButton
		Me.optMap0 = New System.Windows.Forms.RadioButton
		Me.fraContact = New System.Windows.Forms.GroupBox
		Me.btnNext = New System.Windows.Forms.Button
		Me.btnPrev = New System.Windows.Forms.Button
		Me.txtContactStreet = New System.Windows.Forms.TextBox
		Me.txtContactCity = New System.Windows.Forms.TextBox
		Me.txtContactState = New System.Windows.Forms.TextBox
		Me.txtContactZip = New System.Windows.Forms.TextBox
		Me.txtContactCountry = New System.Windows.Forms.TextBox
		Me.cmdClearContact = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblTitle = New System.Windows.Forms.Label
		Me.fraShowMap.SuspendLayout()
		Me.fraContact.SuspendLayout()
		Me.SuspendLayout()
		Me.fraShowMap.BackColor = System.Drawing.SystemColors.Control
		Me.fraShowMap.Controls.Add(Me.optMap2)
		Me.fraShowMap.Controls.Add(Me.optMap1)
		Me.fraShowMap.Controls.Add(Me.optMap0)
		Me.fraShowMap.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraShowMap.Location = New System.Drawing.Point(8, 231)
		Me.fraShowMap.Name = "fraShowMap"
		Me.fraShowMap.Padding = New System.Windows.Forms.Padding(0)
		Me.fraShowMap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraShowMap.Size = New System.Drawing.Size(385, 193)
		Me.fraShowMap.TabIndex = 13
		Me.fraShowMap.TabStop = False
		Me.fraShowMap.Text = "Show Map of..."
		Me.optMap2.AutoSize = True
		Me.optMap2.BackColor = System.Drawing.SystemColors.Control
		Me.optMap2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMap2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMap2.Location = New System.Drawing.Point(56, 120)
		Me.optMap2.Name = "optMap2"
		Me.optMap2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMap2.Size = New System.Drawing.Size(165, 21)
		Me.optMap2.TabIndex = 16
		Me.optMap2.TabStop = True
		Me.optMap2.Text = "Just the Zip/Postal code"
		Me.optMap2.UseVisualStyleBackColor = True
		Me.optMap1.AutoSize = True
		Me.optMap1.BackColor = System.Drawing.SystemColors.Control
		Me.optMap1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMap1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMap1.Location = New System.Drawing.Point(56, 80)
		Me.optMap1.Name = "optMap1"
		Me.optMap1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMap1.Size = New System.Drawing.Size(95, 21)
		Me.optMap1.TabIndex = 15
		Me.optMap1.TabStop = True
		Me.optMap1.Text = "Just the City"
		Me.optMap1.UseVisualStyleBackColor = True
		Me.optMap0.AutoSize = True
		Me.optMap0.BackColor = System.Drawing.SystemColors.Control
		Me.optMap0.Checked = True
		Me.optMap0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMap0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMap0.Location = New System.Drawing.Point(56, 40)
		Me.optMap0.Name = "optMap0"
		Me.optMap0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMap0.Size = New System.Drawing.Size(160, 21)
		Me.optMap0.TabIndex = 14
		Me.optMap0.TabStop = True
		Me.optMap0.Text = "The Full Street Address"
		Me.optMap0.UseVisualStyleBackColor = True
		Me.fraContact.BackColor = System.Drawing.SystemColors.Control
		Me.fraContact.Controls.Add(Me.btnNext)
		Me.fraContact.Controls.Add(Me.btnPrev)
		Me.fraContact.Controls.Add(Me.txtContactStreet)
		Me.fraContact.Controls.Add(Me.txtContactCity)
		Me.fraContact.Controls.Add(Me.txtContactState)
		Me.fraContact.Controls.Add(Me.txtContactZip)
		Me.fraContact.Controls.Add(Me.txtContactCountry)
		Me.fraContact.Controls.Add(Me.cmdClearContact)
		Me.fraContact.Controls.Add(Me.Label2)
		Me.fraContact.Controls.Add(Me.Label3)
		Me.fraContact.Controls.Add(Me.Label4)
		Me.fraContact.Controls.Add(Me.Label5)
		Me.fraContact.Controls.Add(Me.Label6)
		Me.fraContact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraContact.Location = New System.Drawing.Point(8, 32)
		Me.fraContact.Name = "fraContact"
		Me.fraContact.Padding = New System.Windows.Forms.Padding(0)
		Me.fraContact.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraContact.Size = New System.Drawing.Size(385, 193)
		Me.fraContact.TabIndex = 1
		Me.fraContact.TabStop = False
		Me.fraContact.Text = "Address to Map"
		Me.btnNext.Location = New System.Drawing.Point(164, 153)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(64, 27)
		Me.btnNext.TabIndex = 19
		Me.btnNext.Text = "next >"
		Me.btnNext.UseVisualStyleBackColor = True
		Me.btnPrev.Location = New System.Drawing.Point(96, 153)
		Me.btnPrev.Name = "btnPrev"
		Me.btnPrev.Size = New System.Drawing.Size(64, 27)
		Me.btnPrev.TabIndex = 20
		Me.btnPrev.Text = "< prev."
		Me.btnPrev.UseVisualStyleBackColor = True
		Me.txtContactStreet.AcceptsReturn = True
		Me.txtContactStreet.BackColor = System.Drawing.SystemColors.Window
		Me.txtContactStreet.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtContactStreet.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtContactStreet.Location = New System.Drawing.Point(96, 32)
		Me.txtContactStreet.MaxLength = 0
		Me.txtContactStreet.Name = "txtContactStreet"
		Me.txtContactStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtContactStreet.Size = New System.Drawing.Size(273, 25)
		Me.txtContactStreet.TabIndex = 2
		Me.txtContactCity.AcceptsReturn = True
		Me.txtContactCity.BackColor = System.Drawing.SystemColors.Window
		Me.txtContactCity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtContactCity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtContactCity.Location = New System.Drawing.Point(96, 56)
		Me.txtContactCity.MaxLength = 0
		Me.txtContactCity.Name = "txtContactCity"
		Me.txtContactCity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtContactCity.Size = New System.Drawing.Size(273, 25)
		Me.txtContactCity.TabIndex = 3
		Me.txtContactState.AcceptsReturn = True
		Me.txtContactState.BackColor = System.Drawing.SystemColors.Window
		Me.txtContactState.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtContactState.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtContactState.Location = New System.Drawing.Point(96, 80)
		Me.txtContactState.MaxLength = 0
		Me.txtContactState.Name = "txtContactState"
		Me.txtContactState.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtContactState.Size = New System.Drawing.Size(273, 25)
		Me.txtContactState.TabIndex = 4
		Me.txtContactZip.AcceptsReturn = True
		Me.txtContactZip.BackColor = System.Drawing.SystemColors.Window
		Me.txtContactZip.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtContactZip.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtContactZip.Location = New System.Drawing.Point(96, 104)
		Me.txtContactZip.MaxLength = 0
		Me.txtContactZip.Name = "txtContactZip"
		Me.txtContactZip.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtContactZip.Size = New System.Drawing.Size(273, 25)
		Me.txtContactZip.TabIndex = 5
		Me.txtContactCountry.AcceptsReturn = True
		Me.txtContactCountry.BackColor = System.Drawing.SystemColors.Window
		Me.txtContactCountry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtContactCountry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtContactCountry.Location = New System.Drawing.Point(96, 128)
		Me.txtContactCountry.MaxLength = 0
		Me.txtContactCountry.Name = "txtContactCountry"
		Me.txtContactCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtContactCountry.Size = New System.Drawing.Size(273, 25)
		Me.txtContactCountry.TabIndex = 6
		Me.cmdClearContact.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
		Me.cmdClearContact.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
		Me.cmdClearContact.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearContact.Location = New System.Drawing.Point(305, 153)
		Me.cmdClearContact.Name = "cmdClearContact"
		Me.cmdClearContact.Size = New System.Drawing.Size(64, 27)
		Me.cmdClearContact.TabIndex = 19
		Me.cmdClearContact.Text = "clear"
		Me.cmdClearContact.UseVisualStyleBackColor = True
		Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 35)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(73, 22)
		Me.Label2.TabIndex = 24
		Me.Label2.Text = "Street"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 59)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(73, 22)
		Me.Label3.TabIndex = 23
		Me.Label3.Text = "City"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 83)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(73, 22)
		Me.Label4.TabIndex = 22
		Me.Label4.Text = "State"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(16, 107)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(73, 22)
		Me.Label5.TabIndex = 21
		Me.Label5.Text = "Zip/Postal"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 131)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(73, 22)
		Me.Label6.TabIndex = 20
		Me.Label6.Text = "Country"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(408, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 18
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(408, 8)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 33)
		Me.cmdOK.TabIndex = 17
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.lblTitle.AutoSize = True
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Location = New System.Drawing.Point(8, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(87, 17)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "Map Address"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(497, 433)
		Me.Controls.Add(Me.fraShowMap)
		Me.Controls.Add(Me.fraContact)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 25)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMapAddressPin"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Map Address"
		Me.fraShowMap.ResumeLayout(False)
		Me.fraShowMap.PerformLayout()
		Me.fraContact.ResumeLayout(False)
		Me.fraContact.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents optMap2 As System.Windows.Forms.RadioButton
	Private WithEvents optMap1 As System.Windows.Forms.RadioButton
	Private WithEvents optMap0 As System.Windows.Forms.RadioButton
	Private WithEvents fraShowMap As System.Windows.Forms.GroupBox
	Private WithEvents txtContactStreet As System.Windows.Forms.TextBox
	Private WithEvents txtContactCity As System.Windows.Forms.TextBox
	Private WithEvents txtContactState As System.Windows.Forms.TextBox
	Private WithEvents txtContactZip As System.Windows.Forms.TextBox
	Private WithEvents txtContactCountry As System.Windows.Forms.TextBox
	Private WithEvents cmdClearContact As System.Windows.Forms.Button
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents Label5 As System.Windows.Forms.Label
	Private WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents fraContact As System.Windows.Forms.GroupBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents btnPrev As System.Windows.Forms.Button
#End Region 
End Class
End Namespace
