Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendEmail
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	' NOTE: The following procedure is required by the Windows Form Designer
	' It can be modified using the Windows Form Designer.  
	' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.pageContact = New System.Windows.Forms.TabPage
		Me.GroupBoxTrack = New System.Windows.Forms.GroupBox
		Me.txtLog = New System.Windows.Forms.TextBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.radTo = New System.Windows.Forms.RadioButton
		Me.radBCC = New System.Windows.Forms.RadioButton
		Me.radCC = New System.Windows.Forms.RadioButton
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.radNoContact = New System.Windows.Forms.RadioButton
		Me.radSingleContact = New System.Windows.Forms.RadioButton
		Me.radAllContacts = New System.Windows.Forms.RadioButton
		Me.pageSettings = New System.Windows.Forms.TabPage
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.lstMailto = New System.Windows.Forms.ListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.TabControl1.SuspendLayout()
		Me.pageContact.SuspendLayout()
		Me.GroupBoxTrack.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.pageSettings.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(432, 8)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 33)
		Me.cmdOK.TabIndex = 24
		Me.cmdOK.TabStop = False
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(432, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 25
		Me.cmdCancel.TabStop = False
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.pageContact)
		Me.TabControl1.Controls.Add(Me.pageSettings)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(417, 406)
		Me.TabControl1.TabIndex = 27
		Me.pageContact.Controls.Add(Me.GroupBoxTrack)
		Me.pageContact.Controls.Add(Me.GroupBox2)
		Me.pageContact.Controls.Add(Me.GroupBox1)
		Me.pageContact.Location = New System.Drawing.Point(4, 26)
		Me.pageContact.Name = "pageContact"
		Me.pageContact.Size = New System.Drawing.Size(409, 376)
		Me.pageContact.TabIndex = 3
		Me.pageContact.Text = "Contacts"
		Me.pageContact.UseVisualStyleBackColor = True
		Me.GroupBoxTrack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBoxTrack.Controls.Add(Me.txtLog)
		Me.GroupBoxTrack.Location = New System.Drawing.Point(13, 280)
		Me.GroupBoxTrack.Name = "GroupBoxTrack"
		Me.GroupBoxTrack.Size = New System.Drawing.Size(383, 87)
		Me.GroupBoxTrack.TabIndex = 6
		Me.GroupBoxTrack.TabStop = False
		Me.GroupBoxTrack.Text = "Add the following text to each contact's log"
		Me.txtLog.Location = New System.Drawing.Point(17, 38)
		Me.txtLog.Name = "txtLog"
		Me.txtLog.Size = New System.Drawing.Size(351, 25)
		Me.txtLog.TabIndex = 0
		Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox2.Controls.Add(Me.radTo)
		Me.GroupBox2.Controls.Add(Me.radBCC)
		Me.GroupBox2.Controls.Add(Me.radCC)
		Me.GroupBox2.Location = New System.Drawing.Point(13, 194)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(383, 72)
		Me.GroupBox2.TabIndex = 5
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Insert the email address into"
		Me.radTo.AutoSize = True
		Me.radTo.Checked = True
		Me.radTo.Location = New System.Drawing.Point(26, 31)
		Me.radTo.Name = "radTo"
		Me.radTo.Size = New System.Drawing.Size(40, 21)
		Me.radTo.TabIndex = 0
		Me.radTo.TabStop = True
		Me.radTo.Text = "To"
		Me.radTo.UseVisualStyleBackColor = True
		Me.radBCC.AutoSize = True
		Me.radBCC.Location = New System.Drawing.Point(250, 31)
		Me.radBCC.Name = "radBCC"
		Me.radBCC.Size = New System.Drawing.Size(49, 21)
		Me.radBCC.TabIndex = 3
		Me.radBCC.TabStop = True
		Me.radBCC.Text = "BCC"
		Me.radBCC.UseVisualStyleBackColor = True
		Me.radCC.AutoSize = True
		Me.radCC.Location = New System.Drawing.Point(132, 31)
		Me.radCC.Name = "radCC"
		Me.radCC.Size = New System.Drawing.Size(42, 21)
		Me.radCC.TabIndex = 2
		Me.radCC.TabStop = True
		Me.radCC.Text = "CC"
		Me.radCC.UseVisualStyleBackColor = True
		Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.radNoContact)
		Me.GroupBox1.Controls.Add(Me.radSingleContact)
		Me.GroupBox1.Controls.Add(Me.radAllContacts)
		Me.GroupBox1.Location = New System.Drawing.Point(13, 10)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(383, 170)
		Me.GroupBox1.TabIndex = 4
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "What contacts do you want to receive emails?"
		Me.radNoContact.AutoSize = True
		Me.radNoContact.Location = New System.Drawing.Point(49, 115)
		Me.radNoContact.Name = "radNoContact"
		Me.radNoContact.Size = New System.Drawing.Size(268, 21)
		Me.radNoContact.TabIndex = 4
		Me.radNoContact.TabStop = True
		Me.radNoContact.Text = "No Contact - I'll type in the email address"
		Me.radNoContact.UseVisualStyleBackColor = True
		Me.radSingleContact.AutoSize = True
		Me.radSingleContact.Checked = True
		Me.radSingleContact.Location = New System.Drawing.Point(49, 35)
		Me.radSingleContact.Name = "radSingleContact"
		Me.radSingleContact.Size = New System.Drawing.Size(153, 21)
		Me.radSingleContact.TabIndex = 0
		Me.radSingleContact.TabStop = True
		Me.radSingleContact.Text = "Selected Contact Only"
		Me.radSingleContact.UseVisualStyleBackColor = True
		Me.radAllContacts.AutoSize = True
		Me.radAllContacts.Location = New System.Drawing.Point(49, 75)
		Me.radAllContacts.Name = "radAllContacts"
		Me.radAllContacts.Size = New System.Drawing.Size(141, 21)
		Me.radAllContacts.TabIndex = 3
		Me.radAllContacts.TabStop = True
		Me.radAllContacts.Text = "Entire Search Result"
		Me.radAllContacts.UseVisualStyleBackColor = True
		Me.pageSettings.Controls.Add(Me.Panel1)
		Me.pageSettings.Controls.Add(Me.Label2)
		Me.pageSettings.Location = New System.Drawing.Point(4, 26)
		Me.pageSettings.Name = "pageSettings"
		Me.pageSettings.Size = New System.Drawing.Size(409, 376)
		Me.pageSettings.TabIndex = 2
		Me.pageSettings.Text = "Settings"
		Me.pageSettings.UseVisualStyleBackColor = True
		Me.Panel1.Controls.Add(Me.lstMailto)
		Me.Panel1.Location = New System.Drawing.Point(11, 39)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(386, 318)
		Me.Panel1.TabIndex = 7
		Me.lstMailto.BackColor = System.Drawing.SystemColors.Window
		Me.lstMailto.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstMailto.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstMailto.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstMailto.ItemHeight = 17
		Me.lstMailto.Location = New System.Drawing.Point(0, 0)
		Me.lstMailto.Name = "lstMailto"
		Me.lstMailto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstMailto.Size = New System.Drawing.Size(386, 318)
		Me.lstMailto.TabIndex = 2
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 14)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(316, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Your Email Client (not all clients support CC and BCC)"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96, 96)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(519, 423)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(85, 42)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(525, 462)
		Me.Name = "frmSendEmail"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Send Email"
		Me.TabControl1.ResumeLayout(False)
		Me.pageContact.ResumeLayout(False)
		Me.GroupBoxTrack.ResumeLayout(False)
		Me.GroupBoxTrack.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.pageSettings.ResumeLayout(False)
		Me.pageSettings.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents TabControl1 As System.Windows.Forms.TabControl
	Private WithEvents pageSettings As System.Windows.Forms.TabPage
	Friend WithEvents pageContact As System.Windows.Forms.TabPage
	Friend WithEvents radAllContacts As System.Windows.Forms.RadioButton
	Friend WithEvents radSingleContact As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBoxTrack As System.Windows.Forms.GroupBox
	Friend WithEvents txtLog As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents radTo As System.Windows.Forms.RadioButton
	Friend WithEvents radBCC As System.Windows.Forms.RadioButton
	Friend WithEvents radCC As System.Windows.Forms.RadioButton
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents radNoContact As System.Windows.Forms.RadioButton
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	Private WithEvents lstMailto As System.Windows.Forms.ListBox
#End Region
End Class
End Namespace
