Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectApi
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
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdContinue As System.Windows.Forms.Button
	Private WithEvents lstSelect As System.Windows.Forms.ListBox
	Private WithEvents lblDirections As System.Windows.Forms.Label
	Private WithEvents lblHeading As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdContinue = New System.Windows.Forms.Button()
		Me.lstSelect = New System.Windows.Forms.ListBox()
		Me.lblDirections = New System.Windows.Forms.Label()
		Me.lblHeading = New System.Windows.Forms.Label()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(344, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdContinue
		'
		Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
		Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdContinue.Location = New System.Drawing.Point(344, 8)
		Me.cmdContinue.Name = "cmdContinue"
		Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdContinue.Size = New System.Drawing.Size(89, 33)
		Me.cmdContinue.TabIndex = 2
		Me.cmdContinue.Text = "&Continue"
		Me.cmdContinue.UseVisualStyleBackColor = True
		'
		'lstSelect
		'
		Me.lstSelect.BackColor = System.Drawing.SystemColors.Window
		Me.lstSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSelect.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstSelect.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSelect.ItemHeight = 17
		Me.lstSelect.Location = New System.Drawing.Point(0, 0)
		Me.lstSelect.Name = "lstSelect"
		Me.lstSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSelect.Size = New System.Drawing.Size(321, 157)
		Me.lstSelect.TabIndex = 4
		'
		'lblDirections
		'
		Me.lblDirections.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblDirections.BackColor = System.Drawing.Color.Transparent
		Me.lblDirections.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDirections.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDirections.Location = New System.Drawing.Point(8, 32)
		Me.lblDirections.Name = "lblDirections"
		Me.lblDirections.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDirections.Size = New System.Drawing.Size(321, 49)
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
		Me.lblHeading.Size = New System.Drawing.Size(60, 17)
		Me.lblHeading.TabIndex = 0
		Me.lblHeading.Text = "Selection"
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.lstSelect)
		Me.Panel1.Location = New System.Drawing.Point(8, 80)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(321, 157)
		Me.Panel1.TabIndex = 5
		'
		'frmSelectApi
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(442, 244)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdContinue)
		Me.Controls.Add(Me.lblDirections)
		Me.Controls.Add(Me.lblHeading)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSelectApi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Selection"
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
End Namespace
