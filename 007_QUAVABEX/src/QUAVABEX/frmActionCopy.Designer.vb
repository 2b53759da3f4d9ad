Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmActionCopy
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkViewDate = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblTaskNote = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.calDate = New QUAVABEX.rbCalendar4()
        Me.cmdTomorrow = New System.Windows.Forms.Button()
        Me.cmdToday = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkViewDate
        '
        Me.chkViewDate.AutoSize = True
        Me.chkViewDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkViewDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkViewDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkViewDate.Location = New System.Drawing.Point(8, 256)
        Me.chkViewDate.Name = "chkViewDate"
        Me.chkViewDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkViewDate.Size = New System.Drawing.Size(242, 21)
        Me.chkViewDate.TabIndex = 2
        Me.chkViewDate.Text = "Change the view to the selected date"
        Me.chkViewDate.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(232, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(232, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblTaskNote
        '
        Me.lblTaskNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTaskNote.BackColor = System.Drawing.Color.Transparent
        Me.lblTaskNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaskNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaskNote.Location = New System.Drawing.Point(216, 112)
        Me.lblTaskNote.Name = "lblTaskNote"
        Me.lblTaskNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaskNote.Size = New System.Drawing.Size(94, 104)
        Me.lblTaskNote.TabIndex = 7
        Me.lblTaskNote.Text = "Tasks can only be copied to dates in the future."
        Me.lblTaskNote.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeading.Size = New System.Drawing.Size(83, 17)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Copy Task to"
        '
        'calDate
        '
        Me.calDate.AllowDrop = True
        Me.calDate.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calDate.CloseButtonOn = False
        Me.calDate.DayColor2On = False
        Me.calDate.DayTagColorOn = False
        Me.calDate.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
        Me.calDate.FocusFrame = True
        Me.calDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calDate.HeadingIsBold = False
        Me.calDate.HideHeading = False
        Me.calDate.Location = New System.Drawing.Point(8, 32)
        Me.calDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calDate.Name = "calDate"
        Me.calDate.ScrollMonthOn = True
        Me.calDate.ScrollYearOn = True
        Me.calDate.ShowNextMonth = False
        Me.calDate.ShowPrevMonth = False
        Me.calDate.Size = New System.Drawing.Size(201, 185)
        Me.calDate.StartOnMonday = False
        Me.calDate.TabIndex = 1
        Me.calDate.TodayColor = 255
        Me.calDate.TodayIsBold = True
        Me.calDate.TodayIsColored = True
        '
        'cmdTomorrow
        '
        Me.cmdTomorrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTomorrow.Location = New System.Drawing.Point(120, 224)
        Me.cmdTomorrow.Name = "cmdTomorrow"
        Me.cmdTomorrow.Size = New System.Drawing.Size(81, 27)
        Me.cmdTomorrow.TabIndex = 4
        Me.cmdTomorrow.Text = "Tomorrow"
        '
        'cmdToday
        '
        Me.cmdToday.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToday.Location = New System.Drawing.Point(33, 224)
        Me.cmdToday.Name = "cmdToday"
        Me.cmdToday.Size = New System.Drawing.Size(81, 27)
        Me.cmdToday.TabIndex = 3
        Me.cmdToday.Text = "Today"
        Me.cmdToday.UseVisualStyleBackColor = True
        '
        'frmActionCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(321, 284)
        Me.Controls.Add(Me.cmdToday)
        Me.Controls.Add(Me.chkViewDate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.calDate)
        Me.Controls.Add(Me.cmdTomorrow)
        Me.Controls.Add(Me.lblTaskNote)
        Me.Controls.Add(Me.lblHeading)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActionCopy"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Task"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkViewDate As System.Windows.Forms.CheckBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents calDate As rbCalendar4
    Private WithEvents cmdTomorrow As System.Windows.Forms.Button
    Private WithEvents cmdToday As System.Windows.Forms.Button
    Private WithEvents lblTaskNote As System.Windows.Forms.Label
    Private WithEvents lblHeading As System.Windows.Forms.Label
End Class
End Namespace
