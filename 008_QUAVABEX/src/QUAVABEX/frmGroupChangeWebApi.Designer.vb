Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupChangeWebApi
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private WithEvents lblTitle As System.Windows.Forms.Label
	Private WithEvents lblFrom As System.Windows.Forms.Label
	Private WithEvents txtFrom As System.Windows.Forms.TextBox
	Private WithEvents lblTo As System.Windows.Forms.Label
	Private WithEvents txtTo As System.Windows.Forms.TextBox
	Private WithEvents chkReplace As System.Windows.Forms.CheckBox
	Private WithEvents cmdCurrentSR As System.Windows.Forms.Button
	Private WithEvents cmdAll As System.Windows.Forms.Button
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.lblFrom = New System.Windows.Forms.Label()
		Me.txtFrom = New System.Windows.Forms.TextBox()
		Me.lblTo = New System.Windows.Forms.Label()
		Me.txtTo = New System.Windows.Forms.TextBox()
		Me.chkReplace = New System.Windows.Forms.CheckBox()
		Me.cmdCurrentSR = New System.Windows.Forms.Button()
		Me.cmdAll = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		Me.lblTitle.Location = New System.Drawing.Point(8, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(505, 40)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "Changes the website addresses. Check 'Replace only the matching part' to change, for example, 'http://' to 'https://' inside each address."
		Me.lblFrom.AutoSize = True
		Me.lblFrom.Location = New System.Drawing.Point(8, 60)
		Me.lblFrom.Name = "lblFrom"
		Me.lblFrom.Size = New System.Drawing.Size(140, 17)
		Me.lblFrom.TabIndex = 1
		Me.lblFrom.Text = "Change Website &From"
		Me.txtFrom.Location = New System.Drawing.Point(8, 82)
		Me.txtFrom.MaxLength = 200
		Me.txtFrom.Name = "txtFrom"
		Me.txtFrom.Size = New System.Drawing.Size(240, 25)
		Me.txtFrom.TabIndex = 2
		Me.lblTo.AutoSize = True
		Me.lblTo.Location = New System.Drawing.Point(272, 60)
		Me.lblTo.Name = "lblTo"
		Me.lblTo.Size = New System.Drawing.Size(120, 17)
		Me.lblTo.TabIndex = 3
		Me.lblTo.Text = "Change Website &To"
		Me.txtTo.Location = New System.Drawing.Point(272, 82)
		Me.txtTo.MaxLength = 200
		Me.txtTo.Name = "txtTo"
		Me.txtTo.Size = New System.Drawing.Size(240, 25)
		Me.txtTo.TabIndex = 4
		Me.chkReplace.AutoSize = True
		Me.chkReplace.Location = New System.Drawing.Point(8, 116)
		Me.chkReplace.Name = "chkReplace"
		Me.chkReplace.Size = New System.Drawing.Size(300, 21)
		Me.chkReplace.TabIndex = 5
		Me.chkReplace.Text = "&Replace only the matching part of the address"
		Me.chkReplace.UseVisualStyleBackColor = True
		Me.cmdCurrentSR.Location = New System.Drawing.Point(8, 148)
		Me.cmdCurrentSR.Name = "cmdCurrentSR"
		Me.cmdCurrentSR.Size = New System.Drawing.Size(505, 27)
		Me.cmdCurrentSR.TabIndex = 6
		Me.cmdCurrentSR.Text = "Perform Change &ONLY on Contacts in the Current Search Result"
		Me.cmdCurrentSR.UseVisualStyleBackColor = True
		Me.cmdAll.Location = New System.Drawing.Point(8, 180)
		Me.cmdAll.Name = "cmdAll"
		Me.cmdAll.Size = New System.Drawing.Size(505, 27)
		Me.cmdAll.TabIndex = 7
		Me.cmdAll.Text = "Perform Changes on &ALL Contacts in the Phone Book"
		Me.cmdAll.UseVisualStyleBackColor = True
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(432, 214)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 8
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(139, 214)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(210, 34)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "You will be asked for confirmation " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before any changes are made."
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(522, 256)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblFrom)
		Me.Controls.Add(Me.txtFrom)
		Me.Controls.Add(Me.lblTo)
		Me.Controls.Add(Me.txtTo)
		Me.Controls.Add(Me.chkReplace)
		Me.Controls.Add(Me.cmdCurrentSR)
		Me.Controls.Add(Me.cmdAll)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGroupChangeWebApi"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Group Website Change"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
End Namespace
