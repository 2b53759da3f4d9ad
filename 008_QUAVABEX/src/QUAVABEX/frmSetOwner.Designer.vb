Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetOwner
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose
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
	Private WithEvents lstUsers As System.Windows.Forms.ListBox
	Private WithEvents cboProxies As System.Windows.Forms.ComboBox
	Private WithEvents optOwner3 As System.Windows.Forms.RadioButton
	Private WithEvents optOwner2 As System.Windows.Forms.RadioButton
	Private WithEvents optOwner1 As System.Windows.Forms.RadioButton
	Private WithEvents optOwner0 As System.Windows.Forms.RadioButton
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.cboProxies = New System.Windows.Forms.ComboBox()
        Me.optOwner3 = New System.Windows.Forms.RadioButton()
        Me.optOwner2 = New System.Windows.Forms.RadioButton()
        Me.optOwner1 = New System.Windows.Forms.RadioButton()
        Me.optOwner0 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(298, 47)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(298, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lstUsers
        '
        Me.lstUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstUsers.ItemHeight = 17
        Me.lstUsers.Location = New System.Drawing.Point(0, 0)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstUsers.Size = New System.Drawing.Size(249, 106)
        Me.lstUsers.Sorted = True
        Me.lstUsers.TabIndex = 6
        '
        'cboProxies
        '
        Me.cboProxies.BackColor = System.Drawing.SystemColors.Window
        Me.cboProxies.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboProxies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProxies.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboProxies.Location = New System.Drawing.Point(40, 197)
        Me.cboProxies.Name = "cboProxies"
        Me.cboProxies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboProxies.Size = New System.Drawing.Size(249, 25)
        Me.cboProxies.Sorted = True
        Me.cboProxies.TabIndex = 5
        '
        'optOwner3
        '
        Me.optOwner3.AutoSize = True
        Me.optOwner3.BackColor = System.Drawing.SystemColors.Control
        Me.optOwner3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOwner3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOwner3.Location = New System.Drawing.Point(16, 229)
        Me.optOwner3.Name = "optOwner3"
        Me.optOwner3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOwner3.Size = New System.Drawing.Size(90, 21)
        Me.optOwner3.TabIndex = 4
        Me.optOwner3.TabStop = True
        Me.optOwner3.Text = "Other &User"
        Me.optOwner3.UseVisualStyleBackColor = True
        '
        'optOwner2
        '
        Me.optOwner2.AutoSize = True
        Me.optOwner2.BackColor = System.Drawing.SystemColors.Control
        Me.optOwner2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOwner2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOwner2.Location = New System.Drawing.Point(16, 171)
        Me.optOwner2.Name = "optOwner2"
        Me.optOwner2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOwner2.Size = New System.Drawing.Size(119, 21)
        Me.optOwner2.TabIndex = 3
        Me.optOwner2.TabStop = True
        Me.optOwner2.Text = "My &Proxy below"
        Me.optOwner2.UseVisualStyleBackColor = True
        '
        'optOwner1
        '
        Me.optOwner1.AutoSize = True
        Me.optOwner1.BackColor = System.Drawing.SystemColors.Control
        Me.optOwner1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOwner1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOwner1.Location = New System.Drawing.Point(16, 140)
        Me.optOwner1.Name = "optOwner1"
        Me.optOwner1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOwner1.Size = New System.Drawing.Size(86, 21)
        Me.optOwner1.TabIndex = 2
        Me.optOwner1.TabStop = True
        Me.optOwner1.Text = "&No Owner"
        Me.optOwner1.UseVisualStyleBackColor = True
        '
        'optOwner0
        '
        Me.optOwner0.AutoSize = True
        Me.optOwner0.BackColor = System.Drawing.SystemColors.Control
        Me.optOwner0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOwner0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOwner0.Location = New System.Drawing.Point(16, 110)
        Me.optOwner0.Name = "optOwner0"
        Me.optOwner0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOwner0.Size = New System.Drawing.Size(45, 21)
        Me.optOwner0.TabIndex = 1
        Me.optOwner0.TabStop = True
        Me.optOwner0.Text = "&Me"
        Me.optOwner0.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(273, 73)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "The available options below may be limited due to who the current owner of the co" & _
    "ntact is, and what rights your system administrator has given you."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(136, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the New Owner"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstUsers)
        Me.Panel1.Location = New System.Drawing.Point(40, 259)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(249, 106)
        Me.Panel1.TabIndex = 10
        '
        'frmSetOwner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(387, 377)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboProxies)
        Me.Controls.Add(Me.optOwner3)
        Me.Controls.Add(Me.optOwner2)
        Me.Controls.Add(Me.optOwner1)
        Me.Controls.Add(Me.optOwner0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetOwner"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assign New Owner to Contact"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
