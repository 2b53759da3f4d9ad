Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmExit
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Private WithEvents Timer1 As System.Windows.Forms.Timer
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdMinimize As System.Windows.Forms.Button
	Private WithEvents cmdExit As System.Windows.Forms.Button
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents lblTimeLeft As System.Windows.Forms.Label
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdMinimize = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		Me.Label4 = New System.Windows.Forms.Label
		Me.lblTimeLeft = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.Timer1.Interval = 1
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Text = "Exit Office Accelerator"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.ClientSize = New System.Drawing.Size(404, 168)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.AcceptButton = Me.cmdMinimize
		Me.CancelButton = Me.cmdCancel
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = True
		Me.Name = "frmExit"
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.Size = New System.Drawing.Size(121, 33)
		Me.cmdCancel.Location = New System.Drawing.Point(8, 120)
		Me.cmdCancel.TabIndex = 1
		Me.cmdCancel.CausesValidation = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.Visible = True
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdMinimize.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMinimize.Text = "&No - Minimize It"
		Me.cmdMinimize.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMinimize.Size = New System.Drawing.Size(121, 33)
		Me.cmdMinimize.Location = New System.Drawing.Point(8, 80)
		Me.cmdMinimize.TabIndex = 0
		Me.cmdMinimize.CausesValidation = True
		Me.cmdMinimize.Enabled = True
		Me.cmdMinimize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMinimize.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMinimize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMinimize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdMinimize.Visible = True
		Me.cmdMinimize.UseVisualStyleBackColor = True
		Me.cmdMinimize.Name = "cmdMinimize"
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Text = "&Yes - Exit Now"
		Me.cmdExit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExit.Size = New System.Drawing.Size(121, 33)
		Me.cmdExit.Location = New System.Drawing.Point(8, 40)
		Me.cmdExit.TabIndex = 2
		Me.cmdExit.CausesValidation = True
		Me.cmdExit.Enabled = True
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdExit.Visible = True
		Me.cmdExit.UseVisualStyleBackColor = True
		Me.cmdExit.Name = "cmdExit"
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Text = "automatic exit in"
		Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Size = New System.Drawing.Size(185, 25)
		Me.Label4.Location = New System.Drawing.Point(156, 136)
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label4.TabIndex = 7
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.UseMnemonic = True
		Me.Label4.Visible = True
		Me.Label4.AutoSize = False
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label4.Name = "Label4"
		Me.lblTimeLeft.AutoSize = True
		Me.lblTimeLeft.BackColor = System.Drawing.Color.Transparent
		Me.lblTimeLeft.Text = "0:30"
		Me.lblTimeLeft.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTimeLeft.Size = New System.Drawing.Size(32, 17)
		Me.lblTimeLeft.Location = New System.Drawing.Point(344, 136)
		Me.lblTimeLeft.TabIndex = 6
		Me.lblTimeLeft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeLeft.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeLeft.UseMnemonic = True
		Me.lblTimeLeft.Visible = True
		Me.lblTimeLeft.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblTimeLeft.Name = "lblTimeLeft"
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Text = "No, I need quick access to my data later."
		Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Size = New System.Drawing.Size(245, 17)
		Me.Label3.Location = New System.Drawing.Point(136, 88)
		Me.Label3.TabIndex = 5
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.UseMnemonic = True
		Me.Label3.Visible = True
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Name = "Label3"
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Text = "Are you sure you want to Exit Now?"
		Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Size = New System.Drawing.Size(243, 20)
		Me.Label2.Location = New System.Drawing.Point(16, 8)
		Me.Label2.TabIndex = 4
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Text = "Yes, I'm done for the day."
		Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Size = New System.Drawing.Size(156, 17)
		Me.Label1.Location = New System.Drawing.Point(136, 48)
		Me.Label1.TabIndex = 3
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdMinimize)
		Me.Controls.Add(cmdExit)
		Me.Controls.Add(Label4)
		Me.Controls.Add(lblTimeLeft)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
End Namespace
