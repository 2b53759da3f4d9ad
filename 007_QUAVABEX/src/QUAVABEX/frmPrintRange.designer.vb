Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintRange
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
	Private WithEvents cmdToday As rbButtonThin
	Private WithEvents cmdMonth As rbButtonThin
	Private WithEvents cmdWorkWeek As rbButtonThin
	Private WithEvents cmdWeek As rbButtonThin
	Private WithEvents cmdDay As rbButtonThin
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private WithEvents calTo As rbCalendar4
	Private WithEvents calFrom As rbCalendar4
	Private WithEvents lblTotal As System.Windows.Forms.Label
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents lblTo As System.Windows.Forms.Label
	Private WithEvents lblFrom As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdToday = New rbButtonThin
		Me.cmdMonth = New rbButtonThin
		Me.cmdWorkWeek = New rbButtonThin
		Me.cmdWeek = New rbButtonThin
		Me.cmdDay = New rbButtonThin
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.calTo = New rbCalendar4
		Me.calFrom = New rbCalendar4
		Me.lblTotal = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblTo = New System.Windows.Forms.Label
		Me.lblFrom = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdToday.Alignment = 0
		Me.cmdToday.Caption = "Today"
		Me.cmdToday.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdToday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdToday.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdToday.HighlightWidth = 1
		Me.cmdToday.Location = New System.Drawing.Point(80, 324)
		Me.cmdToday.Name = "cmdToday"
		Me.cmdToday.Size = New System.Drawing.Size(57, 27)
		Me.cmdToday.TabIndex = 12
		Me.cmdMonth.Alignment = 0
		Me.cmdMonth.Caption = "Month"
		Me.cmdMonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMonth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMonth.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdMonth.HighlightWidth = 0
		Me.cmdMonth.Location = New System.Drawing.Point(368, 324)
		Me.cmdMonth.Name = "cmdMonth"
		Me.cmdMonth.Size = New System.Drawing.Size(57, 27)
		Me.cmdMonth.TabIndex = 10
		Me.cmdWorkWeek.Alignment = 0
		Me.cmdWorkWeek.Caption = "Week (M-F)"
		Me.cmdWorkWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWorkWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWorkWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdWorkWeek.HighlightWidth = 0
		Me.cmdWorkWeek.Location = New System.Drawing.Point(272, 324)
		Me.cmdWorkWeek.Name = "cmdWorkWeek"
		Me.cmdWorkWeek.Size = New System.Drawing.Size(89, 27)
		Me.cmdWorkWeek.TabIndex = 9
		Me.cmdWeek.Alignment = 0
		Me.cmdWeek.Caption = "Week"
		Me.cmdWeek.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWeek.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWeek.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdWeek.HighlightWidth = 0
		Me.cmdWeek.Location = New System.Drawing.Point(208, 324)
		Me.cmdWeek.Name = "cmdWeek"
		Me.cmdWeek.Size = New System.Drawing.Size(57, 27)
		Me.cmdWeek.TabIndex = 8
		Me.cmdDay.Alignment = 0
		Me.cmdDay.Caption = "Day"
		Me.cmdDay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDay.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.cmdDay.HighlightWidth = 0
		Me.cmdDay.Location = New System.Drawing.Point(144, 324)
		Me.cmdDay.Name = "cmdDay"
		Me.cmdDay.Size = New System.Drawing.Size(57, 27)
		Me.cmdDay.TabIndex = 7
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(456, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 6
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(456, 8)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(81, 33)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "C&ontinue"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.calTo.AllowDrop = True
		Me.calTo.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
		Me.calTo.CloseButtonOn = False
		Me.calTo.DayColor2On = False
		Me.calTo.DayTagColorOn = False
		Me.calTo.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
		Me.calTo.FocusFrame = True
		Me.calTo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.calTo.HeadingIsBold = False
		Me.calTo.HideHeading = False
		Me.calTo.Location = New System.Drawing.Point(232, 64)
		Me.calTo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.calTo.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.calTo.Name = "calTo"
		Me.calTo.ScrollMonthOn = True
		Me.calTo.ScrollYearOn = True
		Me.calTo.ShowNextMonth = False
		Me.calTo.ShowPrevMonth = False
		Me.calTo.Size = New System.Drawing.Size(193, 209)
		Me.calTo.StartOnMonday = False
		Me.calTo.TabIndex = 2
		Me.calTo.TodayColor = 255
		Me.calTo.TodayIsBold = True
		Me.calTo.TodayIsColored = True
		Me.calFrom.AllowDrop = True
		Me.calFrom.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
		Me.calFrom.CloseButtonOn = False
		Me.calFrom.DayColor2On = False
		Me.calFrom.DayTagColorOn = False
		Me.calFrom.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
		Me.calFrom.FocusFrame = True
		Me.calFrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.calFrom.HeadingIsBold = False
		Me.calFrom.HideHeading = False
		Me.calFrom.Location = New System.Drawing.Point(16, 64)
		Me.calFrom.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
		Me.calFrom.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.calFrom.Name = "calFrom"
		Me.calFrom.ScrollMonthOn = True
		Me.calFrom.ScrollYearOn = True
		Me.calFrom.ShowNextMonth = False
		Me.calFrom.ShowPrevMonth = False
		Me.calFrom.Size = New System.Drawing.Size(193, 209)
		Me.calFrom.StartOnMonday = False
		Me.calFrom.TabIndex = 1
		Me.calFrom.TodayColor = 255
		Me.calFrom.TodayIsBold = True
		Me.calFrom.TodayIsColored = True
		Me.lblTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblTotal.BackColor = System.Drawing.Color.Transparent
		Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotal.Location = New System.Drawing.Point(16, 286)
		Me.lblTotal.Name = "lblTotal"
		Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotal.Size = New System.Drawing.Size(409, 33)
		Me.lblTotal.TabIndex = 13
		Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 331)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(45, 17)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "Select:"
		Me.lblTo.AutoSize = True
		Me.lblTo.BackColor = System.Drawing.Color.Transparent
		Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTo.Location = New System.Drawing.Point(240, 40)
		Me.lblTo.Name = "lblTo"
		Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTo.Size = New System.Drawing.Size(22, 17)
		Me.lblTo.TabIndex = 4
		Me.lblTo.Text = "To"
		Me.lblFrom.AutoSize = True
		Me.lblFrom.BackColor = System.Drawing.Color.Transparent
		Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrom.Location = New System.Drawing.Point(24, 40)
		Me.lblFrom.Name = "lblFrom"
		Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrom.Size = New System.Drawing.Size(38, 17)
		Me.lblFrom.TabIndex = 3
		Me.lblFrom.Text = "From"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(182, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Select the Date Range to Print"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = cmdCancel
		Me.ClientSize = New System.Drawing.Size(542, 357)
		Me.Controls.Add(cmdToday)
		Me.Controls.Add(cmdMonth)
		Me.Controls.Add(cmdWorkWeek)
		Me.Controls.Add(cmdWeek)
		Me.Controls.Add(cmdDay)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(calTo)
		Me.Controls.Add(calFrom)
		Me.Controls.Add(lblTotal)
		Me.Controls.Add(Label2)
		Me.Controls.Add(lblTo)
		Me.Controls.Add(lblFrom)
		Me.Controls.Add(Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPrintRange"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Print Date Range"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

#End Region 
End Class
End Namespace
