Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckContactsNet
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
	Private ToolTip1 As System.Windows.Forms.ToolTip
	Private WithEvents chkHighlightContact As System.Windows.Forms.CheckBox
	Private WithEvents cmdEnd100 As System.Windows.Forms.Button
	Private WithEvents cmdStart100 As System.Windows.Forms.Button
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents optSelect2 As System.Windows.Forms.RadioButton
	Private WithEvents optSelect1 As System.Windows.Forms.RadioButton
	Private WithEvents optSelect0 As System.Windows.Forms.RadioButton
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdEnd100 = New System.Windows.Forms.Button()
        Me.cmdStart100 = New System.Windows.Forms.Button()
        Me.chkHighlightContact = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.optSelect2 = New System.Windows.Forms.RadioButton()
        Me.optSelect1 = New System.Windows.Forms.RadioButton()
        Me.optSelect0 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.spinStart = New System.Windows.Forms.NumericUpDown()
        Me.spinEnd = New System.Windows.Forms.NumericUpDown()
        CType(Me.spinStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdEnd100
        '
        Me.cmdEnd100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnd100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnd100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnd100.Location = New System.Drawing.Point(137, 191)
        Me.cmdEnd100.Name = "cmdEnd100"
        Me.cmdEnd100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnd100.Size = New System.Drawing.Size(70, 27)
        Me.cmdEnd100.TabIndex = 11
        Me.cmdEnd100.Text = "+100"
        Me.ToolTip1.SetToolTip(Me.cmdEnd100, "Add 100 to the End Value")
        Me.cmdEnd100.UseVisualStyleBackColor = True
        '
        'cmdStart100
        '
        Me.cmdStart100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart100.Location = New System.Drawing.Point(36, 191)
        Me.cmdStart100.Name = "cmdStart100"
        Me.cmdStart100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart100.Size = New System.Drawing.Size(70, 27)
        Me.cmdStart100.TabIndex = 10
        Me.cmdStart100.Text = "+100"
        Me.ToolTip1.SetToolTip(Me.cmdStart100, "Add 100 to the Start and End Values")
        Me.cmdStart100.UseVisualStyleBackColor = True
        '
        'chkHighlightContact
        '
        Me.chkHighlightContact.AutoSize = True
        Me.chkHighlightContact.BackColor = System.Drawing.SystemColors.Control
        Me.chkHighlightContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkHighlightContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHighlightContact.Location = New System.Drawing.Point(25, 230)
        Me.chkHighlightContact.Name = "chkHighlightContact"
        Me.chkHighlightContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkHighlightContact.Size = New System.Drawing.Size(222, 21)
        Me.chkHighlightContact.TabIndex = 12
        Me.chkHighlightContact.Text = "&Move to the first selected contact"
        Me.chkHighlightContact.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(284, 56)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 41)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(284, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 41)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'optSelect2
        '
        Me.optSelect2.AutoSize = True
        Me.optSelect2.BackColor = System.Drawing.SystemColors.Control
        Me.optSelect2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSelect2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelect2.Location = New System.Drawing.Point(25, 125)
        Me.optSelect2.Name = "optSelect2"
        Me.optSelect2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSelect2.Size = New System.Drawing.Size(101, 21)
        Me.optSelect2.TabIndex = 2
        Me.optSelect2.TabStop = True
        Me.optSelect2.Text = "Select &Range"
        Me.optSelect2.UseVisualStyleBackColor = True
        '
        'optSelect1
        '
        Me.optSelect1.AutoSize = True
        Me.optSelect1.BackColor = System.Drawing.SystemColors.Control
        Me.optSelect1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSelect1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelect1.Location = New System.Drawing.Point(25, 93)
        Me.optSelect1.Name = "optSelect1"
        Me.optSelect1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSelect1.Size = New System.Drawing.Size(74, 21)
        Me.optSelect1.TabIndex = 1
        Me.optSelect1.TabStop = True
        Me.optSelect1.Text = "&Clear All"
        Me.optSelect1.UseVisualStyleBackColor = True
        '
        'optSelect0
        '
        Me.optSelect0.AutoSize = True
        Me.optSelect0.BackColor = System.Drawing.SystemColors.Control
        Me.optSelect0.Checked = True
        Me.optSelect0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSelect0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelect0.Location = New System.Drawing.Point(25, 61)
        Me.optSelect0.Name = "optSelect0"
        Me.optSelect0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSelect0.Size = New System.Drawing.Size(78, 21)
        Me.optSelect0.TabIndex = 0
        Me.optSelect0.TabStop = True
        Me.optSelect0.Text = "&Select All"
        Me.optSelect0.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(49, 259)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(197, 34)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "(moving to the first contact may " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "slow down the range selec" & _
    "tion)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(256, 34)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Selecting contacts 'checks' the box next to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "each contact in the Current " & _
    "Search Result."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(113, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(20, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "to"
        '
        'spinStart
        '
        Me.spinStart.Location = New System.Drawing.Point(36, 160)
        Me.spinStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spinStart.Name = "spinStart"
        Me.spinStart.Size = New System.Drawing.Size(70, 25)
        Me.spinStart.TabIndex = 14
        Me.spinStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.spinStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'spinEnd
        '
        Me.spinEnd.Location = New System.Drawing.Point(138, 160)
        Me.spinEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spinEnd.Name = "spinEnd"
        Me.spinEnd.Size = New System.Drawing.Size(70, 25)
        Me.spinEnd.TabIndex = 15
        Me.spinEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.spinEnd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmCheckContactsNet
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(374, 308)
        Me.Controls.Add(Me.spinEnd)
        Me.Controls.Add(Me.spinStart)
        Me.Controls.Add(Me.chkHighlightContact)
        Me.Controls.Add(Me.cmdEnd100)
        Me.Controls.Add(Me.cmdStart100)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.optSelect2)
        Me.Controls.Add(Me.optSelect1)
        Me.Controls.Add(Me.optSelect0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckContacts"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Contacts"
        CType(Me.spinStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Private WithEvents spinStart As System.Windows.Forms.NumericUpDown
	Private WithEvents spinEnd As System.Windows.Forms.NumericUpDown
#End Region 
End Class
End Namespace
