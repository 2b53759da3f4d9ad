Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrintMonthOpts
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents chkLocation As System.Windows.Forms.CheckBox
	Private WithEvents chkPriority As System.Windows.Forms.CheckBox
	Private WithEvents chkDueDate As System.Windows.Forms.CheckBox
	Private WithEvents chkStartTime As System.Windows.Forms.CheckBox
	Private WithEvents chkSubject As System.Windows.Forms.CheckBox
	Private WithEvents chkComments As System.Windows.Forms.CheckBox
	Private WithEvents chkContactLinks As System.Windows.Forms.CheckBox
	Private WithEvents chkEndTime As System.Windows.Forms.CheckBox
	Private WithEvents fraItem As System.Windows.Forms.GroupBox
	Private WithEvents chkCompletedTasks As System.Windows.Forms.CheckBox
	Private WithEvents chkTasks As System.Windows.Forms.CheckBox
	Private WithEvents chkAppts As System.Windows.Forms.CheckBox
	Private WithEvents chkAllDayEvents As System.Windows.Forms.CheckBox
	Private WithEvents chkDayColorDesc As System.Windows.Forms.CheckBox
	Private WithEvents fraDay As System.Windows.Forms.GroupBox
	Private WithEvents chkBlankPages As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.fraItem = New System.Windows.Forms.GroupBox()
		Me.chkLocation = New System.Windows.Forms.CheckBox()
		Me.chkPriority = New System.Windows.Forms.CheckBox()
		Me.chkDueDate = New System.Windows.Forms.CheckBox()
		Me.chkStartTime = New System.Windows.Forms.CheckBox()
		Me.chkSubject = New System.Windows.Forms.CheckBox()
		Me.chkComments = New System.Windows.Forms.CheckBox()
		Me.chkContactLinks = New System.Windows.Forms.CheckBox()
		Me.chkEndTime = New System.Windows.Forms.CheckBox()
		Me.fraDay = New System.Windows.Forms.GroupBox()
		Me.chkCompletedTasks = New System.Windows.Forms.CheckBox()
		Me.chkTasks = New System.Windows.Forms.CheckBox()
		Me.chkAppts = New System.Windows.Forms.CheckBox()
		Me.chkAllDayEvents = New System.Windows.Forms.CheckBox()
		Me.chkDayColorDesc = New System.Windows.Forms.CheckBox()
		Me.chkBlankPages = New System.Windows.Forms.CheckBox()
		Me.fraItem.SuspendLayout()
		Me.fraDay.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(440, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 22
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(440, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(81, 33)
		Me.cmdSave.TabIndex = 21
		Me.cmdSave.Text = "C&ontinue"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'fraItem
		'
		Me.fraItem.BackColor = System.Drawing.SystemColors.Control
		Me.fraItem.Controls.Add(Me.chkLocation)
		Me.fraItem.Controls.Add(Me.chkPriority)
		Me.fraItem.Controls.Add(Me.chkDueDate)
		Me.fraItem.Controls.Add(Me.chkStartTime)
		Me.fraItem.Controls.Add(Me.chkSubject)
		Me.fraItem.Controls.Add(Me.chkComments)
		Me.fraItem.Controls.Add(Me.chkContactLinks)
		Me.fraItem.Controls.Add(Me.chkEndTime)
		Me.fraItem.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraItem.Location = New System.Drawing.Point(8, 198)
		Me.fraItem.Name = "fraItem"
		Me.fraItem.Padding = New System.Windows.Forms.Padding(0)
		Me.fraItem.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraItem.Size = New System.Drawing.Size(409, 145)
		Me.fraItem.TabIndex = 12
		Me.fraItem.TabStop = False
		Me.fraItem.Text = "Information to &Print on Each Item"
		'
		'chkLocation
		'
		Me.chkLocation.AutoSize = True
		Me.chkLocation.BackColor = System.Drawing.SystemColors.Control
		Me.chkLocation.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLocation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLocation.Location = New System.Drawing.Point(208, 110)
		Me.chkLocation.Name = "chkLocation"
		Me.chkLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLocation.Size = New System.Drawing.Size(76, 21)
		Me.chkLocation.TabIndex = 20
		Me.chkLocation.Text = "Location"
		Me.chkLocation.UseVisualStyleBackColor = True
		'
		'chkPriority
		'
		Me.chkPriority.AutoSize = True
		Me.chkPriority.BackColor = System.Drawing.SystemColors.Control
		Me.chkPriority.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPriority.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPriority.Location = New System.Drawing.Point(16, 110)
		Me.chkPriority.Name = "chkPriority"
		Me.chkPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPriority.Size = New System.Drawing.Size(105, 21)
		Me.chkPriority.TabIndex = 16
		Me.chkPriority.Text = "Priority (Task)"
		Me.chkPriority.UseVisualStyleBackColor = True
		'
		'chkDueDate
		'
		Me.chkDueDate.AutoSize = True
		Me.chkDueDate.BackColor = System.Drawing.SystemColors.Control
		Me.chkDueDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDueDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDueDate.Location = New System.Drawing.Point(16, 82)
		Me.chkDueDate.Name = "chkDueDate"
		Me.chkDueDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDueDate.Size = New System.Drawing.Size(118, 21)
		Me.chkDueDate.TabIndex = 15
		Me.chkDueDate.Text = "Due Date (Task)"
		Me.chkDueDate.UseVisualStyleBackColor = True
		'
		'chkStartTime
		'
		Me.chkStartTime.AutoSize = True
		Me.chkStartTime.BackColor = System.Drawing.SystemColors.Control
		Me.chkStartTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStartTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStartTime.Location = New System.Drawing.Point(16, 26)
		Me.chkStartTime.Name = "chkStartTime"
		Me.chkStartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStartTime.Size = New System.Drawing.Size(126, 21)
		Me.chkStartTime.TabIndex = 13
		Me.chkStartTime.Text = "Start Time (Appt)"
		Me.chkStartTime.UseVisualStyleBackColor = True
		'
		'chkSubject
		'
		Me.chkSubject.AutoSize = True
		Me.chkSubject.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubject.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubject.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubject.Location = New System.Drawing.Point(208, 26)
		Me.chkSubject.Name = "chkSubject"
		Me.chkSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubject.Size = New System.Drawing.Size(69, 21)
		Me.chkSubject.TabIndex = 17
		Me.chkSubject.Text = "Subject"
		Me.chkSubject.UseVisualStyleBackColor = True
		'
		'chkComments
		'
		Me.chkComments.AutoSize = True
		Me.chkComments.BackColor = System.Drawing.SystemColors.Control
		Me.chkComments.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkComments.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkComments.Location = New System.Drawing.Point(208, 82)
		Me.chkComments.Name = "chkComments"
		Me.chkComments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkComments.Size = New System.Drawing.Size(89, 21)
		Me.chkComments.TabIndex = 19
		Me.chkComments.Text = "Comments"
		Me.chkComments.UseVisualStyleBackColor = True
		'
		'chkContactLinks
		'
		Me.chkContactLinks.AutoSize = True
		Me.chkContactLinks.BackColor = System.Drawing.SystemColors.Control
		Me.chkContactLinks.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkContactLinks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkContactLinks.Location = New System.Drawing.Point(208, 54)
		Me.chkContactLinks.Name = "chkContactLinks"
		Me.chkContactLinks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkContactLinks.Size = New System.Drawing.Size(103, 21)
		Me.chkContactLinks.TabIndex = 18
		Me.chkContactLinks.Text = "Contact Links"
		Me.chkContactLinks.UseVisualStyleBackColor = True
		'
		'chkEndTime
		'
		Me.chkEndTime.AutoSize = True
		Me.chkEndTime.BackColor = System.Drawing.SystemColors.Control
		Me.chkEndTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEndTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEndTime.Location = New System.Drawing.Point(16, 54)
		Me.chkEndTime.Name = "chkEndTime"
		Me.chkEndTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEndTime.Size = New System.Drawing.Size(121, 21)
		Me.chkEndTime.TabIndex = 14
		Me.chkEndTime.Text = "End Time (Appt)"
		Me.chkEndTime.UseVisualStyleBackColor = True
		'
		'fraDay
		'
		Me.fraDay.BackColor = System.Drawing.SystemColors.Control
		Me.fraDay.Controls.Add(Me.chkCompletedTasks)
		Me.fraDay.Controls.Add(Me.chkTasks)
		Me.fraDay.Controls.Add(Me.chkAppts)
		Me.fraDay.Controls.Add(Me.chkAllDayEvents)
		Me.fraDay.Controls.Add(Me.chkDayColorDesc)
		Me.fraDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDay.Location = New System.Drawing.Point(8, 70)
		Me.fraDay.Name = "fraDay"
		Me.fraDay.Padding = New System.Windows.Forms.Padding(0)
		Me.fraDay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDay.Size = New System.Drawing.Size(409, 121)
		Me.fraDay.TabIndex = 3
		Me.fraDay.TabStop = False
		Me.fraDay.Text = "Items to Print on Each &Day"
		'
		'chkCompletedTasks
		'
		Me.chkCompletedTasks.AutoSize = True
		Me.chkCompletedTasks.BackColor = System.Drawing.SystemColors.Control
		Me.chkCompletedTasks.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkCompletedTasks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkCompletedTasks.Location = New System.Drawing.Point(208, 54)
		Me.chkCompletedTasks.Name = "chkCompletedTasks"
		Me.chkCompletedTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkCompletedTasks.Size = New System.Drawing.Size(126, 21)
		Me.chkCompletedTasks.TabIndex = 8
		Me.chkCompletedTasks.Text = "Completed Tasks"
		Me.chkCompletedTasks.UseVisualStyleBackColor = True
		'
		'chkTasks
		'
		Me.chkTasks.AutoSize = True
		Me.chkTasks.BackColor = System.Drawing.SystemColors.Control
		Me.chkTasks.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTasks.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTasks.Location = New System.Drawing.Point(208, 26)
		Me.chkTasks.Name = "chkTasks"
		Me.chkTasks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTasks.Size = New System.Drawing.Size(58, 21)
		Me.chkTasks.TabIndex = 7
		Me.chkTasks.Text = "Tasks"
		Me.chkTasks.UseVisualStyleBackColor = True
		'
		'chkAppts
		'
		Me.chkAppts.AutoSize = True
		Me.chkAppts.BackColor = System.Drawing.SystemColors.Control
		Me.chkAppts.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAppts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAppts.Location = New System.Drawing.Point(16, 82)
		Me.chkAppts.Name = "chkAppts"
		Me.chkAppts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAppts.Size = New System.Drawing.Size(108, 21)
		Me.chkAppts.TabIndex = 6
		Me.chkAppts.Text = "Appointments"
		Me.chkAppts.UseVisualStyleBackColor = True
		'
		'chkAllDayEvents
		'
		Me.chkAllDayEvents.AutoSize = True
		Me.chkAllDayEvents.BackColor = System.Drawing.SystemColors.Control
		Me.chkAllDayEvents.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAllDayEvents.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAllDayEvents.Location = New System.Drawing.Point(16, 54)
		Me.chkAllDayEvents.Name = "chkAllDayEvents"
		Me.chkAllDayEvents.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAllDayEvents.Size = New System.Drawing.Size(108, 21)
		Me.chkAllDayEvents.TabIndex = 5
		Me.chkAllDayEvents.Text = "All Day Events"
		Me.chkAllDayEvents.UseVisualStyleBackColor = True
		'
		'chkDayColorDesc
		'
		Me.chkDayColorDesc.AutoSize = True
		Me.chkDayColorDesc.BackColor = System.Drawing.SystemColors.Control
		Me.chkDayColorDesc.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDayColorDesc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDayColorDesc.Location = New System.Drawing.Point(16, 26)
		Me.chkDayColorDesc.Name = "chkDayColorDesc"
		Me.chkDayColorDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDayColorDesc.Size = New System.Drawing.Size(161, 21)
		Me.chkDayColorDesc.TabIndex = 4
		Me.chkDayColorDesc.Text = "Day Color Descriptions"
		Me.chkDayColorDesc.UseVisualStyleBackColor = True
		'
		'chkBlankPages
		'
		Me.chkBlankPages.AutoSize = True
		Me.chkBlankPages.BackColor = System.Drawing.SystemColors.Control
		Me.chkBlankPages.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkBlankPages.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBlankPages.Location = New System.Drawing.Point(25, 24)
		Me.chkBlankPages.Name = "chkBlankPages"
		Me.chkBlankPages.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkBlankPages.Size = New System.Drawing.Size(200, 21)
		Me.chkBlankPages.TabIndex = 1
		Me.chkBlankPages.Text = "Print &Blank Monthly Calendars"
		Me.chkBlankPages.UseVisualStyleBackColor = True
		'
		'frmPrintMonthOpts
		'
		Me.AcceptButton = Me.cmdSave
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(530, 352)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.fraItem)
		Me.Controls.Add(Me.fraDay)
		Me.Controls.Add(Me.chkBlankPages)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPrintMonthOpts"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Print Months Options"
		Me.fraItem.ResumeLayout(False)
		Me.fraItem.PerformLayout()
		Me.fraDay.ResumeLayout(False)
		Me.fraDay.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
End Namespace
