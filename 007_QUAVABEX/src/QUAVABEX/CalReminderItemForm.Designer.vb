Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalReminderItemForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.optRelative = New System.Windows.Forms.RadioButton()
        Me.numAmount = New System.Windows.Forms.NumericUpDown()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.lblBefore = New System.Windows.Forms.Label()
        Me.optAbsolute = New System.Windows.Forms.RadioButton()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.numAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optRelative
        '
        Me.optRelative.Location = New System.Drawing.Point(12, 14)
        Me.optRelative.Name = "optRelative"
        Me.optRelative.Size = New System.Drawing.Size(20, 24)
        Me.optRelative.TabIndex = 0
        '
        'numAmount
        '
        Me.numAmount.Location = New System.Drawing.Point(36, 14)
        Me.numAmount.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numAmount.Name = "numAmount"
        Me.numAmount.Size = New System.Drawing.Size(70, 24)
        Me.numAmount.TabIndex = 1
        '
        'cboUnit
        '
        Me.cboUnit.Items.AddRange(New Object() {"minutes", "hours", "days"})
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.Location = New System.Drawing.Point(112, 14)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit.TabIndex = 2
        '
        'lblBefore
        '
        Me.lblBefore.Location = New System.Drawing.Point(218, 17)
        Me.lblBefore.Name = "lblBefore"
        Me.lblBefore.Size = New System.Drawing.Size(150, 24)
        Me.lblBefore.TabIndex = 3
        Me.lblBefore.Text = "before the start"
        '
        'optAbsolute
        '
        Me.optAbsolute.Location = New System.Drawing.Point(12, 54)
        Me.optAbsolute.Name = "optAbsolute"
        Me.optAbsolute.Size = New System.Drawing.Size(20, 24)
        Me.optAbsolute.TabIndex = 4
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDate.Location = New System.Drawing.Point(36, 54)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(176, 24)
        Me.dtpDate.TabIndex = 5
        '
        'dtpTime
        '
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTime.Location = New System.Drawing.Point(218, 54)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(110, 24)
        Me.dtpTime.TabIndex = 6
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(194, 108)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(84, 30)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(284, 108)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 30)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        '
        'CalReminderItemForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(380, 150)
        Me.Controls.Add(Me.optRelative)
        Me.Controls.Add(Me.numAmount)
        Me.Controls.Add(Me.cboUnit)
        Me.Controls.Add(Me.lblBefore)
        Me.Controls.Add(Me.optAbsolute)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.dtpTime)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalReminderItemForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reminder"
        CType(Me.numAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents optRelative As System.Windows.Forms.RadioButton
    Friend WithEvents numAmount As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblBefore As System.Windows.Forms.Label
    Friend WithEvents optAbsolute As System.Windows.Forms.RadioButton
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
End Namespace
