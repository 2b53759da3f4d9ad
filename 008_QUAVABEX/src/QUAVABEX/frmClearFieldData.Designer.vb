Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearFieldData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Private WithEvents txtSet As System.Windows.Forms.TextBox
	Private WithEvents optClear1 As System.Windows.Forms.RadioButton
	Private WithEvents optClear0 As System.Windows.Forms.RadioButton
	Private WithEvents Frame1 As System.Windows.Forms.GroupBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents lstFields As System.Windows.Forms.ListBox
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Panel1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtSet = New System.Windows.Forms.TextBox()
        Me.optClear1 = New System.Windows.Forms.RadioButton()
        Me.optClear0 = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lstFields = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Frame1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtSet)
        Me.Frame1.Controls.Add(Me.optClear1)
        Me.Frame1.Controls.Add(Me.optClear0)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 368)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(385, 97)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Clear or Set the Value?"
        '
        'txtSet
        '
        Me.txtSet.AcceptsReturn = True
        Me.txtSet.BackColor = System.Drawing.SystemColors.Window
        Me.txtSet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSet.Location = New System.Drawing.Point(176, 56)
        Me.txtSet.MaxLength = 0
        Me.txtSet.Name = "txtSet"
        Me.txtSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSet.Size = New System.Drawing.Size(201, 25)
        Me.txtSet.TabIndex = 8
        '
        'optClear1
        '
        Me.optClear1.AutoSize = True
        Me.optClear1.BackColor = System.Drawing.SystemColors.Control
        Me.optClear1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optClear1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optClear1.Location = New System.Drawing.Point(24, 56)
        Me.optClear1.Name = "optClear1"
        Me.optClear1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optClear1.Size = New System.Drawing.Size(120, 21)
        Me.optClear1.TabIndex = 7
        Me.optClear1.TabStop = True
        Me.optClear1.Text = "Set the Value to:"
        Me.optClear1.UseVisualStyleBackColor = True
        '
        'optClear0
        '
        Me.optClear0.AutoSize = True
        Me.optClear0.BackColor = System.Drawing.SystemColors.Control
        Me.optClear0.Checked = True
        Me.optClear0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optClear0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optClear0.Location = New System.Drawing.Point(24, 24)
        Me.optClear0.Name = "optClear0"
        Me.optClear0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optClear0.Size = New System.Drawing.Size(113, 21)
        Me.optClear0.TabIndex = 6
        Me.optClear0.TabStop = True
        Me.optClear0.Text = "Clear the Value"
        Me.optClear0.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(424, 64)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(424, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 49)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "&Make Changes"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lstFields
        '
        Me.lstFields.BackColor = System.Drawing.SystemColors.Window
        Me.lstFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFields.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFields.ItemHeight = 17
        Me.lstFields.Location = New System.Drawing.Point(0, 0)
        Me.lstFields.Name = "lstFields"
        Me.lstFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFields.Size = New System.Drawing.Size(393, 230)
        Me.lstFields.Sorted = True
        Me.lstFields.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Field to Clear"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(413, 99)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "This feature clears or sets custom field data for each contact in the Current Sea" & _
            "rch Result." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WARNING: You cannot" & _
            " 'undo' this feature."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstFields)
        Me.Panel1.Location = New System.Drawing.Point(8, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(393, 230)
        Me.Panel1.TabIndex = 11
        '
        'frmClearFieldData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(515, 483)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClearFieldData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clear or Set Field Data"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
