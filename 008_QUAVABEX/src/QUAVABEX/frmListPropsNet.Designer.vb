Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmListPropsNet
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSave As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPageDetails = New System.Windows.Forms.TabPage()
		Me.cmdEditName = New System.Windows.Forms.Button()
		Me.lblCreateDate = New System.Windows.Forms.Label()
		Me.lblEditDate = New System.Windows.Forms.Label()
		Me.lblCreateDate2 = New System.Windows.Forms.Label()
		Me.lblEditDate2 = New System.Windows.Forms.Label()
		Me.lblName = New System.Windows.Forms.Label()
		Me.TabControl1.SuspendLayout()
		Me.TabPageDetails.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(480, 47)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(480, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 4
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPageDetails)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(462, 543)
		Me.TabControl1.TabIndex = 24
		'
		'TabPageDetails
		'
		Me.TabPageDetails.Controls.Add(Me.cmdEditName)
		Me.TabPageDetails.Controls.Add(Me.lblCreateDate)
		Me.TabPageDetails.Controls.Add(Me.lblEditDate)
		Me.TabPageDetails.Controls.Add(Me.lblCreateDate2)
		Me.TabPageDetails.Controls.Add(Me.lblEditDate2)
		Me.TabPageDetails.Controls.Add(Me.lblName)
		Me.TabPageDetails.Location = New System.Drawing.Point(4, 26)
		Me.TabPageDetails.Name = "TabPageDetails"
		Me.TabPageDetails.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageDetails.Size = New System.Drawing.Size(454, 513)
		Me.TabPageDetails.TabIndex = 0
		Me.TabPageDetails.Text = "Details"
		Me.TabPageDetails.UseVisualStyleBackColor = True
		'
		'cmdEditName
		'
		Me.cmdEditName.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditName.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditName.Location = New System.Drawing.Point(44, 10)
		Me.cmdEditName.Name = "cmdEditName"
		Me.cmdEditName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditName.Size = New System.Drawing.Size(60, 33)
		Me.cmdEditName.TabIndex = 40
		Me.cmdEditName.Text = "&Edit"
		Me.cmdEditName.UseVisualStyleBackColor = True
		'
		'lblCreateDate
		'
		Me.lblCreateDate.AutoSize = True
		Me.lblCreateDate.BackColor = System.Drawing.Color.Transparent
		Me.lblCreateDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCreateDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCreateDate.Location = New System.Drawing.Point(111, 106)
		Me.lblCreateDate.Name = "lblCreateDate"
		Me.lblCreateDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCreateDate.Size = New System.Drawing.Size(53, 17)
		Me.lblCreateDate.TabIndex = 48
		Me.lblCreateDate.Text = "7/11/93"
		'
		'lblEditDate
		'
		Me.lblEditDate.AutoSize = True
		Me.lblEditDate.BackColor = System.Drawing.Color.Transparent
		Me.lblEditDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEditDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblEditDate.Location = New System.Drawing.Point(111, 163)
		Me.lblEditDate.Name = "lblEditDate"
		Me.lblEditDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEditDate.Size = New System.Drawing.Size(53, 17)
		Me.lblEditDate.TabIndex = 47
		Me.lblEditDate.Text = "11/1/93"
		'
		'lblCreateDate2
		'
		Me.lblCreateDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblCreateDate2.BackColor = System.Drawing.Color.Transparent
		Me.lblCreateDate2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCreateDate2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCreateDate2.Location = New System.Drawing.Point(7, 106)
		Me.lblCreateDate2.Name = "lblCreateDate2"
		Me.lblCreateDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCreateDate2.Size = New System.Drawing.Size(97, 22)
		Me.lblCreateDate2.TabIndex = 46
		Me.lblCreateDate2.Text = "Created"
		Me.lblCreateDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblEditDate2
		'
		Me.lblEditDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblEditDate2.BackColor = System.Drawing.Color.Transparent
		Me.lblEditDate2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEditDate2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEditDate2.Location = New System.Drawing.Point(7, 163)
		Me.lblEditDate2.Name = "lblEditDate2"
		Me.lblEditDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEditDate2.Size = New System.Drawing.Size(97, 22)
		Me.lblEditDate2.TabIndex = 45
		Me.lblEditDate2.Text = "Edited"
		Me.lblEditDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblName
		'
		Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblName.Location = New System.Drawing.Point(110, 10)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(296, 56)
		Me.lblName.TabIndex = 51
		Me.lblName.UseMnemonic = False
		'
		'frmListPropsNet
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(566, 561)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(582, 490)
		Me.Name = "frmListPropsNet"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Properties"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPageDetails.ResumeLayout(False)
		Me.TabPageDetails.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents TabControl1 As Windows.Forms.TabControl
	Private WithEvents TabPageDetails As Windows.Forms.TabPage
	Private WithEvents cmdEditName As Windows.Forms.Button
	Private WithEvents lblCreateDate As Windows.Forms.Label
	Private WithEvents lblEditDate As Windows.Forms.Label
	Private WithEvents lblCreateDate2 As Windows.Forms.Label
	Private WithEvents lblEditDate2 As Windows.Forms.Label
	Private WithEvents lblName As Windows.Forms.Label
#End Region
End Class
End Namespace
