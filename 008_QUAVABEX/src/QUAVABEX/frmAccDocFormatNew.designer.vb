Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccDocFormatNew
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optAccess0 = New System.Windows.Forms.RadioButton()
        Me.optAccess1 = New System.Windows.Forms.RadioButton()
        Me.lblAccess = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optAccess0)
        Me.Frame1.Controls.Add(Me.optAccess1)
        Me.Frame1.Controls.Add(Me.lblAccess)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 88)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(425, 137)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "&Document Access"
        '
        'optAccess0
        '
        Me.optAccess0.AutoSize = True
        Me.optAccess0.BackColor = System.Drawing.Color.Transparent
        Me.optAccess0.Checked = True
        Me.optAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess0.Location = New System.Drawing.Point(40, 67)
        Me.optAccess0.Name = "optAccess0"
        Me.optAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess0.Size = New System.Drawing.Size(175, 21)
        Me.optAccess0.TabIndex = 5
        Me.optAccess0.TabStop = True
        Me.optAccess0.Text = "Personal Format (just me)"
        Me.optAccess0.UseVisualStyleBackColor = False
        '
        'optAccess1
        '
        Me.optAccess1.AutoSize = True
        Me.optAccess1.BackColor = System.Drawing.Color.Transparent
        Me.optAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess1.Location = New System.Drawing.Point(40, 96)
        Me.optAccess1.Name = "optAccess1"
        Me.optAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess1.Size = New System.Drawing.Size(236, 21)
        Me.optAccess1.TabIndex = 6
        Me.optAccess1.TabStop = True
        Me.optAccess1.Text = "Public Format (available to all users)"
        Me.optAccess1.UseVisualStyleBackColor = False
        '
        'lblAccess
        '
        Me.lblAccess.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAccess.BackColor = System.Drawing.Color.Transparent
        Me.lblAccess.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccess.Location = New System.Drawing.Point(16, 24)
        Me.lblAccess.Name = "lblAccess"
        Me.lblAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccess.Size = New System.Drawing.Size(400, 38)
        Me.lblAccess.TabIndex = 4
        Me.lblAccess.Text = "The Public document path has not been setup on your computer. (See the Preference" & _
    "s menu on the main Phone Book screen.)"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(456, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(456, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(89, 33)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtDesc
        '
        Me.txtDesc.AcceptsReturn = True
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
        Me.txtDesc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDesc.Location = New System.Drawing.Point(24, 48)
        Me.txtDesc.MaxLength = 0
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesc.Size = New System.Drawing.Size(417, 25)
        Me.txtDesc.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(309, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Enter the Document Description for the new format."
        '
        'frmAccDocFormatNew
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(554, 239)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccDocFormatNew"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Document Format"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents optAccess0 As System.Windows.Forms.RadioButton
    Private WithEvents optAccess1 As System.Windows.Forms.RadioButton
    Private WithEvents lblAccess As System.Windows.Forms.Label
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents txtDesc As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
