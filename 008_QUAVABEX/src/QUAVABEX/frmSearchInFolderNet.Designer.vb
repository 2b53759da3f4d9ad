Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchInFolderNet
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
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents optSearchContext2 As System.Windows.Forms.RadioButton
	Private WithEvents optSearchContext1 As System.Windows.Forms.RadioButton
	Private WithEvents optSearchContext0 As System.Windows.Forms.RadioButton
	Private WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.optSearchContext2 = New System.Windows.Forms.RadioButton
		Me.optSearchContext1 = New System.Windows.Forms.RadioButton
		Me.optSearchContext0 = New System.Windows.Forms.RadioButton
		Me.Label2 = New System.Windows.Forms.Label
		Me.SuspendLayout()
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
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(320, 8)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(89, 33)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'optSearchContext2
		'
		Me.optSearchContext2.AutoSize = True
		Me.optSearchContext2.BackColor = System.Drawing.SystemColors.Control
		Me.optSearchContext2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearchContext2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearchContext2.Location = New System.Drawing.Point(48, 152)
		Me.optSearchContext2.Name = "optSearchContext2"
		Me.optSearchContext2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearchContext2.Size = New System.Drawing.Size(94, 21)
		Me.optSearchContext2.TabIndex = 2
		Me.optSearchContext2.Text = "All Contacts"
		Me.optSearchContext2.UseVisualStyleBackColor = True
		'
		'optSearchContext1
		'
		Me.optSearchContext1.AutoSize = True
		Me.optSearchContext1.BackColor = System.Drawing.SystemColors.Control
		Me.optSearchContext1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearchContext1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearchContext1.Location = New System.Drawing.Point(48, 120)
		Me.optSearchContext1.Name = "optSearchContext1"
		Me.optSearchContext1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearchContext1.Size = New System.Drawing.Size(117, 21)
		Me.optSearchContext1.TabIndex = 1
		Me.optSearchContext1.Text = "My Phone Book"
		Me.optSearchContext1.UseVisualStyleBackColor = True
		'
		'optSearchContext0
		'
		Me.optSearchContext0.AutoSize = True
		Me.optSearchContext0.BackColor = System.Drawing.SystemColors.Control
		Me.optSearchContext0.Checked = True
		Me.optSearchContext0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearchContext0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearchContext0.Location = New System.Drawing.Point(48, 88)
		Me.optSearchContext0.Name = "optSearchContext0"
		Me.optSearchContext0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearchContext0.Size = New System.Drawing.Size(164, 21)
		Me.optSearchContext0.TabIndex = 0
		Me.optSearchContext0.TabStop = True
		Me.optSearchContext0.Text = "Selected Contact Folder"
		Me.optSearchContext0.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(9, 9)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(305, 61)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "This option sets the folder on which the 'Search' button on the main phone book s" & _
			"creen searches."
		'
		'frmSearchInFolder
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(419, 205)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.optSearchContext2)
		Me.Controls.Add(Me.optSearchContext1)
		Me.Controls.Add(Me.optSearchContext0)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSearchInFolder"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Search in Folder"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
End Namespace
