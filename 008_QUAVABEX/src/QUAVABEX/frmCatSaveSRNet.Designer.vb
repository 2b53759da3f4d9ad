Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCatSaveSRNet
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.cmdRemoveContacts = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdClear = New System.Windows.Forms.Button()
		Me.cmdSaveAdd = New System.Windows.Forms.Button()
		Me.lblInstructions = New System.Windows.Forms.Label()
		Me.tvCat = New System.Windows.Forms.TreeView()
		Me.btnNewCat = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.btnNewSubcat = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'cmdRemoveContacts
		'
		Me.cmdRemoveContacts.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemoveContacts.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRemoveContacts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemoveContacts.Location = New System.Drawing.Point(328, 254)
		Me.cmdRemoveContacts.Name = "cmdRemoveContacts"
		Me.cmdRemoveContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRemoveContacts.Size = New System.Drawing.Size(233, 33)
		Me.cmdRemoveContacts.TabIndex = 7
		Me.cmdRemoveContacts.TabStop = False
		Me.cmdRemoveContacts.Text = "&Remove from Selected Category"
		Me.cmdRemoveContacts.UseVisualStyleBackColor = True
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(480, 8)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.TabStop = False
		Me.cmdCancel.Text = "Exit"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(328, 323)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(233, 33)
		Me.cmdClear.TabIndex = 6
		Me.cmdClear.TabStop = False
		Me.cmdClear.Text = "&Clear the Selected Category"
		Me.cmdClear.UseVisualStyleBackColor = True
		'
		'cmdSaveAdd
		'
		Me.cmdSaveAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveAdd.Location = New System.Drawing.Point(328, 215)
		Me.cmdSaveAdd.Name = "cmdSaveAdd"
		Me.cmdSaveAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveAdd.Size = New System.Drawing.Size(233, 33)
		Me.cmdSaveAdd.TabIndex = 4
		Me.cmdSaveAdd.TabStop = False
		Me.cmdSaveAdd.Text = "&Add to Selected Category"
		Me.cmdSaveAdd.UseVisualStyleBackColor = True
		'
		'lblInstructions
		'
		Me.lblInstructions.AutoSize = True
		Me.lblInstructions.BackColor = System.Drawing.Color.Transparent
		Me.lblInstructions.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInstructions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblInstructions.Location = New System.Drawing.Point(5, 9)
		Me.lblInstructions.Name = "lblInstructions"
		Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInstructions.Size = New System.Drawing.Size(270, 17)
		Me.lblInstructions.TabIndex = 1
		Me.lblInstructions.Text = "Save the Current Search Result to a Category"
		'
		'tvCat
		'
		Me.tvCat.Location = New System.Drawing.Point(8, 51)
		Me.tvCat.Name = "tvCat"
		Me.tvCat.Size = New System.Drawing.Size(301, 351)
		Me.tvCat.TabIndex = 8
		'
		'btnNewCat
		'
		Me.btnNewCat.BackColor = System.Drawing.SystemColors.Control
		Me.btnNewCat.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnNewCat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnNewCat.Location = New System.Drawing.Point(328, 91)
		Me.btnNewCat.Name = "btnNewCat"
		Me.btnNewCat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnNewCat.Size = New System.Drawing.Size(233, 33)
		Me.btnNewCat.TabIndex = 9
		Me.btnNewCat.TabStop = False
		Me.btnNewCat.Text = "Save to &New Top Level Category"
		Me.btnNewCat.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(341, 67)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(206, 20)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "Create New Category Options"
		'
		'btnNewSubcat
		'
		Me.btnNewSubcat.BackColor = System.Drawing.SystemColors.Control
		Me.btnNewSubcat.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnNewSubcat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnNewSubcat.Location = New System.Drawing.Point(328, 130)
		Me.btnNewSubcat.Name = "btnNewSubcat"
		Me.btnNewSubcat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnNewSubcat.Size = New System.Drawing.Size(233, 33)
		Me.btnNewSubcat.TabIndex = 11
		Me.btnNewSubcat.TabStop = False
		Me.btnNewSubcat.Text = "Save to New &Subcategory"
		Me.btnNewSubcat.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(352, 191)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(180, 20)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Existing Category Options"
		'
		'frmCatSaveSRNet
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(570, 408)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnNewSubcat)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.btnNewCat)
		Me.Controls.Add(Me.tvCat)
		Me.Controls.Add(Me.cmdRemoveContacts)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.cmdSaveAdd)
		Me.Controls.Add(Me.lblInstructions)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(185, 63)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCatSaveSRNet"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Save to a Category"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents cmdRemoveContacts As Button
	Private WithEvents cmdCancel As Button
	Private WithEvents cmdClear As Button
	Private WithEvents cmdSaveAdd As Button
	Private WithEvents lblInstructions As Label
	Friend WithEvents tvCat As TreeView
	Private WithEvents btnNewCat As Button
	Friend WithEvents Label1 As Label
	Private WithEvents btnNewSubcat As Button
	Friend WithEvents Label2 As Label
End Class
End Namespace
