Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLogin4
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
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
	Private WithEvents cmdLink As System.Windows.Forms.Button
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents cmdAbout As System.Windows.Forms.Button
	Private WithEvents chkUserPassword As System.Windows.Forms.CheckBox
	Private WithEvents chkAccountName As System.Windows.Forms.CheckBox
	Private WithEvents chkUserName As System.Windows.Forms.CheckBox
	Private WithEvents txtAccountName As System.Windows.Forms.TextBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdLogin As System.Windows.Forms.Button
	Private WithEvents txtUserPassword As System.Windows.Forms.TextBox
	Private WithEvents txtUserName As System.Windows.Forms.TextBox
	Private WithEvents txtMessage As System.Windows.Forms.TextBox
	Private WithEvents lblAccountName As System.Windows.Forms.Label
	Private WithEvents lblUserPassword As System.Windows.Forms.Label
	Private WithEvents lblUserName As System.Windows.Forms.Label
	Private WithEvents linkForgot As System.Windows.Forms.LinkLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdLink = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdAbout = New System.Windows.Forms.Button()
		Me.chkUserPassword = New System.Windows.Forms.CheckBox()
		Me.chkAccountName = New System.Windows.Forms.CheckBox()
		Me.chkUserName = New System.Windows.Forms.CheckBox()
		Me.txtAccountName = New System.Windows.Forms.TextBox()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdLogin = New System.Windows.Forms.Button()
		Me.txtUserPassword = New System.Windows.Forms.TextBox()
		Me.txtUserName = New System.Windows.Forms.TextBox()
		Me.txtMessage = New System.Windows.Forms.TextBox()
		Me.lblAccountName = New System.Windows.Forms.Label()
		Me.lblUserPassword = New System.Windows.Forms.Label()
		Me.lblUserName = New System.Windows.Forms.Label()
		Me.linkForgot = New System.Windows.Forms.LinkLabel()
		Me.SuspendLayout()
		'
		'cmdLink
		'
		Me.cmdLink.AutoSize = True
		Me.cmdLink.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLink.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLink.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLink.Location = New System.Drawing.Point(216, 40)
		Me.cmdLink.Name = "cmdLink"
		Me.cmdLink.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLink.Size = New System.Drawing.Size(105, 33)
		Me.cmdLink.TabIndex = 17
		Me.cmdLink.TabStop = False
		Me.cmdLink.Text = "Go to Internet"
		Me.cmdLink.UseVisualStyleBackColor = True
		Me.cmdLink.Visible = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(120, 40)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(89, 33)
		Me.cmdOK.TabIndex = 15
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.cmdOK.Visible = False
		'
		'cmdAbout
		'
		Me.cmdAbout.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAbout.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAbout.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAbout.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAbout.Location = New System.Drawing.Point(224, 88)
		Me.cmdAbout.Name = "cmdAbout"
		Me.cmdAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAbout.Size = New System.Drawing.Size(89, 33)
		Me.cmdAbout.TabIndex = 14
		Me.cmdAbout.Text = "&About"
		Me.cmdAbout.UseVisualStyleBackColor = True
		'
		'chkUserPassword
		'
		Me.chkUserPassword.AutoSize = True
		Me.chkUserPassword.BackColor = System.Drawing.SystemColors.Control
		Me.chkUserPassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUserPassword.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUserPassword.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUserPassword.Location = New System.Drawing.Point(16, 200)
		Me.chkUserPassword.Name = "chkUserPassword"
		Me.chkUserPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUserPassword.Size = New System.Drawing.Size(157, 19)
		Me.chkUserPassword.TabIndex = 8
		Me.chkUserPassword.Text = "Remember my Password"
		Me.chkUserPassword.UseVisualStyleBackColor = True
		'
		'chkAccountName
		'
		Me.chkAccountName.AutoSize = True
		Me.chkAccountName.BackColor = System.Drawing.SystemColors.Control
		Me.chkAccountName.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAccountName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAccountName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAccountName.Location = New System.Drawing.Point(16, 56)
		Me.chkAccountName.Name = "chkAccountName"
		Me.chkAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAccountName.Size = New System.Drawing.Size(187, 19)
		Me.chkAccountName.TabIndex = 6
		Me.chkAccountName.Text = "Remember my Account Name"
		Me.chkAccountName.UseVisualStyleBackColor = True
		'
		'chkUserName
		'
		Me.chkUserName.AutoSize = True
		Me.chkUserName.BackColor = System.Drawing.SystemColors.Control
		Me.chkUserName.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkUserName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkUserName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkUserName.Location = New System.Drawing.Point(16, 128)
		Me.chkUserName.Name = "chkUserName"
		Me.chkUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkUserName.Size = New System.Drawing.Size(165, 19)
		Me.chkUserName.TabIndex = 7
		Me.chkUserName.Text = "Remember my User Name"
		Me.chkUserName.UseVisualStyleBackColor = True
		'
		'txtAccountName
		'
		Me.txtAccountName.AcceptsReturn = True
		Me.txtAccountName.BackColor = System.Drawing.SystemColors.Window
		Me.txtAccountName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAccountName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAccountName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAccountName.Location = New System.Drawing.Point(8, 24)
		Me.txtAccountName.MaxLength = 0
		Me.txtAccountName.Name = "txtAccountName"
		Me.txtAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAccountName.Size = New System.Drawing.Size(193, 25)
		Me.txtAccountName.TabIndex = 1
		'
		'cmdCancel
		'
		Me.cmdCancel.AutoSize = True
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(224, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 13
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdLogin
		'
		Me.cmdLogin.AutoSize = True
		Me.cmdLogin.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLogin.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdLogin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLogin.Location = New System.Drawing.Point(224, 8)
		Me.cmdLogin.Name = "cmdLogin"
		Me.cmdLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLogin.Size = New System.Drawing.Size(89, 33)
		Me.cmdLogin.TabIndex = 12
		Me.cmdLogin.Text = "&Login"
		Me.cmdLogin.UseVisualStyleBackColor = True
		'
		'txtUserPassword
		'
		Me.txtUserPassword.AcceptsReturn = True
		Me.txtUserPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtUserPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUserPassword.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUserPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUserPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtUserPassword.Location = New System.Drawing.Point(8, 168)
		Me.txtUserPassword.MaxLength = 0
		Me.txtUserPassword.Name = "txtUserPassword"
		Me.txtUserPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUserPassword.Size = New System.Drawing.Size(193, 25)
		Me.txtUserPassword.TabIndex = 5
		Me.txtUserPassword.UseSystemPasswordChar = True
		'
		'txtUserName
		'
		Me.txtUserName.AcceptsReturn = True
		Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
		Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUserName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUserName.Location = New System.Drawing.Point(8, 96)
		Me.txtUserName.MaxLength = 0
		Me.txtUserName.Name = "txtUserName"
		Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUserName.Size = New System.Drawing.Size(193, 25)
		Me.txtUserName.TabIndex = 3
		'
		'txtMessage
		'
		Me.txtMessage.AcceptsReturn = True
		Me.txtMessage.BackColor = System.Drawing.SystemColors.Control
		Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtMessage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMessage.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMessage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtMessage.Location = New System.Drawing.Point(296, 72)
		Me.txtMessage.MaxLength = 0
		Me.txtMessage.Multiline = True
		Me.txtMessage.Name = "txtMessage"
		Me.txtMessage.ReadOnly = True
		Me.txtMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMessage.Size = New System.Drawing.Size(33, 41)
		Me.txtMessage.TabIndex = 16
		Me.txtMessage.Text = "Text1"
		Me.txtMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtMessage.Visible = False
		'
		'lblAccountName
		'
		Me.lblAccountName.AutoSize = True
		Me.lblAccountName.BackColor = System.Drawing.Color.Transparent
		Me.lblAccountName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAccountName.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAccountName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAccountName.Location = New System.Drawing.Point(8, 4)
		Me.lblAccountName.Name = "lblAccountName"
		Me.lblAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAccountName.Size = New System.Drawing.Size(107, 20)
		Me.lblAccountName.TabIndex = 0
		Me.lblAccountName.Text = "Account Name"
		'
		'lblUserPassword
		'
		Me.lblUserPassword.AutoSize = True
		Me.lblUserPassword.BackColor = System.Drawing.Color.Transparent
		Me.lblUserPassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUserPassword.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUserPassword.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUserPassword.Location = New System.Drawing.Point(8, 148)
		Me.lblUserPassword.Name = "lblUserPassword"
		Me.lblUserPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUserPassword.Size = New System.Drawing.Size(103, 20)
		Me.lblUserPassword.TabIndex = 4
		Me.lblUserPassword.Text = "User Password"
		'
		'lblUserName
		'
		Me.lblUserName.AutoSize = True
		Me.lblUserName.BackColor = System.Drawing.Color.Transparent
		Me.lblUserName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUserName.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUserName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUserName.Location = New System.Drawing.Point(8, 76)
		Me.lblUserName.Name = "lblUserName"
		Me.lblUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUserName.Size = New System.Drawing.Size(82, 20)
		Me.lblUserName.TabIndex = 2
		Me.lblUserName.Text = "User Name"
		'
		'linkForgot
		'
		Me.linkForgot.AutoSize = True
		Me.linkForgot.Location = New System.Drawing.Point(13, 230)
		Me.linkForgot.Name = "linkForgot"
		Me.linkForgot.Size = New System.Drawing.Size(176, 17)
		Me.linkForgot.TabIndex = 18
		Me.linkForgot.TabStop = True
		Me.linkForgot.Text = "Forgot your login? Click here"
		'
		'frmLogin4
		'
		Me.AcceptButton = Me.cmdLogin
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(329, 256)
		Me.Controls.Add(Me.linkForgot)
		Me.Controls.Add(Me.cmdLink)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdAbout)
		Me.Controls.Add(Me.chkUserPassword)
		Me.Controls.Add(Me.chkAccountName)
		Me.Controls.Add(Me.chkUserName)
		Me.Controls.Add(Me.txtAccountName)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdLogin)
		Me.Controls.Add(Me.txtUserPassword)
		Me.Controls.Add(Me.txtUserName)
		Me.Controls.Add(Me.txtMessage)
		Me.Controls.Add(Me.lblAccountName)
		Me.Controls.Add(Me.lblUserPassword)
		Me.Controls.Add(Me.lblUserName)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLogin4"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Accelerator Login"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
End Namespace
