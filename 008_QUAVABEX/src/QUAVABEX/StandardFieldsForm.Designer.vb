Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StandardFieldsForm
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Private WithEvents cmdDone As System.Windows.Forms.Button
	Private WithEvents cmdEdit As System.Windows.Forms.Button
	Private WithEvents rbGrid1 As CYVEVEXControls.cyvevexListView
	Private WithEvents lblHeading As System.Windows.Forms.Label
	Private WithEvents lblInstr As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdDone = New System.Windows.Forms.Button()
		Me.cmdEdit = New System.Windows.Forms.Button()
		Me.lblHeading = New System.Windows.Forms.Label()
		Me.lblInstr = New System.Windows.Forms.Label()
		Me.rbGrid1 = New QUAVABEX.CYVEVEXControls.cyvevexListView()
		Me.SuspendLayout()
		'
		'cmdDone
		'
		Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDone.Location = New System.Drawing.Point(588, 16)
		Me.cmdDone.Name = "cmdDone"
		Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDone.Size = New System.Drawing.Size(89, 33)
		Me.cmdDone.TabIndex = 3
		Me.cmdDone.Text = "&Done"
		Me.cmdDone.UseVisualStyleBackColor = True
		'
		'cmdEdit
		'
		Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit.Location = New System.Drawing.Point(588, 64)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(89, 33)
		Me.cmdEdit.TabIndex = 4
		Me.cmdEdit.Text = "&Edit"
		Me.cmdEdit.UseVisualStyleBackColor = True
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
		Me.lblHeading.Size = New System.Drawing.Size(98, 17)
		Me.lblHeading.TabIndex = 0
		Me.lblHeading.Text = "Standard Fields"
		Me.lblHeading.UseMnemonic = False
		'
		'lblInstr
		'
		Me.lblInstr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblInstr.BackColor = System.Drawing.Color.Transparent
		Me.lblInstr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInstr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInstr.Location = New System.Drawing.Point(16, 30)
		Me.lblInstr.Name = "lblInstr"
		Me.lblInstr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInstr.Size = New System.Drawing.Size(557, 44)
		Me.lblInstr.TabIndex = 1
		Me.lblInstr.Text = "Use 'Edit' to change a field's formatting or dropdown list."
		'
		'rbGrid1
		'
		Me.rbGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.rbGrid1.FullRowSelect = True
		Me.rbGrid1.HideSelection = False
		Me.rbGrid1.Location = New System.Drawing.Point(8, 77)
		Me.rbGrid1.MultiSelect = False
		Me.rbGrid1.Name = "rbGrid1"
		Me.rbGrid1.Size = New System.Drawing.Size(565, 425)
		Me.rbGrid1.SortingEnabled = False
		Me.rbGrid1.TabIndex = 2
		Me.rbGrid1.UseCompatibleStateImageBehavior = False
		Me.rbGrid1.View = System.Windows.Forms.View.Details
		'
		'StandardFieldsForm
		'
		Me.AcceptButton = Me.cmdEdit
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdDone
		Me.ClientSize = New System.Drawing.Size(684, 511)
		Me.Controls.Add(Me.cmdDone)
		Me.Controls.Add(Me.cmdEdit)
		Me.Controls.Add(Me.rbGrid1)
		Me.Controls.Add(Me.lblHeading)
		Me.Controls.Add(Me.lblInstr)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 30)
		Me.MinimumSize = New System.Drawing.Size(500, 400)
		Me.Name = "StandardFieldsForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Standard Fields"
		Me.ResumeLayout(False)
		Me.PerformLayout

End Sub
#End Region
End Class
End Namespace
