Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelsFormApi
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdCreateNew = New System.Windows.Forms.Button
		Me.cmdEdit = New System.Windows.Forms.Button
		Me.cmdDone = New System.Windows.Forms.Button
		Me.chkShowInactive = New System.Windows.Forms.CheckBox
		Me.lblMessage = New System.Windows.Forms.Label
		Me.lblHeading = New System.Windows.Forms.Label
		Me.rbGrid1 = New QUAVABEX.CYVEVEXControls.cyvevexListView
		Me.SuspendLayout()
		Me.cmdCreateNew.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdCreateNew.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreateNew.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreateNew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreateNew.Location = New System.Drawing.Point(584, 112)
		Me.cmdCreateNew.Name = "cmdCreateNew"
		Me.cmdCreateNew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreateNew.Size = New System.Drawing.Size(89, 33)
		Me.cmdCreateNew.TabIndex = 3
		Me.cmdCreateNew.Text = "&Create New"
		Me.cmdCreateNew.UseVisualStyleBackColor = True
		Me.cmdEdit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit.Location = New System.Drawing.Point(584, 64)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(89, 33)
		Me.cmdEdit.TabIndex = 2
		Me.cmdEdit.Text = "&Edit"
		Me.cmdEdit.UseVisualStyleBackColor = True
		Me.cmdDone.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDone.Location = New System.Drawing.Point(584, 16)
		Me.cmdDone.Name = "cmdDone"
		Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDone.Size = New System.Drawing.Size(89, 33)
		Me.cmdDone.TabIndex = 1
		Me.cmdDone.Text = "&Done"
		Me.cmdDone.UseVisualStyleBackColor = True
		Me.chkShowInactive.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.chkShowInactive.BackColor = System.Drawing.SystemColors.Control
		Me.chkShowInactive.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowInactive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowInactive.Location = New System.Drawing.Point(584, 176)
		Me.chkShowInactive.Name = "chkShowInactive"
		Me.chkShowInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShowInactive.Size = New System.Drawing.Size(89, 49)
		Me.chkShowInactive.TabIndex = 6
		Me.chkShowInactive.Text = "&Show Inactive Panels"
		Me.chkShowInactive.UseVisualStyleBackColor = True
		Me.lblMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.lblMessage.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMessage.Location = New System.Drawing.Point(16, 30)
		Me.lblMessage.Name = "lblMessage"
		Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMessage.Size = New System.Drawing.Size(553, 44)
		Me.lblMessage.TabIndex = 5
		Me.lblMessage.Text = "Use the edit button to change a panel's name, access level, or set of fields."
		Me.lblHeading.AutoSize = True
		Me.lblHeading.BackColor = System.Drawing.Color.Transparent
		Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeading.Location = New System.Drawing.Point(8, 8)
		Me.lblHeading.Name = "lblHeading"
		Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeading.Size = New System.Drawing.Size(45, 17)
		Me.lblHeading.TabIndex = 4
		Me.lblHeading.Text = "Panels"
		Me.lblHeading.UseMnemonic = False
		Me.rbGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.rbGrid1.FullRowSelect = True
		Me.rbGrid1.HideSelection = False
		Me.rbGrid1.Location = New System.Drawing.Point(8, 77)
		Me.rbGrid1.MinimumSize = New System.Drawing.Size(393, 320)
		Me.rbGrid1.MultiSelect = False
		Me.rbGrid1.Name = "rbGrid1"
		Me.rbGrid1.Size = New System.Drawing.Size(561, 375)
		Me.rbGrid1.SortingEnabled = True
		Me.rbGrid1.TabIndex = 0
		Me.rbGrid1.UseCompatibleStateImageBehavior = False
		Me.rbGrid1.View = System.Windows.Forms.View.Details
		Me.AcceptButton = Me.cmdEdit
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96, 96)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdDone
		Me.ClientSize = New System.Drawing.Size(684, 461)
		Me.Controls.Add(Me.rbGrid1)
		Me.Controls.Add(Me.cmdCreateNew)
		Me.Controls.Add(Me.cmdEdit)
		Me.Controls.Add(Me.cmdDone)
		Me.Controls.Add(Me.chkShowInactive)
		Me.Controls.Add(Me.lblMessage)
		Me.Controls.Add(Me.lblHeading)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(500, 400)
		Me.Name = "PanelsFormApi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Edit Field Panels"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents rbGrid1 As QUAVABEX.CYVEVEXControls.cyvevexListView
	Private WithEvents cmdCreateNew As System.Windows.Forms.Button
	Private WithEvents cmdEdit As System.Windows.Forms.Button
	Private WithEvents cmdDone As System.Windows.Forms.Button
	Private WithEvents chkShowInactive As System.Windows.Forms.CheckBox
	Private WithEvents lblMessage As System.Windows.Forms.Label
	Private WithEvents lblHeading As System.Windows.Forms.Label
#End Region 
End Class
End Namespace
