<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents HelpBut As System.Windows.Forms.Button
	Public WithEvents CanBut As System.Windows.Forms.Button
	Public WithEvents SaveBut As System.Windows.Forms.Button
	Public WithEvents chkWindowsStartup As System.Windows.Forms.CheckBox
	Public WithEvents chkAutoHide As System.Windows.Forms.CheckBox
	Public WithEvents chkPinToEdge As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.HelpBut = New System.Windows.Forms.Button()
		Me.CanBut = New System.Windows.Forms.Button()
		Me.SaveBut = New System.Windows.Forms.Button()
		Me.chkWindowsStartup = New System.Windows.Forms.CheckBox()
		Me.chkAutoHide = New System.Windows.Forms.CheckBox()
		Me.chkPinToEdge = New System.Windows.Forms.CheckBox()
		Me.btnExit = New System.Windows.Forms.Button()
		Me.lblCopyright = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'HelpBut
		'
		Me.HelpBut.BackColor = System.Drawing.SystemColors.Control
		Me.HelpBut.Cursor = System.Windows.Forms.Cursors.Default
		Me.HelpBut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HelpBut.Location = New System.Drawing.Point(280, 133)
		Me.HelpBut.Name = "HelpBut"
		Me.HelpBut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpBut.Size = New System.Drawing.Size(81, 33)
		Me.HelpBut.TabIndex = 9
		Me.HelpBut.Text = "&Help"
		Me.HelpBut.UseVisualStyleBackColor = True
		'
		'CanBut
		'
		Me.CanBut.BackColor = System.Drawing.SystemColors.Control
		Me.CanBut.Cursor = System.Windows.Forms.Cursors.Default
		Me.CanBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CanBut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CanBut.Location = New System.Drawing.Point(280, 48)
		Me.CanBut.Name = "CanBut"
		Me.CanBut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CanBut.Size = New System.Drawing.Size(81, 33)
		Me.CanBut.TabIndex = 8
		Me.CanBut.Text = "Cancel"
		Me.CanBut.UseVisualStyleBackColor = True
		'
		'SaveBut
		'
		Me.SaveBut.BackColor = System.Drawing.SystemColors.Control
		Me.SaveBut.Cursor = System.Windows.Forms.Cursors.Default
		Me.SaveBut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SaveBut.Location = New System.Drawing.Point(280, 8)
		Me.SaveBut.Name = "SaveBut"
		Me.SaveBut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SaveBut.Size = New System.Drawing.Size(81, 33)
		Me.SaveBut.TabIndex = 7
		Me.SaveBut.Text = "Save"
		Me.SaveBut.UseVisualStyleBackColor = True
		'
		'chkWindowsStartup
		'
		Me.chkWindowsStartup.AutoSize = True
		Me.chkWindowsStartup.BackColor = System.Drawing.SystemColors.Control
		Me.chkWindowsStartup.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWindowsStartup.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWindowsStartup.Location = New System.Drawing.Point(24, 92)
		Me.chkWindowsStartup.Name = "chkWindowsStartup"
		Me.chkWindowsStartup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWindowsStartup.Size = New System.Drawing.Size(176, 21)
		Me.chkWindowsStartup.TabIndex = 6
		Me.chkWindowsStartup.Text = "Add to Windows &Start Up"
		Me.chkWindowsStartup.UseVisualStyleBackColor = True
		'
		'chkAutoHide
		'
		Me.chkAutoHide.AutoSize = True
		Me.chkAutoHide.BackColor = System.Drawing.SystemColors.Control
		Me.chkAutoHide.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAutoHide.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAutoHide.Location = New System.Drawing.Point(24, 55)
		Me.chkAutoHide.Name = "chkAutoHide"
		Me.chkAutoHide.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAutoHide.Size = New System.Drawing.Size(155, 21)
		Me.chkAutoHide.TabIndex = 5
		Me.chkAutoHide.Text = "&Auto-Hide the Buttons"
		Me.chkAutoHide.UseVisualStyleBackColor = True
		'
		'chkPinToEdge
		'
		Me.chkPinToEdge.AutoSize = True
		Me.chkPinToEdge.BackColor = System.Drawing.SystemColors.Control
		Me.chkPinToEdge.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPinToEdge.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPinToEdge.Location = New System.Drawing.Point(24, 21)
		Me.chkPinToEdge.Name = "chkPinToEdge"
		Me.chkPinToEdge.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPinToEdge.Size = New System.Drawing.Size(183, 21)
		Me.chkPinToEdge.TabIndex = 4
		Me.chkPinToEdge.Text = "Pin To Top &Edge of Screen"
		Me.chkPinToEdge.UseVisualStyleBackColor = True
		'
		'btnExit
		'
		Me.btnExit.Location = New System.Drawing.Point(24, 133)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(201, 33)
		Me.btnExit.TabIndex = 11
		Me.btnExit.Text = "Close the Tool Bar"
		Me.btnExit.UseVisualStyleBackColor = True
		'
		'lblCopyright
		'
		Me.lblCopyright.AutoSize = True
		Me.lblCopyright.Location = New System.Drawing.Point(17, 187)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(65, 17)
		Me.lblCopyright.TabIndex = 12
		Me.lblCopyright.Text = "Copyright"
		'
		'frmOptions
		'
		Me.AcceptButton = Me.SaveBut
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.CanBut
		Me.ClientSize = New System.Drawing.Size(369, 257)
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.chkWindowsStartup)
		Me.Controls.Add(Me.HelpBut)
		Me.Controls.Add(Me.CanBut)
		Me.Controls.Add(Me.chkAutoHide)
		Me.Controls.Add(Me.SaveBut)
		Me.Controls.Add(Me.chkPinToEdge)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(225, 228)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Tool Bar Options"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents btnExit As Button
	Friend WithEvents lblCopyright As Label
#End Region
End Class
