Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDayColorSelectApi
    Inherits System.Windows.Forms.Form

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
        Me.cboRepeat = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.optRepeat0 = New System.Windows.Forms.RadioButton()
        Me.optRepeat2 = New System.Windows.Forms.RadioButton()
        Me.optRepeat1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.spinDayCount = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbWebSelectedColors = New QUAVABEX.rbWebBrowser()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbWebColorKey = New QUAVABEX.rbWebBrowser()
        Me.calDate = New QUAVABEX.rbCalendar4()
        CType(Me.spinDayCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboRepeat
        '
        Me.cboRepeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRepeat.BackColor = System.Drawing.SystemColors.Window
        Me.cboRepeat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRepeat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRepeat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRepeat.Location = New System.Drawing.Point(302, 211)
        Me.cboRepeat.Name = "cboRepeat"
        Me.cboRepeat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRepeat.Size = New System.Drawing.Size(161, 25)
        Me.cboRepeat.TabIndex = 13
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(494, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(494, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'optRepeat0
        '
        Me.optRepeat0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optRepeat0.AutoSize = True
        Me.optRepeat0.BackColor = System.Drawing.SystemColors.Control
        Me.optRepeat0.Checked = True
        Me.optRepeat0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRepeat0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRepeat0.Location = New System.Drawing.Point(278, 93)
        Me.optRepeat0.Name = "optRepeat0"
        Me.optRepeat0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRepeat0.Size = New System.Drawing.Size(152, 21)
        Me.optRepeat0.TabIndex = 0
        Me.optRepeat0.TabStop = True
        Me.optRepeat0.Text = "Apply to this day only"
        Me.optRepeat0.UseVisualStyleBackColor = True
        '
        'optRepeat2
        '
        Me.optRepeat2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optRepeat2.AutoSize = True
        Me.optRepeat2.BackColor = System.Drawing.SystemColors.Control
        Me.optRepeat2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRepeat2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRepeat2.Location = New System.Drawing.Point(278, 181)
        Me.optRepeat2.Name = "optRepeat2"
        Me.optRepeat2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRepeat2.Size = New System.Drawing.Size(157, 21)
        Me.optRepeat2.TabIndex = 6
        Me.optRepeat2.TabStop = True
        Me.optRepeat2.Text = "Repeat the colors until"
        Me.optRepeat2.UseVisualStyleBackColor = True
        '
        'optRepeat1
        '
        Me.optRepeat1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optRepeat1.AutoSize = True
        Me.optRepeat1.BackColor = System.Drawing.SystemColors.Control
        Me.optRepeat1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRepeat1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRepeat1.Location = New System.Drawing.Point(278, 125)
        Me.optRepeat1.Name = "optRepeat1"
        Me.optRepeat1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRepeat1.Size = New System.Drawing.Size(150, 21)
        Me.optRepeat1.TabIndex = 4
        Me.optRepeat1.TabStop = True
        Me.optRepeat1.Text = "Repeat the colors for"
        Me.optRepeat1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(382, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "additional days"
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
        Me.lblHeading.Size = New System.Drawing.Size(93, 17)
        Me.lblHeading.TabIndex = 3
        Me.lblHeading.Text = "Day Colors for"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(463, 57)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Click on items from the 'Available Day Colors' list below to add them to the 'Sel" & _
            "ected Colors' list.  Click on items in the 'Selected Colors' list to remove them" & _
            " from the list."
        '
        'spinDayCount
        '
        Me.spinDayCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spinDayCount.Location = New System.Drawing.Point(320, 153)
        Me.spinDayCount.Name = "spinDayCount"
        Me.spinDayCount.Size = New System.Drawing.Size(52, 25)
        Me.spinDayCount.TabIndex = 14
        Me.spinDayCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.rbWebSelectedColors)
        Me.Panel1.Location = New System.Drawing.Point(8, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(247, 105)
        Me.Panel1.TabIndex = 15
        '
        'rbWebSelectedColors
        '
        Me.rbWebSelectedColors.AllowDrop = True
        Me.rbWebSelectedColors.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebSelectedColors.DisableHyperlinks = False
        Me.rbWebSelectedColors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebSelectedColors.DroppedEventEnabled = True
        Me.rbWebSelectedColors.EditMode = False
        Me.rbWebSelectedColors.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebSelectedColors.Location = New System.Drawing.Point(0, 0)
        Me.rbWebSelectedColors.Name = "rbWebSelectedColors"
        Me.rbWebSelectedColors.PrintBackgroundForceOff = False
        Me.rbWebSelectedColors.PrintBackgroundForceOn = False
        Me.rbWebSelectedColors.PrintPageSetupFooter = Nothing
        Me.rbWebSelectedColors.PrintPageSetupHeader = Nothing
        Me.rbWebSelectedColors.PrintPageSetupOverride = False
        Me.rbWebSelectedColors.Size = New System.Drawing.Size(247, 105)
        Me.rbWebSelectedColors.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.rbWebColorKey)
        Me.Panel2.Location = New System.Drawing.Point(8, 203)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(247, 249)
        Me.Panel2.TabIndex = 16
        '
        'rbWebColorKey
        '
        Me.rbWebColorKey.AllowDrop = True
        Me.rbWebColorKey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebColorKey.DisableHyperlinks = False
        Me.rbWebColorKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbWebColorKey.DroppedEventEnabled = True
        Me.rbWebColorKey.EditMode = False
        Me.rbWebColorKey.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebColorKey.Location = New System.Drawing.Point(0, 0)
        Me.rbWebColorKey.Name = "rbWebColorKey"
        Me.rbWebColorKey.PrintBackgroundForceOff = False
        Me.rbWebColorKey.PrintBackgroundForceOn = False
        Me.rbWebColorKey.PrintPageSetupFooter = Nothing
        Me.rbWebColorKey.PrintPageSetupHeader = Nothing
        Me.rbWebColorKey.PrintPageSetupOverride = False
        Me.rbWebColorKey.Size = New System.Drawing.Size(247, 249)
        Me.rbWebColorKey.TabIndex = 0
        '
        'calDate
        '
        Me.calDate.AllowDrop = True
        Me.calDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calDate.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calDate.CloseButtonOn = False
        Me.calDate.DayColor2On = False
        Me.calDate.DayTagColorOn = False
        Me.calDate.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
        Me.calDate.FocusFrame = True
        Me.calDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calDate.HeadingIsBold = False
        Me.calDate.HideHeading = False
        Me.calDate.Location = New System.Drawing.Point(286, 243)
        Me.calDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calDate.Name = "calDate"
        Me.calDate.ScrollMonthOn = True
        Me.calDate.ScrollYearOn = True
        Me.calDate.ShowNextMonth = False
        Me.calDate.ShowPrevMonth = False
        Me.calDate.Size = New System.Drawing.Size(193, 169)
        Me.calDate.StartOnMonday = False
        Me.calDate.TabIndex = 7
        Me.calDate.TodayColor = CType(255, Long)
        Me.calDate.TodayIsBold = True
        Me.calDate.TodayIsColored = True
        '
        'frmDayColorSelectApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(584, 461)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.spinDayCount)
        Me.Controls.Add(Me.cboRepeat)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.optRepeat0)
        Me.Controls.Add(Me.calDate)
        Me.Controls.Add(Me.optRepeat2)
        Me.Controls.Add(Me.optRepeat1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDayColorSelectApi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Day Colors"
        CType(Me.spinDayCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cboRepeat As System.Windows.Forms.ComboBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents optRepeat0 As System.Windows.Forms.RadioButton
    Private WithEvents calDate As QUAVABEX.rbCalendar4
    Private WithEvents optRepeat2 As System.Windows.Forms.RadioButton
    Private WithEvents optRepeat1 As System.Windows.Forms.RadioButton
    Private WithEvents rbWebSelectedColors As QUAVABEX.rbWebBrowser
    Private WithEvents rbWebColorKey As QUAVABEX.rbWebBrowser
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblHeading As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents spinDayCount As System.Windows.Forms.NumericUpDown
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel2 As System.Windows.Forms.Panel
End Class
End Namespace
