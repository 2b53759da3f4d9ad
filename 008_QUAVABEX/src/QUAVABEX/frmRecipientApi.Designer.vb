Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecipientApi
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
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdContinue As System.Windows.Forms.Button
	Private WithEvents cmdNext As System.Windows.Forms.Button
	Private WithEvents cmdPrev As System.Windows.Forms.Button
	Private WithEvents txtAddress As System.Windows.Forms.TextBox
	Private WithEvents lblDirections As System.Windows.Forms.Label
	Private WithEvents lblHeading As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdContinue = New System.Windows.Forms.Button
		Me.cmdNext = New System.Windows.Forms.Button
		Me.cmdPrev = New System.Windows.Forms.Button
		Me.txtAddress = New System.Windows.Forms.TextBox
		Me.lblDirections = New System.Windows.Forms.Label
		Me.lblHeading = New System.Windows.Forms.Label
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(328, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdContinue
		'
		Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
		Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdContinue.Location = New System.Drawing.Point(328, 8)
		Me.cmdContinue.Name = "cmdContinue"
		Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdContinue.Size = New System.Drawing.Size(89, 33)
		Me.cmdContinue.TabIndex = 3
		Me.cmdContinue.Text = "&Continue"
		Me.cmdContinue.UseVisualStyleBackColor = True
		'
		'cmdNext
		'
		Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNext.Location = New System.Drawing.Point(168, 96)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNext.Size = New System.Drawing.Size(153, 33)
		Me.cmdNext.TabIndex = 6
		Me.cmdNext.Text = "&Next Address >>"
		Me.cmdNext.UseVisualStyleBackColor = True
		'
		'cmdPrev
		'
		Me.cmdPrev.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrev.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrev.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrev.Location = New System.Drawing.Point(8, 96)
		Me.cmdPrev.Name = "cmdPrev"
		Me.cmdPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrev.Size = New System.Drawing.Size(161, 33)
		Me.cmdPrev.TabIndex = 5
		Me.cmdPrev.Text = "<< &Previous Address"
		Me.cmdPrev.UseVisualStyleBackColor = True
		'
		'txtAddress
		'
		Me.txtAddress.AcceptsReturn = True
		Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddress.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddress.Location = New System.Drawing.Point(0, 0)
		Me.txtAddress.MaxLength = 0
		Me.txtAddress.Multiline = True
		Me.txtAddress.Name = "txtAddress"
		Me.txtAddress.ReadOnly = True
		Me.txtAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddress.Size = New System.Drawing.Size(313, 153)
		Me.txtAddress.TabIndex = 2
		'
		'lblDirections
		'
		Me.lblDirections.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
		            Or System.Windows.Forms.AnchorStyles.Right)
		Me.lblDirections.BackColor = System.Drawing.Color.Transparent
		Me.lblDirections.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDirections.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDirections.Location = New System.Drawing.Point(8, 32)
		Me.lblDirections.Name = "lblDirections"
		Me.lblDirections.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDirections.Size = New System.Drawing.Size(305, 60)
		Me.lblDirections.TabIndex = 1
		Me.lblDirections.UseMnemonic = False
		'
		'lblHeading
		'
		Me.lblHeading.AutoSize = True
		Me.lblHeading.BackColor = System.Drawing.Color.Transparent
		Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeading.Location = New System.Drawing.Point(8, 8)
		Me.lblHeading.Name = "lblHeading"
		Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeading.Size = New System.Drawing.Size(169, 17)
		Me.lblHeading.TabIndex = 0
		Me.lblHeading.Text = "Recipient Address Selection"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.txtAddress)
		Me.Panel1.Location = New System.Drawing.Point(8, 129)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(313, 153)
		Me.Panel1.TabIndex = 7
		'
		'frmRecipientApi
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(426, 288)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdContinue)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.cmdPrev)
		Me.Controls.Add(Me.lblDirections)
		Me.Controls.Add(Me.lblHeading)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmRecipientApi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Recipient Address"
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents Panel1 As System.Windows.Forms.Panel
#End Region 
End Class
End Namespace
