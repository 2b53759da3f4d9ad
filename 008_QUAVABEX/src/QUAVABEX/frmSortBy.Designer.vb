Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSortBy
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
	Private WithEvents lstCustom As System.Windows.Forms.ListBox
	Private WithEvents cmdSimpleSort As System.Windows.Forms.Button
	Private WithEvents chkDesc2 As System.Windows.Forms.CheckBox
	Private WithEvents chkDesc1 As System.Windows.Forms.CheckBox
	Private WithEvents chkDesc0 As System.Windows.Forms.CheckBox
	Private WithEvents cboAdvSort2 As System.Windows.Forms.ComboBox
	Private WithEvents cboAdvSort1 As System.Windows.Forms.ComboBox
	Private WithEvents cboAdvSort0 As System.Windows.Forms.ComboBox
	Private WithEvents lblThenBy2 As System.Windows.Forms.Label
	Private WithEvents lblThenBy1 As System.Windows.Forms.Label
	Private WithEvents picAdv As System.Windows.Forms.Panel
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSort As System.Windows.Forms.Button
	Private WithEvents lstSort As System.Windows.Forms.ListBox
	Private WithEvents cmdAdvSort As System.Windows.Forms.Button
	Private WithEvents picSimple As System.Windows.Forms.Panel
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lstCustom = New System.Windows.Forms.ListBox
		Me.picAdv = New System.Windows.Forms.Panel
		Me.cmdSimpleSort = New System.Windows.Forms.Button
		Me.chkDesc2 = New System.Windows.Forms.CheckBox
		Me.chkDesc1 = New System.Windows.Forms.CheckBox
		Me.chkDesc0 = New System.Windows.Forms.CheckBox
		Me.cboAdvSort2 = New System.Windows.Forms.ComboBox
		Me.cboAdvSort1 = New System.Windows.Forms.ComboBox
		Me.cboAdvSort0 = New System.Windows.Forms.ComboBox
		Me.lblThenBy2 = New System.Windows.Forms.Label
		Me.lblThenBy1 = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdSort = New System.Windows.Forms.Button
		Me.picSimple = New System.Windows.Forms.Panel
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.lstSort = New System.Windows.Forms.ListBox
		Me.cmdAdvSort = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.picAdv.SuspendLayout()
		Me.picSimple.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'lstCustom
		'
		Me.lstCustom.BackColor = System.Drawing.SystemColors.Window
		Me.lstCustom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstCustom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCustom.ItemHeight = 17
		Me.lstCustom.Location = New System.Drawing.Point(328, 120)
		Me.lstCustom.Name = "lstCustom"
		Me.lstCustom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstCustom.Size = New System.Drawing.Size(73, 21)
		Me.lstCustom.Sorted = True
		Me.lstCustom.TabIndex = 4
		Me.lstCustom.Visible = False
		'
		'picAdv
		'
		Me.picAdv.BackColor = System.Drawing.SystemColors.Control
		Me.picAdv.Controls.Add(Me.cmdSimpleSort)
		Me.picAdv.Controls.Add(Me.chkDesc2)
		Me.picAdv.Controls.Add(Me.chkDesc1)
		Me.picAdv.Controls.Add(Me.chkDesc0)
		Me.picAdv.Controls.Add(Me.cboAdvSort2)
		Me.picAdv.Controls.Add(Me.cboAdvSort1)
		Me.picAdv.Controls.Add(Me.cboAdvSort0)
		Me.picAdv.Controls.Add(Me.lblThenBy2)
		Me.picAdv.Controls.Add(Me.lblThenBy1)
		Me.picAdv.Cursor = System.Windows.Forms.Cursors.Default
		Me.picAdv.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picAdv.Location = New System.Drawing.Point(0, 32)
		Me.picAdv.Name = "picAdv"
		Me.picAdv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picAdv.Size = New System.Drawing.Size(313, 257)
		Me.picAdv.TabIndex = 5
		Me.picAdv.Visible = False
		'
		'cmdSimpleSort
		'
		Me.cmdSimpleSort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSimpleSort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSimpleSort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSimpleSort.Location = New System.Drawing.Point(8, 216)
		Me.cmdSimpleSort.Name = "cmdSimpleSort"
		Me.cmdSimpleSort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSimpleSort.Size = New System.Drawing.Size(297, 33)
		Me.cmdSimpleSort.TabIndex = 16
		Me.cmdSimpleSort.Text = "<< Show the Simple Sort Options"
		Me.cmdSimpleSort.UseVisualStyleBackColor = True
		'
		'chkDesc2
		'
		Me.chkDesc2.AutoSize = True
		Me.chkDesc2.BackColor = System.Drawing.SystemColors.Control
		Me.chkDesc2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDesc2.Enabled = False
		Me.chkDesc2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDesc2.Location = New System.Drawing.Point(32, 186)
		Me.chkDesc2.Name = "chkDesc2"
		Me.chkDesc2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDesc2.Size = New System.Drawing.Size(241, 21)
		Me.chkDesc2.TabIndex = 13
		Me.chkDesc2.Text = "descending (Z to A, newest first, etc.)"
		Me.chkDesc2.UseVisualStyleBackColor = True
		'
		'chkDesc1
		'
		Me.chkDesc1.AutoSize = True
		Me.chkDesc1.BackColor = System.Drawing.SystemColors.Control
		Me.chkDesc1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDesc1.Enabled = False
		Me.chkDesc1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDesc1.Location = New System.Drawing.Point(32, 112)
		Me.chkDesc1.Name = "chkDesc1"
		Me.chkDesc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDesc1.Size = New System.Drawing.Size(241, 21)
		Me.chkDesc1.TabIndex = 12
		Me.chkDesc1.Text = "descending (Z to A, newest first, etc.)"
		Me.chkDesc1.UseVisualStyleBackColor = True
		'
		'chkDesc0
		'
		Me.chkDesc0.AutoSize = True
		Me.chkDesc0.BackColor = System.Drawing.SystemColors.Control
		Me.chkDesc0.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDesc0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDesc0.Location = New System.Drawing.Point(32, 38)
		Me.chkDesc0.Name = "chkDesc0"
		Me.chkDesc0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDesc0.Size = New System.Drawing.Size(241, 21)
		Me.chkDesc0.TabIndex = 11
		Me.chkDesc0.Text = "descending (Z to A, newest first, etc.)"
		Me.chkDesc0.UseVisualStyleBackColor = True
		'
		'cboAdvSort2
		'
		Me.cboAdvSort2.BackColor = System.Drawing.SystemColors.Window
		Me.cboAdvSort2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAdvSort2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAdvSort2.Enabled = False
		Me.cboAdvSort2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAdvSort2.Location = New System.Drawing.Point(8, 156)
		Me.cboAdvSort2.Name = "cboAdvSort2"
		Me.cboAdvSort2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAdvSort2.Size = New System.Drawing.Size(297, 25)
		Me.cboAdvSort2.TabIndex = 8
		'
		'cboAdvSort1
		'
		Me.cboAdvSort1.BackColor = System.Drawing.SystemColors.Window
		Me.cboAdvSort1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAdvSort1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAdvSort1.Enabled = False
		Me.cboAdvSort1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAdvSort1.Location = New System.Drawing.Point(8, 82)
		Me.cboAdvSort1.Name = "cboAdvSort1"
		Me.cboAdvSort1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAdvSort1.Size = New System.Drawing.Size(297, 25)
		Me.cboAdvSort1.TabIndex = 7
		'
		'cboAdvSort0
		'
		Me.cboAdvSort0.BackColor = System.Drawing.SystemColors.Window
		Me.cboAdvSort0.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAdvSort0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAdvSort0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAdvSort0.Location = New System.Drawing.Point(8, 8)
		Me.cboAdvSort0.Name = "cboAdvSort0"
		Me.cboAdvSort0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAdvSort0.Size = New System.Drawing.Size(297, 25)
		Me.cboAdvSort0.TabIndex = 6
		'
		'lblThenBy2
		'
		Me.lblThenBy2.AutoSize = True
		Me.lblThenBy2.BackColor = System.Drawing.SystemColors.Control
		Me.lblThenBy2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblThenBy2.Enabled = False
		Me.lblThenBy2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblThenBy2.Location = New System.Drawing.Point(8, 136)
		Me.lblThenBy2.Name = "lblThenBy2"
		Me.lblThenBy2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblThenBy2.Size = New System.Drawing.Size(51, 17)
		Me.lblThenBy2.TabIndex = 15
		Me.lblThenBy2.Text = "then by"
		'
		'lblThenBy1
		'
		Me.lblThenBy1.AutoSize = True
		Me.lblThenBy1.BackColor = System.Drawing.SystemColors.Control
		Me.lblThenBy1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblThenBy1.Enabled = False
		Me.lblThenBy1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblThenBy1.Location = New System.Drawing.Point(8, 62)
		Me.lblThenBy1.Name = "lblThenBy1"
		Me.lblThenBy1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblThenBy1.Size = New System.Drawing.Size(51, 17)
		Me.lblThenBy1.TabIndex = 14
		Me.lblThenBy1.Text = "then by"
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(320, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 3
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSort
		'
		Me.cmdSort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSort.Location = New System.Drawing.Point(320, 8)
		Me.cmdSort.Name = "cmdSort"
		Me.cmdSort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSort.Size = New System.Drawing.Size(81, 33)
		Me.cmdSort.TabIndex = 2
		Me.cmdSort.Text = "&Sort"
		Me.cmdSort.UseVisualStyleBackColor = True
		'
		'picSimple
		'
		Me.picSimple.BackColor = System.Drawing.SystemColors.Control
		Me.picSimple.Controls.Add(Me.Panel1)
		Me.picSimple.Controls.Add(Me.cmdAdvSort)
		Me.picSimple.Cursor = System.Windows.Forms.Cursors.Default
		Me.picSimple.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picSimple.Location = New System.Drawing.Point(0, 32)
		Me.picSimple.Name = "picSimple"
		Me.picSimple.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picSimple.Size = New System.Drawing.Size(313, 257)
		Me.picSimple.TabIndex = 9
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.lstSort)
		Me.Panel1.Location = New System.Drawing.Point(8, 8)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(297, 191)
		Me.Panel1.TabIndex = 11
		'
		'lstSort
		'
		Me.lstSort.BackColor = System.Drawing.SystemColors.Window
		Me.lstSort.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSort.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstSort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSort.ItemHeight = 17
		Me.lstSort.Location = New System.Drawing.Point(0, 0)
		Me.lstSort.Name = "lstSort"
		Me.lstSort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSort.Size = New System.Drawing.Size(297, 191)
		Me.lstSort.TabIndex = 1
		'
		'cmdAdvSort
		'
		Me.cmdAdvSort.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAdvSort.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAdvSort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAdvSort.Location = New System.Drawing.Point(8, 216)
		Me.cmdAdvSort.Name = "cmdAdvSort"
		Me.cmdAdvSort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAdvSort.Size = New System.Drawing.Size(297, 33)
		Me.cmdAdvSort.TabIndex = 10
		Me.cmdAdvSort.Text = "Show the Advanced Sort Options  >>"
		Me.cmdAdvSort.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(201, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Sort the Current Search Result by"
		'
		'frmSortBy
		'
		Me.AcceptButton = Me.cmdSort
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(411, 291)
		Me.Controls.Add(Me.lstCustom)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSort)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.picAdv)
		Me.Controls.Add(Me.picSimple)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSortBy"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Sort Search Result"
		Me.picAdv.ResumeLayout(False)
		Me.picAdv.PerformLayout()
		Me.picSimple.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
End Namespace
