Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddToCatsNet2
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdClearAll = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.lblName = New System.Windows.Forms.Label
		Me.lblDirections = New System.Windows.Forms.Label
		Me.lblHeading = New System.Windows.Forms.Label
		Me.rbCats1 = New CYVEVEXControls.cyvevexTreeViewCatsNet2
		Me.SuspendLayout()
		Me.cmdClearAll.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdClearAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClearAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClearAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearAll.Location = New System.Drawing.Point(488, 152)
		Me.cmdClearAll.Name = "cmdClearAll"
		Me.cmdClearAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClearAll.Size = New System.Drawing.Size(81, 33)
		Me.cmdClearAll.TabIndex = 6
		Me.cmdClearAll.Text = "Clear All"
		Me.cmdClearAll.UseVisualStyleBackColor = True
		Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(488, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(488, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 1
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		Me.lblName.AutoSize = True
		Me.lblName.BackColor = System.Drawing.Color.Transparent
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(160, 8)
		Me.lblName.Name = "lblName"
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.Size = New System.Drawing.Size(40, 17)
		Me.lblName.TabIndex = 5
		Me.lblName.Text = "name"
		Me.lblName.UseMnemonic = False
		Me.lblDirections.AutoSize = True
		Me.lblDirections.BackColor = System.Drawing.Color.Transparent
		Me.lblDirections.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDirections.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDirections.Location = New System.Drawing.Point(16, 30)
		Me.lblDirections.Name = "lblDirections"
		Me.lblDirections.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDirections.Size = New System.Drawing.Size(294, 17)
		Me.lblDirections.TabIndex = 4
		Me.lblDirections.Text = "Place the contact in the desired categories below"
		Me.lblHeading.AutoSize = True
		Me.lblHeading.BackColor = System.Drawing.Color.Transparent
		Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeading.Location = New System.Drawing.Point(8, 8)
		Me.lblHeading.Name = "lblHeading"
		Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeading.Size = New System.Drawing.Size(115, 17)
		Me.lblHeading.TabIndex = 3
		Me.lblHeading.Text = "Add to Categories"
		Me.rbCats1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.rbCats1.CheckBoxes = True
		Me.rbCats1.Location = New System.Drawing.Point(8, 52)
		Me.rbCats1.Name = "rbCats1"
		Me.rbCats1.Size = New System.Drawing.Size(473, 376)
		Me.rbCats1.TabIndex = 0
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96, 96)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(577, 435)
		Me.Controls.Add(Me.cmdClearAll)
		Me.Controls.Add(Me.rbCats1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.lblDirections)
		Me.Controls.Add(Me.lblHeading)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAddToCatsNet2"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Add to Categories"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Private WithEvents cmdClearAll As System.Windows.Forms.Button
	Private WithEvents rbCats1 As CYVEVEXControls.cyvevexTreeViewCatsNet2
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents lblName As System.Windows.Forms.Label
	Private WithEvents lblDirections As System.Windows.Forms.Label
	Private WithEvents lblHeading As System.Windows.Forms.Label
#End Region 
End Class
End Namespace
