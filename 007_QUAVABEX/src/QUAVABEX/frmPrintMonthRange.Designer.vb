Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrintMonthRange
#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    Private WithEvents cboSelectYear As System.Windows.Forms.ComboBox
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents optStarting As System.Windows.Forms.RadioButton
    Private WithEvents optSelectYear As System.Windows.Forms.RadioButton
    Private WithEvents optNextYear As System.Windows.Forms.RadioButton
    Private WithEvents optThisYear As System.Windows.Forms.RadioButton
    Private WithEvents optNextMonth As System.Windows.Forms.RadioButton
    Private WithEvents optThisMonth As System.Windows.Forms.RadioButton
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cboStartMonth As System.Windows.Forms.ComboBox
    Private WithEvents cboStartYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cboForMonths As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboSelectYear = New System.Windows.Forms.ComboBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.optStarting = New System.Windows.Forms.RadioButton
        Me.optSelectYear = New System.Windows.Forms.RadioButton
        Me.optNextYear = New System.Windows.Forms.RadioButton
        Me.optThisYear = New System.Windows.Forms.RadioButton
        Me.optNextMonth = New System.Windows.Forms.RadioButton
        Me.optThisMonth = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboStartMonth = New System.Windows.Forms.ComboBox
        Me.cboStartYear = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboForMonths = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboSelectYear
        '
        Me.cboSelectYear.BackColor = System.Drawing.SystemColors.Window
        Me.cboSelectYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSelectYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSelectYear.Location = New System.Drawing.Point(154, 283)
        Me.cboSelectYear.Name = "cboSelectYear"
        Me.cboSelectYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSelectYear.Size = New System.Drawing.Size(97, 25)
        Me.cboSelectYear.TabIndex = 6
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
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.Text = "C&ontinue"
        Me.cmdSave.UseVisualStyleBackColor = True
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
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'optStarting
        '
        Me.optStarting.AutoSize = True
        Me.optStarting.BackColor = System.Drawing.SystemColors.Control
        Me.optStarting.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStarting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStarting.Location = New System.Drawing.Point(51, 110)
        Me.optStarting.Name = "optStarting"
        Me.optStarting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStarting.Size = New System.Drawing.Size(71, 21)
        Me.optStarting.TabIndex = 9
        Me.optStarting.TabStop = True
        Me.optStarting.Text = "Starting"
        Me.optStarting.UseVisualStyleBackColor = True
        '
        'optSelectYear
        '
        Me.optSelectYear.AutoSize = True
        Me.optSelectYear.BackColor = System.Drawing.SystemColors.Control
        Me.optSelectYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSelectYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelectYear.Location = New System.Drawing.Point(51, 284)
        Me.optSelectYear.Name = "optSelectYear"
        Me.optSelectYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSelectYear.Size = New System.Drawing.Size(89, 21)
        Me.optSelectYear.TabIndex = 5
        Me.optSelectYear.TabStop = True
        Me.optSelectYear.Text = "Select Year"
        Me.optSelectYear.UseVisualStyleBackColor = True
        '
        'optNextYear
        '
        Me.optNextYear.AutoSize = True
        Me.optNextYear.BackColor = System.Drawing.SystemColors.Control
        Me.optNextYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNextYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNextYear.Location = New System.Drawing.Point(51, 248)
        Me.optNextYear.Name = "optNextYear"
        Me.optNextYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNextYear.Size = New System.Drawing.Size(82, 21)
        Me.optNextYear.TabIndex = 4
        Me.optNextYear.TabStop = True
        Me.optNextYear.Text = "Next Year"
        Me.optNextYear.UseVisualStyleBackColor = True
        '
        'optThisYear
        '
        Me.optThisYear.AutoSize = True
        Me.optThisYear.BackColor = System.Drawing.SystemColors.Control
        Me.optThisYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.optThisYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optThisYear.Location = New System.Drawing.Point(51, 212)
        Me.optThisYear.Name = "optThisYear"
        Me.optThisYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optThisYear.Size = New System.Drawing.Size(78, 21)
        Me.optThisYear.TabIndex = 3
        Me.optThisYear.TabStop = True
        Me.optThisYear.Text = "This Year"
        Me.optThisYear.UseVisualStyleBackColor = True
        '
        'optNextMonth
        '
        Me.optNextMonth.AutoSize = True
        Me.optNextMonth.BackColor = System.Drawing.SystemColors.Control
        Me.optNextMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNextMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNextMonth.Location = New System.Drawing.Point(51, 74)
        Me.optNextMonth.Name = "optNextMonth"
        Me.optNextMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNextMonth.Size = New System.Drawing.Size(95, 21)
        Me.optNextMonth.TabIndex = 2
        Me.optNextMonth.TabStop = True
        Me.optNextMonth.Text = "Next Month"
        Me.optNextMonth.UseVisualStyleBackColor = True
        '
        'optThisMonth
        '
        Me.optThisMonth.AutoSize = True
        Me.optThisMonth.BackColor = System.Drawing.SystemColors.Control
        Me.optThisMonth.Checked = True
        Me.optThisMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optThisMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optThisMonth.Location = New System.Drawing.Point(51, 38)
        Me.optThisMonth.Name = "optThisMonth"
        Me.optThisMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optThisMonth.Size = New System.Drawing.Size(91, 21)
        Me.optThisMonth.TabIndex = 1
        Me.optThisMonth.TabStop = True
        Me.optThisMonth.Text = "This Month"
        Me.optThisMonth.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(158, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the Months to Print"
        '
        'cboStartMonth
        '
        Me.cboStartMonth.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartMonth.Location = New System.Drawing.Point(154, 109)
        Me.cboStartMonth.Name = "cboStartMonth"
        Me.cboStartMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartMonth.Size = New System.Drawing.Size(97, 25)
        Me.cboStartMonth.TabIndex = 21
        '
        'cboStartYear
        '
        Me.cboStartYear.BackColor = System.Drawing.SystemColors.Window
        Me.cboStartYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStartYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStartYear.Location = New System.Drawing.Point(273, 109)
        Me.cboStartYear.Name = "cboStartYear"
        Me.cboStartYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStartYear.Size = New System.Drawing.Size(97, 25)
        Me.cboStartYear.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "for"
        '
        'cboForMonths
        '
        Me.cboForMonths.BackColor = System.Drawing.SystemColors.Window
        Me.cboForMonths.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboForMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboForMonths.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboForMonths.Location = New System.Drawing.Point(154, 151)
        Me.cboForMonths.Name = "cboForMonths"
        Me.cboForMonths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboForMonths.Size = New System.Drawing.Size(97, 25)
        Me.cboForMonths.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(270, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Months"
        '
        'frmPrintMonthRange
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(530, 352)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboForMonths)
        Me.Controls.Add(Me.cboStartYear)
        Me.Controls.Add(Me.cboStartMonth)
        Me.Controls.Add(Me.cboSelectYear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.optStarting)
        Me.Controls.Add(Me.optSelectYear)
        Me.Controls.Add(Me.optNextYear)
        Me.Controls.Add(Me.optThisYear)
        Me.Controls.Add(Me.optNextMonth)
        Me.Controls.Add(Me.optThisMonth)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintMonthRange"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Months"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
