Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSearchCriteria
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
        Me.chkSort = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.cmdRestoreDefaults = New System.Windows.Forms.Button()
        Me.cboFields6 = New System.Windows.Forms.ComboBox()
        Me.cboFields5 = New System.Windows.Forms.ComboBox()
        Me.cboFields4 = New System.Windows.Forms.ComboBox()
        Me.cboFields3 = New System.Windows.Forms.ComboBox()
        Me.cboFields2 = New System.Windows.Forms.ComboBox()
        Me.cboFields1 = New System.Windows.Forms.ComboBox()
        Me.cboFields0 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkSort
        '
        Me.chkSort.AutoSize = True
        Me.chkSort.BackColor = System.Drawing.SystemColors.Control
        Me.chkSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSort.Location = New System.Drawing.Point(335, 201)
        Me.chkSort.Name = "chkSort"
        Me.chkSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSort.Size = New System.Drawing.Size(80, 21)
        Me.chkSort.TabIndex = 12
        Me.chkSort.Text = "Sort Lists"
        Me.chkSort.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(335, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(335, 8)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(81, 33)
        Me.cmdDone.TabIndex = 8
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'cmdRestoreDefaults
        '
        Me.cmdRestoreDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRestoreDefaults.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRestoreDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRestoreDefaults.Location = New System.Drawing.Point(334, 120)
        Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
        Me.cmdRestoreDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRestoreDefaults.Size = New System.Drawing.Size(81, 58)
        Me.cmdRestoreDefaults.TabIndex = 10
        Me.cmdRestoreDefaults.Text = "&Restore Defaults"
        Me.cmdRestoreDefaults.UseVisualStyleBackColor = True
        '
        'cboFields6
        '
        Me.cboFields6.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields6.Location = New System.Drawing.Point(8, 281)
        Me.cboFields6.Name = "cboFields6"
        Me.cboFields6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields6.Size = New System.Drawing.Size(309, 25)
        Me.cboFields6.TabIndex = 7
        '
        'cboFields5
        '
        Me.cboFields5.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields5.Location = New System.Drawing.Point(8, 241)
        Me.cboFields5.Name = "cboFields5"
        Me.cboFields5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields5.Size = New System.Drawing.Size(309, 25)
        Me.cboFields5.TabIndex = 6
        '
        'cboFields4
        '
        Me.cboFields4.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields4.Location = New System.Drawing.Point(8, 201)
        Me.cboFields4.Name = "cboFields4"
        Me.cboFields4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields4.Size = New System.Drawing.Size(309, 25)
        Me.cboFields4.TabIndex = 5
        '
        'cboFields3
        '
        Me.cboFields3.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields3.Location = New System.Drawing.Point(8, 160)
        Me.cboFields3.Name = "cboFields3"
        Me.cboFields3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields3.Size = New System.Drawing.Size(309, 25)
        Me.cboFields3.TabIndex = 4
        '
        'cboFields2
        '
        Me.cboFields2.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields2.Location = New System.Drawing.Point(8, 120)
        Me.cboFields2.Name = "cboFields2"
        Me.cboFields2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields2.Size = New System.Drawing.Size(309, 25)
        Me.cboFields2.TabIndex = 3
        '
        'cboFields1
        '
        Me.cboFields1.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields1.Location = New System.Drawing.Point(8, 80)
        Me.cboFields1.Name = "cboFields1"
        Me.cboFields1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields1.Size = New System.Drawing.Size(309, 25)
        Me.cboFields1.TabIndex = 2
        '
        'cboFields0
        '
        Me.cboFields0.BackColor = System.Drawing.SystemColors.Window
        Me.cboFields0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFields0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields0.Location = New System.Drawing.Point(8, 40)
        Me.cboFields0.Name = "cboFields0"
        Me.cboFields0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFields0.Size = New System.Drawing.Size(309, 25)
        Me.cboFields0.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(283, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select new values for the Search Criteria below."
        '
        'frmSearchCriteria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(423, 321)
        Me.Controls.Add(Me.chkSort)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmdRestoreDefaults)
        Me.Controls.Add(Me.cboFields6)
        Me.Controls.Add(Me.cboFields5)
        Me.Controls.Add(Me.cboFields4)
        Me.Controls.Add(Me.cboFields3)
        Me.Controls.Add(Me.cboFields2)
        Me.Controls.Add(Me.cboFields1)
        Me.Controls.Add(Me.cboFields0)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 115)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchCriteria"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customize Search Criteria"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents chkSort As CheckBox
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdDone As Button
    Private WithEvents cmdRestoreDefaults As Button
    Private WithEvents cboFields6 As ComboBox
    Private WithEvents cboFields5 As ComboBox
    Private WithEvents cboFields4 As ComboBox
    Private WithEvents cboFields3 As ComboBox
    Private WithEvents cboFields2 As ComboBox
    Private WithEvents cboFields1 As ComboBox
    Private WithEvents cboFields0 As ComboBox
    Private WithEvents Label1 As Label
End Class
End Namespace
