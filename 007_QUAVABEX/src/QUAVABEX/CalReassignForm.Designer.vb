Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalReassignForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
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
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents cboAssignBy As System.Windows.Forms.ComboBox
	Private WithEvents cboAssignTo As System.Windows.Forms.ComboBox
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.cboAssignBy = New System.Windows.Forms.ComboBox()
		Me.cboAssignTo = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.btnSaveEdit = New System.Windows.Forms.Button()
		Me.btnCancelEdit = New System.Windows.Forms.Button()
		Me.chkCopy = New System.Windows.Forms.CheckBox()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(344, 102)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(116, 33)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(344, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(116, 33)
		Me.cmdSave.TabIndex = 4
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'cboAssignBy
		'
		Me.cboAssignBy.BackColor = System.Drawing.SystemColors.Window
		Me.cboAssignBy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAssignBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAssignBy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAssignBy.Location = New System.Drawing.Point(12, 176)
		Me.cboAssignBy.Name = "cboAssignBy"
		Me.cboAssignBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAssignBy.Size = New System.Drawing.Size(305, 25)
		Me.cboAssignBy.TabIndex = 3
		'
		'cboAssignTo
		'
		Me.cboAssignTo.BackColor = System.Drawing.SystemColors.Window
		Me.cboAssignTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAssignTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAssignTo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAssignTo.Location = New System.Drawing.Point(12, 70)
		Me.cboAssignTo.Name = "cboAssignTo"
		Me.cboAssignTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAssignTo.Size = New System.Drawing.Size(305, 25)
		Me.cboAssignTo.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(12, 152)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(78, 17)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Assigned &By"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 46)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(64, 17)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Assign &To"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(11, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(167, 17)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Reassign the Calendar Item"
		'
		'btnSaveEdit
		'
		Me.btnSaveEdit.BackColor = System.Drawing.SystemColors.Control
		Me.btnSaveEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnSaveEdit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnSaveEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSaveEdit.Location = New System.Drawing.Point(344, 47)
		Me.btnSaveEdit.Name = "btnSaveEdit"
		Me.btnSaveEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSaveEdit.Size = New System.Drawing.Size(116, 33)
		Me.btnSaveEdit.TabIndex = 7
		Me.btnSaveEdit.Text = "Save and &Edit"
		Me.btnSaveEdit.UseVisualStyleBackColor = True
		'
		'btnCancelEdit
		'
		Me.btnCancelEdit.BackColor = System.Drawing.SystemColors.Control
		Me.btnCancelEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCancelEdit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancelEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCancelEdit.Location = New System.Drawing.Point(344, 141)
		Me.btnCancelEdit.Name = "btnCancelEdit"
		Me.btnCancelEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCancelEdit.Size = New System.Drawing.Size(116, 33)
		Me.btnCancelEdit.TabIndex = 8
		Me.btnCancelEdit.Text = "Cancel and Edit"
		Me.btnCancelEdit.UseVisualStyleBackColor = True
		'
		'chkCopy
		'
		Me.chkCopy.AutoSize = True
		Me.chkCopy.Location = New System.Drawing.Point(42, 107)
		Me.chkCopy.Name = "chkCopy"
		Me.chkCopy.Size = New System.Drawing.Size(212, 21)
		Me.chkCopy.TabIndex = 9
		Me.chkCopy.Text = "Copy the Item on Reassignment"
		Me.chkCopy.UseVisualStyleBackColor = True
		'
		'CalReassignForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(468, 237)
		Me.Controls.Add(Me.chkCopy)
		Me.Controls.Add(Me.btnCancelEdit)
		Me.Controls.Add(Me.btnSaveEdit)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cboAssignBy)
		Me.Controls.Add(Me.cboAssignTo)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CalReassignForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Reassign Calendar Item"
		Me.ResumeLayout(False)
		Me.PerformLayout

End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents btnSaveEdit As System.Windows.Forms.Button
	Private WithEvents btnCancelEdit As System.Windows.Forms.Button
	Friend WithEvents chkCopy As System.Windows.Forms.CheckBox
#End Region 
End Class
End Namespace
