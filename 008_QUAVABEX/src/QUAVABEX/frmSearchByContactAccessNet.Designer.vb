Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchByContactAccessNet
    Inherits System.Windows.Forms.Form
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
	Private WithEvents optContactAccess3 As System.Windows.Forms.RadioButton
	Private WithEvents optContactAccess2 As System.Windows.Forms.RadioButton
	Private WithEvents optContactAccess1 As System.Windows.Forms.RadioButton
	Private WithEvents optContactAccess0 As System.Windows.Forms.RadioButton
	Private WithEvents optContactAccess4 As RadioButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSearch As System.Windows.Forms.Button
	Private WithEvents lblMsg As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
        Me.optContactAccess3 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess2 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess1 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess0 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess4 = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'optContactAccess3
        '
        Me.optContactAccess3.AutoSize = True
        Me.optContactAccess3.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess3.Location = New System.Drawing.Point(32, 154)
        Me.optContactAccess3.Name = "optContactAccess3"
        Me.optContactAccess3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess3.Size = New System.Drawing.Size(338, 38)
        Me.optContactAccess3.TabIndex = 6
        Me.optContactAccess3.TabStop = True
        Me.optContactAccess3.Text = "Full Access for Owner and Proxies, Read-Only Access " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to All Contact data for Others"
        Me.optContactAccess3.UseVisualStyleBackColor = True
        '
        'optContactAccess2
        '
        Me.optContactAccess2.AutoSize = True
        Me.optContactAccess2.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess2.Location = New System.Drawing.Point(32, 122)
        Me.optContactAccess2.Name = "optContactAccess2"
        Me.optContactAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess2.Size = New System.Drawing.Size(79, 21)
        Me.optContactAccess2.TabIndex = 5
        Me.optContactAccess2.TabStop = True
        Me.optContactAccess2.Text = "Everyone"
        Me.optContactAccess2.UseVisualStyleBackColor = True
        '
        'optContactAccess1
        '
        Me.optContactAccess1.AutoSize = True
        Me.optContactAccess1.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess1.Checked = True
        Me.optContactAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess1.Location = New System.Drawing.Point(32, 90)
        Me.optContactAccess1.Name = "optContactAccess1"
        Me.optContactAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess1.Size = New System.Drawing.Size(166, 21)
        Me.optContactAccess1.TabIndex = 4
        Me.optContactAccess1.TabStop = True
        Me.optContactAccess1.Text = "Owner and Proxies Only"
        Me.optContactAccess1.UseVisualStyleBackColor = True
        '
        'optContactAccess0
        '
        Me.optContactAccess0.AutoSize = True
        Me.optContactAccess0.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess0.Location = New System.Drawing.Point(32, 58)
        Me.optContactAccess0.Name = "optContactAccess0"
        Me.optContactAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess0.Size = New System.Drawing.Size(94, 21)
        Me.optContactAccess0.TabIndex = 3
        Me.optContactAccess0.TabStop = True
        Me.optContactAccess0.Text = "Owner Only"
        Me.optContactAccess0.UseVisualStyleBackColor = True
        '
        'optContactAccess4
        '
        Me.optContactAccess4.AutoSize = True
        Me.optContactAccess4.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess4.Location = New System.Drawing.Point(32, 202)
        Me.optContactAccess4.Name = "optContactAccess4"
        Me.optContactAccess4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess4.Size = New System.Drawing.Size(370, 38)
        Me.optContactAccess4.TabIndex = 7
        Me.optContactAccess4.TabStop = True
        Me.optContactAccess4.Text = "Full Access for Owner and Proxies, Read-Only Access to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "name, addresses" &
    ", phones, emails, and web sites for Others"
        Me.optContactAccess4.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(408, 47)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(408, 8)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(89, 33)
        Me.cmdSearch.TabIndex = 0
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.Text = "&Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'lblMsg
        '
        Me.lblMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(12, 16)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg.Size = New System.Drawing.Size(377, 39)
        Me.lblMsg.TabIndex = 2
        Me.lblMsg.Text = "This will search for All Contacts with the Contact Access Level set below."
        '
        'frmSearchByContactAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(507, 272)
        Me.Controls.Add(Me.optContactAccess3)
        Me.Controls.Add(Me.optContactAccess2)
        Me.Controls.Add(Me.optContactAccess1)
        Me.Controls.Add(Me.optContactAccess0)
        Me.Controls.Add(Me.optContactAccess4)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.lblMsg)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchByContactAccess"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search by Contact Access Level"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
