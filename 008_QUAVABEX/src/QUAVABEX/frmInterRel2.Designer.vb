Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterRel2
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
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
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdDone As System.Windows.Forms.Button
	Friend WithEvents txtContact2 As System.Windows.Forms.TextBox
    Private WithEvents cboRel As System.Windows.Forms.ComboBox
    Friend WithEvents txtContact1 As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.txtContact2 = New System.Windows.Forms.TextBox()
        Me.cboRel = New System.Windows.Forms.ComboBox()
        Me.txtContact1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(376, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(376, 8)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(81, 33)
        Me.cmdDone.TabIndex = 5
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'txtContact2
        '
        Me.txtContact2.AcceptsReturn = True
        Me.txtContact2.BackColor = System.Drawing.SystemColors.Window
        Me.txtContact2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContact2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContact2.Location = New System.Drawing.Point(72, 150)
        Me.txtContact2.MaxLength = 0
        Me.txtContact2.Name = "txtContact2"
        Me.txtContact2.ReadOnly = True
        Me.txtContact2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContact2.Size = New System.Drawing.Size(289, 25)
        Me.txtContact2.TabIndex = 4
        '
        'cboRel
        '
        Me.cboRel.BackColor = System.Drawing.SystemColors.Window
        Me.cboRel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRel.Location = New System.Drawing.Point(40, 118)
        Me.cboRel.Name = "cboRel"
        Me.cboRel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRel.Size = New System.Drawing.Size(289, 25)
        Me.cboRel.Sorted = True
        Me.cboRel.TabIndex = 0
        '
        'txtContact1
        '
        Me.txtContact1.AcceptsReturn = True
        Me.txtContact1.BackColor = System.Drawing.SystemColors.Window
        Me.txtContact1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContact1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContact1.Location = New System.Drawing.Point(16, 86)
        Me.txtContact1.MaxLength = 0
        Me.txtContact1.Name = "txtContact1"
        Me.txtContact1.ReadOnly = True
        Me.txtContact1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContact1.Size = New System.Drawing.Size(289, 25)
        Me.txtContact1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(345, 49)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Enter a description (or select one from the list) that will detail how these two " & _
            "contacts are related."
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
        Me.Label1.Size = New System.Drawing.Size(284, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Describe the Relationship Between the Contacts"
        '
        'frmInterRel2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(466, 187)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.txtContact2)
        Me.Controls.Add(Me.cboRel)
        Me.Controls.Add(Me.txtContact1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInterRel2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contact Link"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
