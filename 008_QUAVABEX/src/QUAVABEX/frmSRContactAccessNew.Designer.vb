Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSRContactAccessNew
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
        Me.optContactAccess4 = New System.Windows.Forms.RadioButton()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.optContactAccess0 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess1 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess2 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess3 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'optContactAccess4
        '
        Me.optContactAccess4.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess4.Location = New System.Drawing.Point(24, 224)
        Me.optContactAccess4.Name = "optContactAccess4"
        Me.optContactAccess4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess4.Size = New System.Drawing.Size(393, 41)
        Me.optContactAccess4.TabIndex = 12
        Me.optContactAccess4.TabStop = True
        Me.optContactAccess4.Text = "Full Access for Owner and Proxies, Read-Only Access to name, addresses, phones, e" &
    "mails, and web sites for Others"
        Me.optContactAccess4.UseVisualStyleBackColor = True
        '
        'chkConfirm
        '
        Me.chkConfirm.AutoSize = True
        Me.chkConfirm.BackColor = System.Drawing.SystemColors.Control
        Me.chkConfirm.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkConfirm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConfirm.Location = New System.Drawing.Point(16, 73)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkConfirm.Size = New System.Drawing.Size(279, 21)
        Me.chkConfirm.TabIndex = 0
        Me.chkConfirm.Text = "Check here to confirm your selection below"
        Me.chkConfirm.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(328, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(328, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(89, 33)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'optContactAccess0
        '
        Me.optContactAccess0.AutoSize = True
        Me.optContactAccess0.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess0.Location = New System.Drawing.Point(24, 103)
        Me.optContactAccess0.Name = "optContactAccess0"
        Me.optContactAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess0.Size = New System.Drawing.Size(94, 21)
        Me.optContactAccess0.TabIndex = 1
        Me.optContactAccess0.TabStop = True
        Me.optContactAccess0.Text = "Owner Only"
        Me.optContactAccess0.UseVisualStyleBackColor = True
        '
        'optContactAccess1
        '
        Me.optContactAccess1.AutoSize = True
        Me.optContactAccess1.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess1.Location = New System.Drawing.Point(24, 129)
        Me.optContactAccess1.Name = "optContactAccess1"
        Me.optContactAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess1.Size = New System.Drawing.Size(166, 21)
        Me.optContactAccess1.TabIndex = 2
        Me.optContactAccess1.TabStop = True
        Me.optContactAccess1.Text = "Owner and Proxies Only"
        Me.optContactAccess1.UseVisualStyleBackColor = True
        '
        'optContactAccess2
        '
        Me.optContactAccess2.AutoSize = True
        Me.optContactAccess2.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess2.Checked = True
        Me.optContactAccess2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess2.Location = New System.Drawing.Point(24, 155)
        Me.optContactAccess2.Name = "optContactAccess2"
        Me.optContactAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess2.Size = New System.Drawing.Size(79, 21)
        Me.optContactAccess2.TabIndex = 3
        Me.optContactAccess2.TabStop = True
        Me.optContactAccess2.Text = "Everyone"
        Me.optContactAccess2.UseVisualStyleBackColor = True
        '
        'optContactAccess3
        '
        Me.optContactAccess3.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess3.Location = New System.Drawing.Point(24, 180)
        Me.optContactAccess3.Name = "optContactAccess3"
        Me.optContactAccess3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess3.Size = New System.Drawing.Size(369, 41)
        Me.optContactAccess3.TabIndex = 4
        Me.optContactAccess3.TabStop = True
        Me.optContactAccess3.Text = "Full Access for Owner and Proxies, Read-Only Access to All Contact data for Other" &
    "s"
        Me.optContactAccess3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 283)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(381, 68)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "IMPORTANT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you pick 'Owner Only' or 'Owner and Proxies Onl" &
    "y' and you " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "are not the Owner or a Proxy to the current owner of a contact, " &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you will no longer have access to the contact."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(257, 51)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "This feature will reset ALL contacts in the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CURRENT SEARCH RESULT to the select" &
    "ed " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "access level"
        '
        'frmSRContactAccessNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(426, 360)
        Me.Controls.Add(Me.optContactAccess4)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.optContactAccess0)
        Me.Controls.Add(Me.optContactAccess1)
        Me.Controls.Add(Me.optContactAccess2)
        Me.Controls.Add(Me.optContactAccess3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSRContactAccessNew"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DANGER!  Use this feature with caution!"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents optContactAccess4 As RadioButton
    Private WithEvents chkConfirm As CheckBox
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdOK As Button
    Private WithEvents optContactAccess0 As RadioButton
    Private WithEvents optContactAccess1 As RadioButton
    Private WithEvents optContactAccess2 As RadioButton
    Private WithEvents optContactAccess3 As RadioButton
    Private WithEvents Label4 As Label
    Private WithEvents Label2 As Label
End Class
End Namespace
