Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistoryContactsNet
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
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
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdClearAll = New System.Windows.Forms.Button()
		Me.cmdClear = New System.Windows.Forms.Button()
		Me.cmdEdit = New System.Windows.Forms.Button()
		Me.cmdLookup = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.optSort1 = New System.Windows.Forms.RadioButton()
		Me.optSort0 = New System.Windows.Forms.RadioButton()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.lstByDate = New System.Windows.Forms.ListBox()
		Me.lstByName = New System.Windows.Forms.ListBox()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Frame1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdClearAll
		'
		Me.cmdClearAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClearAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClearAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClearAll.Location = New System.Drawing.Point(472, 224)
		Me.cmdClearAll.Name = "cmdClearAll"
		Me.cmdClearAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClearAll.Size = New System.Drawing.Size(81, 33)
		Me.cmdClearAll.TabIndex = 8
		Me.cmdClearAll.Text = "Clear &All"
		Me.ToolTip1.SetToolTip(Me.cmdClearAll, "Clear All Items from the History List")
		Me.cmdClearAll.UseVisualStyleBackColor = True
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(472, 184)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(81, 33)
		Me.cmdClear.TabIndex = 7
		Me.cmdClear.Text = "&Clear"
		Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear the Selected Item from the History List")
		Me.cmdClear.UseVisualStyleBackColor = True
		'
		'cmdEdit
		'
		Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit.Location = New System.Drawing.Point(472, 144)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(81, 33)
		Me.cmdEdit.TabIndex = 6
		Me.cmdEdit.Text = "&Edit"
		Me.ToolTip1.SetToolTip(Me.cmdEdit, "Edit the Selected Contact")
		Me.cmdEdit.UseVisualStyleBackColor = True
		'
		'cmdLookup
		'
		Me.cmdLookup.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLookup.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLookup.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLookup.Location = New System.Drawing.Point(472, 104)
		Me.cmdLookup.Name = "cmdLookup"
		Me.cmdLookup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLookup.Size = New System.Drawing.Size(81, 33)
		Me.cmdLookup.TabIndex = 5
		Me.cmdLookup.Text = "&Lookup"
		Me.ToolTip1.SetToolTip(Me.cmdLookup, "Lookup the Selected Contact")
		Me.cmdLookup.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optSort1)
		Me.Frame1.Controls.Add(Me.optSort0)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(472, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(81, 73)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "&Sorted by"
		'
		'optSort1
		'
		Me.optSort1.AutoSize = True
		Me.optSort1.BackColor = System.Drawing.SystemColors.Control
		Me.optSort1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSort1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSort1.Location = New System.Drawing.Point(8, 40)
		Me.optSort1.Name = "optSort1"
		Me.optSort1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSort1.Size = New System.Drawing.Size(61, 21)
		Me.optSort1.TabIndex = 4
		Me.optSort1.TabStop = True
		Me.optSort1.Text = "Name"
		Me.optSort1.UseVisualStyleBackColor = True
		'
		'optSort0
		'
		Me.optSort0.AutoSize = True
		Me.optSort0.BackColor = System.Drawing.SystemColors.Control
		Me.optSort0.Checked = True
		Me.optSort0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSort0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSort0.Location = New System.Drawing.Point(8, 16)
		Me.optSort0.Name = "optSort0"
		Me.optSort0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSort0.Size = New System.Drawing.Size(53, 21)
		Me.optSort0.TabIndex = 3
		Me.optSort0.TabStop = True
		Me.optSort0.Text = "Date"
		Me.optSort0.UseVisualStyleBackColor = True
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(472, 275)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Text = "Close"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'lstByDate
		'
		Me.lstByDate.BackColor = System.Drawing.SystemColors.Window
		Me.lstByDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstByDate.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstByDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstByDate.ItemHeight = 17
		Me.lstByDate.Location = New System.Drawing.Point(0, 0)
		Me.lstByDate.Name = "lstByDate"
		Me.lstByDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstByDate.Size = New System.Drawing.Size(449, 293)
		Me.lstByDate.TabIndex = 0
		'
		'lstByName
		'
		Me.lstByName.BackColor = System.Drawing.SystemColors.Window
		Me.lstByName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstByName.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstByName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstByName.ItemHeight = 17
		Me.lstByName.Location = New System.Drawing.Point(0, 0)
		Me.lstByName.Name = "lstByName"
		Me.lstByName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstByName.Size = New System.Drawing.Size(449, 293)
		Me.lstByName.Sorted = True
		Me.lstByName.TabIndex = 1
		Me.lstByName.Visible = False
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.lstByDate)
		Me.Panel1.Controls.Add(Me.lstByName)
		Me.Panel1.Location = New System.Drawing.Point(8, 15)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(449, 293)
		Me.Panel1.TabIndex = 10
		'
		'frmHistoryContactsNet
		'
		Me.AcceptButton = Me.cmdLookup
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(563, 318)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdClearAll)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdEdit)
		Me.Controls.Add(Me.cmdLookup)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmHistoryContacts"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Contact History"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents optSort1 As System.Windows.Forms.RadioButton
	Private WithEvents optSort0 As System.Windows.Forms.RadioButton
	Private WithEvents Frame1 As System.Windows.Forms.GroupBox
	Private WithEvents cmdClearAll As System.Windows.Forms.Button
	Private WithEvents cmdClear As System.Windows.Forms.Button
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdEdit As System.Windows.Forms.Button
	Private WithEvents cmdLookup As System.Windows.Forms.Button
	Private WithEvents lstByDate As System.Windows.Forms.ListBox
	Private WithEvents lstByName As System.Windows.Forms.ListBox
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	Private ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
