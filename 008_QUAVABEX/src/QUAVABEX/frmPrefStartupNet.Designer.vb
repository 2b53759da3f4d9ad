Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrefStartupNet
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
	Private WithEvents optAccAuto0 As System.Windows.Forms.RadioButton
	Private WithEvents optAccAuto1 As System.Windows.Forms.RadioButton
	Private WithEvents Frame3 As System.Windows.Forms.GroupBox
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents optToolBar1 As System.Windows.Forms.RadioButton
	Private WithEvents optToolBar0 As System.Windows.Forms.RadioButton
	Private WithEvents FrameIxreria As System.Windows.Forms.GroupBox
	Private WithEvents optCal1 As System.Windows.Forms.RadioButton
	Private WithEvents optCal0 As System.Windows.Forms.RadioButton
	Private WithEvents lblReminders As System.Windows.Forms.Label
	Private WithEvents FrameCalendar As System.Windows.Forms.GroupBox
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents optCal2 As System.Windows.Forms.RadioButton
	'Note: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.optAccAuto0 = New System.Windows.Forms.RadioButton()
        Me.optAccAuto1 = New System.Windows.Forms.RadioButton()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FrameIxreria = New System.Windows.Forms.GroupBox()
        Me.optToolBar1 = New System.Windows.Forms.RadioButton()
        Me.optToolBar0 = New System.Windows.Forms.RadioButton()
        Me.FrameCalendar = New System.Windows.Forms.GroupBox()
        Me.optCal2 = New System.Windows.Forms.RadioButton()
        Me.optCal1 = New System.Windows.Forms.RadioButton()
        Me.optCal0 = New System.Windows.Forms.RadioButton()
        Me.lblReminders = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame3.SuspendLayout()
        Me.FrameIxreria.SuspendLayout()
        Me.FrameCalendar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optAccAuto0)
        Me.Frame3.Controls.Add(Me.optAccAuto1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(15, 41)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(217, 97)
        Me.Frame3.TabIndex = 11
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Check for Updates"
        '
        'optAccAuto0
        '
        Me.optAccAuto0.AutoSize = True
        Me.optAccAuto0.BackColor = System.Drawing.SystemColors.Control
        Me.optAccAuto0.Checked = True
        Me.optAccAuto0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccAuto0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccAuto0.Location = New System.Drawing.Point(48, 26)
        Me.optAccAuto0.Name = "optAccAuto0"
        Me.optAccAuto0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccAuto0.Size = New System.Drawing.Size(61, 21)
        Me.optAccAuto0.TabIndex = 12
        Me.optAccAuto0.TabStop = True
        Me.optAccAuto0.Text = "Never"
        Me.optAccAuto0.UseVisualStyleBackColor = True
        '
        'optAccAuto1
        '
        Me.optAccAuto1.AutoSize = True
        Me.optAccAuto1.BackColor = System.Drawing.SystemColors.Control
        Me.optAccAuto1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccAuto1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccAuto1.Location = New System.Drawing.Point(48, 59)
        Me.optAccAuto1.Name = "optAccAuto1"
        Me.optAccAuto1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccAuto1.Size = New System.Drawing.Size(107, 21)
        Me.optAccAuto1.TabIndex = 13
        Me.optAccAuto1.TabStop = True
        Me.optAccAuto1.Text = "Every 2 weeks"
        Me.optAccAuto1.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(480, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(89, 33)
        Me.cmdSave.TabIndex = 14
        Me.cmdSave.Text = "&OK"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(480, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'FrameIxreria
        '
        Me.FrameIxreria.BackColor = System.Drawing.SystemColors.Control
        Me.FrameIxreria.Controls.Add(Me.optToolBar1)
        Me.FrameIxreria.Controls.Add(Me.optToolBar0)
        Me.FrameIxreria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameIxreria.Location = New System.Drawing.Point(247, 41)
        Me.FrameIxreria.Name = "FrameIxreria"
        Me.FrameIxreria.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameIxreria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameIxreria.Size = New System.Drawing.Size(217, 97)
        Me.FrameIxreria.TabIndex = 8
        Me.FrameIxreria.TabStop = False
        Me.FrameIxreria.Text = "Launch the IXRERIA Tool Bar"
        '
        'optToolBar1
        '
        Me.optToolBar1.AutoSize = True
        Me.optToolBar1.BackColor = System.Drawing.SystemColors.Control
        Me.optToolBar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optToolBar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optToolBar1.Location = New System.Drawing.Point(48, 60)
        Me.optToolBar1.Name = "optToolBar1"
        Me.optToolBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optToolBar1.Size = New System.Drawing.Size(65, 21)
        Me.optToolBar1.TabIndex = 10
        Me.optToolBar1.TabStop = True
        Me.optToolBar1.Text = "Always"
        Me.optToolBar1.UseVisualStyleBackColor = True
        '
        'optToolBar0
        '
        Me.optToolBar0.AutoSize = True
        Me.optToolBar0.BackColor = System.Drawing.SystemColors.Control
        Me.optToolBar0.Checked = True
        Me.optToolBar0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optToolBar0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optToolBar0.Location = New System.Drawing.Point(48, 26)
        Me.optToolBar0.Name = "optToolBar0"
        Me.optToolBar0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optToolBar0.Size = New System.Drawing.Size(61, 21)
        Me.optToolBar0.TabIndex = 9
        Me.optToolBar0.TabStop = True
        Me.optToolBar0.Text = "Never"
        Me.optToolBar0.UseVisualStyleBackColor = True
        '
        'FrameCalendar
        '
        Me.FrameCalendar.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCalendar.Controls.Add(Me.optCal2)
        Me.FrameCalendar.Controls.Add(Me.optCal1)
        Me.FrameCalendar.Controls.Add(Me.optCal0)
        Me.FrameCalendar.Controls.Add(Me.lblReminders)
        Me.FrameCalendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCalendar.Location = New System.Drawing.Point(15, 144)
        Me.FrameCalendar.Name = "FrameCalendar"
        Me.FrameCalendar.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCalendar.Size = New System.Drawing.Size(449, 185)
        Me.FrameCalendar.TabIndex = 2
        Me.FrameCalendar.TabStop = False
        Me.FrameCalendar.Text = "Launch the Calendar"
        '
        'optCal2
        '
        Me.optCal2.AutoSize = True
        Me.optCal2.BackColor = System.Drawing.SystemColors.Control
        Me.optCal2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCal2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCal2.Location = New System.Drawing.Point(48, 111)
        Me.optCal2.Name = "optCal2"
        Me.optCal2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCal2.Size = New System.Drawing.Size(136, 21)
        Me.optCal2.TabIndex = 5
        Me.optCal2.TabStop = True
        Me.optCal2.Text = "Always (minimized)"
        Me.optCal2.UseVisualStyleBackColor = True
        '
        'optCal1
        '
        Me.optCal1.AutoSize = True
        Me.optCal1.BackColor = System.Drawing.SystemColors.Control
        Me.optCal1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCal1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCal1.Location = New System.Drawing.Point(48, 79)
        Me.optCal1.Name = "optCal1"
        Me.optCal1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCal1.Size = New System.Drawing.Size(65, 21)
        Me.optCal1.TabIndex = 4
        Me.optCal1.TabStop = True
        Me.optCal1.Text = "Always"
        Me.optCal1.UseVisualStyleBackColor = True
        '
        'optCal0
        '
        Me.optCal0.AutoSize = True
        Me.optCal0.BackColor = System.Drawing.SystemColors.Control
        Me.optCal0.Checked = True
        Me.optCal0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCal0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCal0.Location = New System.Drawing.Point(48, 47)
        Me.optCal0.Name = "optCal0"
        Me.optCal0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCal0.Size = New System.Drawing.Size(61, 21)
        Me.optCal0.TabIndex = 3
        Me.optCal0.TabStop = True
        Me.optCal0.Text = "Never"
        Me.optCal0.UseVisualStyleBackColor = True
        '
        'lblReminders
        '
        Me.lblReminders.AutoSize = True
        Me.lblReminders.BackColor = System.Drawing.Color.Transparent
        Me.lblReminders.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReminders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReminders.Location = New System.Drawing.Point(40, 152)
        Me.lblReminders.Name = "lblReminders"
        Me.lblReminders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReminders.Size = New System.Drawing.Size(366, 17)
        Me.lblReminders.TabIndex = 6
        Me.lblReminders.Text = "Note: The Calendar must be running for reminders to popup."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(262, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Specify actions when the Phone Book starts."
        '
        'frmPrefStartupNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(578, 341)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.FrameIxreria)
        Me.Controls.Add(Me.FrameCalendar)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrefStartupNet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Phone Book Startup Options"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.FrameIxreria.ResumeLayout(False)
        Me.FrameIxreria.PerformLayout()
        Me.FrameCalendar.ResumeLayout(False)
        Me.FrameCalendar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
