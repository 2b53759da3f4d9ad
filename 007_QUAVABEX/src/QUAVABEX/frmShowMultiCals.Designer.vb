Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowMultiCals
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
        Me.cmdDayView = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cboColumn3 = New System.Windows.Forms.ComboBox
        Me.cboColumn2 = New System.Windows.Forms.ComboBox
        Me.cboColumn1 = New System.Windows.Forms.ComboBox
        Me.cboCount = New System.Windows.Forms.ComboBox
        Me.cboColumn0 = New System.Windows.Forms.ComboBox
        Me.lblColumn3 = New System.Windows.Forms.Label
        Me.lblColumn2 = New System.Windows.Forms.Label
        Me.lblColumn1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblColumn0 = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdDayView
        '
        Me.cmdDayView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDayView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDayView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDayView.Location = New System.Drawing.Point(16, 312)
        Me.cmdDayView.Name = "cmdDayView"
        Me.cmdDayView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDayView.Size = New System.Drawing.Size(417, 27)
        Me.cmdDayView.TabIndex = 14
        Me.cmdDayView.Text = "Click here to go back to showing only 1 calendar."
        Me.cmdDayView.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(360, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(360, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cboColumn3
        '
        Me.cboColumn3.BackColor = System.Drawing.SystemColors.Window
        Me.cboColumn3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboColumn3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboColumn3.Location = New System.Drawing.Point(112, 256)
        Me.cboColumn3.Name = "cboColumn3"
        Me.cboColumn3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboColumn3.Size = New System.Drawing.Size(233, 25)
        Me.cboColumn3.TabIndex = 8
        '
        'cboColumn2
        '
        Me.cboColumn2.BackColor = System.Drawing.SystemColors.Window
        Me.cboColumn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboColumn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboColumn2.Location = New System.Drawing.Point(112, 224)
        Me.cboColumn2.Name = "cboColumn2"
        Me.cboColumn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboColumn2.Size = New System.Drawing.Size(233, 25)
        Me.cboColumn2.TabIndex = 7
        '
        'cboColumn1
        '
        Me.cboColumn1.BackColor = System.Drawing.SystemColors.Window
        Me.cboColumn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboColumn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboColumn1.Location = New System.Drawing.Point(112, 192)
        Me.cboColumn1.Name = "cboColumn1"
        Me.cboColumn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboColumn1.Size = New System.Drawing.Size(233, 25)
        Me.cboColumn1.TabIndex = 6
        '
        'cboCount
        '
        Me.cboCount.BackColor = System.Drawing.SystemColors.Window
        Me.cboCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCount.Location = New System.Drawing.Point(216, 117)
        Me.cboCount.Name = "cboCount"
        Me.cboCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCount.Size = New System.Drawing.Size(65, 25)
        Me.cboCount.TabIndex = 5
        '
        'cboColumn0
        '
        Me.cboColumn0.BackColor = System.Drawing.SystemColors.Window
        Me.cboColumn0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboColumn0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboColumn0.Location = New System.Drawing.Point(112, 160)
        Me.cboColumn0.Name = "cboColumn0"
        Me.cboColumn0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboColumn0.Size = New System.Drawing.Size(233, 25)
        Me.cboColumn0.TabIndex = 2
        '
        'lblColumn3
        '
        Me.lblColumn3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColumn3.BackColor = System.Drawing.Color.Transparent
        Me.lblColumn3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumn3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumn3.Location = New System.Drawing.Point(24, 259)
        Me.lblColumn3.Name = "lblColumn3"
        Me.lblColumn3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumn3.Size = New System.Drawing.Size(81, 25)
        Me.lblColumn3.TabIndex = 11
        Me.lblColumn3.Text = "Column 4"
        Me.lblColumn3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColumn2
        '
        Me.lblColumn2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColumn2.BackColor = System.Drawing.Color.Transparent
        Me.lblColumn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumn2.Location = New System.Drawing.Point(24, 227)
        Me.lblColumn2.Name = "lblColumn2"
        Me.lblColumn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumn2.Size = New System.Drawing.Size(81, 25)
        Me.lblColumn2.TabIndex = 10
        Me.lblColumn2.Text = "Column 3"
        Me.lblColumn2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColumn1
        '
        Me.lblColumn1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColumn1.BackColor = System.Drawing.Color.Transparent
        Me.lblColumn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumn1.Location = New System.Drawing.Point(24, 195)
        Me.lblColumn1.Name = "lblColumn1"
        Me.lblColumn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumn1.Size = New System.Drawing.Size(81, 25)
        Me.lblColumn1.TabIndex = 9
        Me.lblColumn1.Text = "Column 2"
        Me.lblColumn1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(329, 77)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Each calendar you select will be shown in a separate column.  The calendar in 'Col" & _
            "umn 1' is the default calendar for color-coding the 'mini' calendars and various" & _
            " other operations."
        '
        'lblColumn0
        '
        Me.lblColumn0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblColumn0.BackColor = System.Drawing.Color.Transparent
        Me.lblColumn0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumn0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumn0.Location = New System.Drawing.Point(24, 163)
        Me.lblColumn0.Name = "lblColumn0"
        Me.lblColumn0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumn0.Size = New System.Drawing.Size(81, 25)
        Me.lblColumn0.TabIndex = 3
        Me.lblColumn0.Text = "Column 1"
        Me.lblColumn0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCount.Location = New System.Drawing.Point(17, 120)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCount.Size = New System.Drawing.Size(185, 17)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "Number of Calendars to Show"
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
        Me.Label1.Size = New System.Drawing.Size(177, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the Calendars to Show"
        '
        'frmShowMultiCals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(449, 346)
        Me.Controls.Add(Me.cmdDayView)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cboColumn3)
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.cboCount)
        Me.Controls.Add(Me.cboColumn0)
        Me.Controls.Add(Me.lblColumn3)
        Me.Controls.Add(Me.lblColumn2)
        Me.Controls.Add(Me.lblColumn1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblColumn0)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowMultiCals"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Show Multiple Calendars"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdDayView As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cboColumn3 As System.Windows.Forms.ComboBox
    Private WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Private WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Private WithEvents cboCount As System.Windows.Forms.ComboBox
    Private WithEvents cboColumn0 As System.Windows.Forms.ComboBox
    Private WithEvents lblColumn3 As System.Windows.Forms.Label
    Private WithEvents lblColumn2 As System.Windows.Forms.Label
    Private WithEvents lblColumn1 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents lblColumn0 As System.Windows.Forms.Label
    Private WithEvents lblCount As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
