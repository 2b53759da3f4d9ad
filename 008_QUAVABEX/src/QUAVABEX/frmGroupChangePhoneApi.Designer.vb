Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupChangePhoneApi
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private WithEvents chkTo0 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo1 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo2 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo3 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo4 As System.Windows.Forms.CheckBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdAll As System.Windows.Forms.Button
	Private WithEvents cmdCurrentSR As System.Windows.Forms.Button
	Private WithEvents chkSelect4 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect3 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect2 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect1 As System.Windows.Forms.CheckBox
	Private WithEvents txtTo4 As System.Windows.Forms.TextBox
	Private WithEvents txtTo3 As System.Windows.Forms.TextBox
	Private WithEvents txtTo2 As System.Windows.Forms.TextBox
	Private WithEvents txtTo1 As System.Windows.Forms.TextBox
	Private WithEvents txtTo0 As System.Windows.Forms.TextBox
	Private WithEvents chkSelect0 As System.Windows.Forms.CheckBox
	Private WithEvents vscSelect As System.Windows.Forms.VScrollBar
	Private WithEvents txtFrom4 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom3 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom2 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom1 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom0 As System.Windows.Forms.TextBox
	Private WithEvents lblToLeave4 As System.Windows.Forms.Label
	Private WithEvents lblToLeave3 As System.Windows.Forms.Label
	Private WithEvents lblToLeave2 As System.Windows.Forms.Label
	Private WithEvents lblToLeave1 As System.Windows.Forms.Label
	Private WithEvents lblToLeave0 As System.Windows.Forms.Label
	Private WithEvents lblFromAny4 As System.Windows.Forms.Label
	Private WithEvents lblFromAny3 As System.Windows.Forms.Label
	Private WithEvents lblFromAny2 As System.Windows.Forms.Label
	Private WithEvents lblFromAny1 As System.Windows.Forms.Label
	Private WithEvents lblFromAny0 As System.Windows.Forms.Label
	Private WithEvents lblTitle As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents lblTo As System.Windows.Forms.Label
	Private WithEvents lblFrom As System.Windows.Forms.Label
	Private WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents Label5 As System.Windows.Forms.Label
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents lblHeading As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.chkTo0 = New System.Windows.Forms.CheckBox()
		Me.chkTo1 = New System.Windows.Forms.CheckBox()
		Me.chkTo2 = New System.Windows.Forms.CheckBox()
		Me.chkTo3 = New System.Windows.Forms.CheckBox()
		Me.chkTo4 = New System.Windows.Forms.CheckBox()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdAll = New System.Windows.Forms.Button()
		Me.cmdCurrentSR = New System.Windows.Forms.Button()
		Me.chkSelect4 = New System.Windows.Forms.CheckBox()
		Me.chkSelect3 = New System.Windows.Forms.CheckBox()
		Me.chkSelect2 = New System.Windows.Forms.CheckBox()
		Me.chkSelect1 = New System.Windows.Forms.CheckBox()
		Me.txtTo4 = New System.Windows.Forms.TextBox()
		Me.txtTo3 = New System.Windows.Forms.TextBox()
		Me.txtTo2 = New System.Windows.Forms.TextBox()
		Me.txtTo1 = New System.Windows.Forms.TextBox()
		Me.txtTo0 = New System.Windows.Forms.TextBox()
		Me.chkSelect0 = New System.Windows.Forms.CheckBox()
		Me.vscSelect = New System.Windows.Forms.VScrollBar()
		Me.txtFrom4 = New System.Windows.Forms.TextBox()
		Me.txtFrom3 = New System.Windows.Forms.TextBox()
		Me.txtFrom2 = New System.Windows.Forms.TextBox()
		Me.txtFrom1 = New System.Windows.Forms.TextBox()
		Me.txtFrom0 = New System.Windows.Forms.TextBox()
		Me.lblToLeave4 = New System.Windows.Forms.Label()
		Me.lblToLeave3 = New System.Windows.Forms.Label()
		Me.lblToLeave2 = New System.Windows.Forms.Label()
		Me.lblToLeave1 = New System.Windows.Forms.Label()
		Me.lblToLeave0 = New System.Windows.Forms.Label()
		Me.lblFromAny4 = New System.Windows.Forms.Label()
		Me.lblFromAny3 = New System.Windows.Forms.Label()
		Me.lblFromAny2 = New System.Windows.Forms.Label()
		Me.lblFromAny1 = New System.Windows.Forms.Label()
		Me.lblFromAny0 = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblTo = New System.Windows.Forms.Label()
		Me.lblFrom = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblHeading = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		Me.chkTo0.AutoSize = True
		Me.chkTo0.BackColor = System.Drawing.SystemColors.Control
		Me.chkTo0.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTo0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTo0.Location = New System.Drawing.Point(328, 110)
		Me.chkTo0.Name = "chkTo0"
		Me.chkTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTo0.Size = New System.Drawing.Size(15, 14)
		Me.chkTo0.TabIndex = 38
		Me.chkTo0.TabStop = False
		Me.chkTo0.UseVisualStyleBackColor = False
		Me.chkTo1.AutoSize = True
		Me.chkTo1.BackColor = System.Drawing.SystemColors.Control
		Me.chkTo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTo1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTo1.Location = New System.Drawing.Point(328, 134)
		Me.chkTo1.Name = "chkTo1"
		Me.chkTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTo1.Size = New System.Drawing.Size(15, 14)
		Me.chkTo1.TabIndex = 37
		Me.chkTo1.TabStop = False
		Me.chkTo1.UseVisualStyleBackColor = False
		Me.chkTo2.AutoSize = True
		Me.chkTo2.BackColor = System.Drawing.SystemColors.Control
		Me.chkTo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTo2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTo2.Location = New System.Drawing.Point(328, 158)
		Me.chkTo2.Name = "chkTo2"
		Me.chkTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTo2.Size = New System.Drawing.Size(15, 14)
		Me.chkTo2.TabIndex = 36
		Me.chkTo2.TabStop = False
		Me.chkTo2.UseVisualStyleBackColor = False
		Me.chkTo3.AutoSize = True
		Me.chkTo3.BackColor = System.Drawing.SystemColors.Control
		Me.chkTo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTo3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTo3.Location = New System.Drawing.Point(328, 182)
		Me.chkTo3.Name = "chkTo3"
		Me.chkTo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTo3.Size = New System.Drawing.Size(15, 14)
		Me.chkTo3.TabIndex = 35
		Me.chkTo3.TabStop = False
		Me.chkTo3.UseVisualStyleBackColor = False
		Me.chkTo4.AutoSize = True
		Me.chkTo4.BackColor = System.Drawing.SystemColors.Control
		Me.chkTo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTo4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTo4.Location = New System.Drawing.Point(328, 206)
		Me.chkTo4.Name = "chkTo4"
		Me.chkTo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTo4.Size = New System.Drawing.Size(15, 14)
		Me.chkTo4.TabIndex = 34
		Me.chkTo4.TabStop = False
		Me.chkTo4.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(432, 304)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
		Me.cmdCancel.TabIndex = 19
		Me.cmdCancel.TabStop = False
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAll.Location = New System.Drawing.Point(8, 272)
		Me.cmdAll.Name = "cmdAll"
		Me.cmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAll.Size = New System.Drawing.Size(505, 27)
		Me.cmdAll.TabIndex = 18
		Me.cmdAll.TabStop = False
		Me.cmdAll.Text = "Perform Changes on &ALL Contacts in the Phone Book"
		Me.cmdAll.UseVisualStyleBackColor = True
		Me.cmdCurrentSR.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCurrentSR.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCurrentSR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCurrentSR.Location = New System.Drawing.Point(8, 240)
		Me.cmdCurrentSR.Name = "cmdCurrentSR"
		Me.cmdCurrentSR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCurrentSR.Size = New System.Drawing.Size(505, 27)
		Me.cmdCurrentSR.TabIndex = 17
		Me.cmdCurrentSR.TabStop = False
		Me.cmdCurrentSR.Text = "Perform Change &ONLY on Contacts in the Current Search Result"
		Me.cmdCurrentSR.UseVisualStyleBackColor = True
		Me.chkSelect4.AutoSize = True
		Me.chkSelect4.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelect4.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelect4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelect4.Location = New System.Drawing.Point(8, 206)
		Me.chkSelect4.Name = "chkSelect4"
		Me.chkSelect4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelect4.Size = New System.Drawing.Size(15, 14)
		Me.chkSelect4.TabIndex = 16
		Me.chkSelect4.TabStop = False
		Me.chkSelect4.UseVisualStyleBackColor = False
		Me.chkSelect3.AutoSize = True
		Me.chkSelect3.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelect3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelect3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelect3.Location = New System.Drawing.Point(8, 182)
		Me.chkSelect3.Name = "chkSelect3"
		Me.chkSelect3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelect3.Size = New System.Drawing.Size(15, 14)
		Me.chkSelect3.TabIndex = 15
		Me.chkSelect3.TabStop = False
		Me.chkSelect3.UseVisualStyleBackColor = False
		Me.chkSelect2.AutoSize = True
		Me.chkSelect2.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelect2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelect2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelect2.Location = New System.Drawing.Point(8, 158)
		Me.chkSelect2.Name = "chkSelect2"
		Me.chkSelect2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelect2.Size = New System.Drawing.Size(15, 14)
		Me.chkSelect2.TabIndex = 14
		Me.chkSelect2.TabStop = False
		Me.chkSelect2.UseVisualStyleBackColor = False
		Me.chkSelect1.AutoSize = True
		Me.chkSelect1.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelect1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelect1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelect1.Location = New System.Drawing.Point(8, 134)
		Me.chkSelect1.Name = "chkSelect1"
		Me.chkSelect1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelect1.Size = New System.Drawing.Size(15, 14)
		Me.chkSelect1.TabIndex = 13
		Me.chkSelect1.TabStop = False
		Me.chkSelect1.UseVisualStyleBackColor = False
		Me.txtTo4.AcceptsReturn = True
		Me.txtTo4.BackColor = System.Drawing.SystemColors.Window
		Me.txtTo4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTo4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTo4.Location = New System.Drawing.Point(352, 200)
		Me.txtTo4.MaxLength = 250
		Me.txtTo4.Name = "txtTo4"
		Me.txtTo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTo4.Size = New System.Drawing.Size(160, 25)
		Me.txtTo4.TabIndex = 11
		Me.txtTo4.Visible = False
		Me.txtTo3.AcceptsReturn = True
		Me.txtTo3.BackColor = System.Drawing.SystemColors.Window
		Me.txtTo3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTo3.Location = New System.Drawing.Point(352, 176)
		Me.txtTo3.MaxLength = 250
		Me.txtTo3.Name = "txtTo3"
		Me.txtTo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTo3.Size = New System.Drawing.Size(160, 25)
		Me.txtTo3.TabIndex = 10
		Me.txtTo3.Visible = False
		Me.txtTo2.AcceptsReturn = True
		Me.txtTo2.BackColor = System.Drawing.SystemColors.Window
		Me.txtTo2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTo2.Location = New System.Drawing.Point(352, 152)
		Me.txtTo2.MaxLength = 250
		Me.txtTo2.Name = "txtTo2"
		Me.txtTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTo2.Size = New System.Drawing.Size(160, 25)
		Me.txtTo2.TabIndex = 9
		Me.txtTo2.Visible = False
		Me.txtTo1.AcceptsReturn = True
		Me.txtTo1.BackColor = System.Drawing.SystemColors.Window
		Me.txtTo1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTo1.Location = New System.Drawing.Point(352, 128)
		Me.txtTo1.MaxLength = 250
		Me.txtTo1.Name = "txtTo1"
		Me.txtTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTo1.Size = New System.Drawing.Size(160, 25)
		Me.txtTo1.TabIndex = 8
		Me.txtTo1.Visible = False
		Me.txtTo0.AcceptsReturn = True
		Me.txtTo0.BackColor = System.Drawing.SystemColors.Window
		Me.txtTo0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTo0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTo0.Location = New System.Drawing.Point(352, 104)
		Me.txtTo0.MaxLength = 250
		Me.txtTo0.Name = "txtTo0"
		Me.txtTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTo0.Size = New System.Drawing.Size(160, 25)
		Me.txtTo0.TabIndex = 7
		Me.txtTo0.Visible = False
		Me.chkSelect0.AutoSize = True
		Me.chkSelect0.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelect0.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelect0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelect0.Location = New System.Drawing.Point(8, 110)
		Me.chkSelect0.Name = "chkSelect0"
		Me.chkSelect0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelect0.Size = New System.Drawing.Size(15, 14)
		Me.chkSelect0.TabIndex = 12
		Me.chkSelect0.TabStop = False
		Me.chkSelect0.UseVisualStyleBackColor = False
		Me.vscSelect.Cursor = System.Windows.Forms.Cursors.Default
		Me.vscSelect.LargeChange = 1
		Me.vscSelect.Location = New System.Drawing.Point(280, 103)
		Me.vscSelect.Maximum = 4
		Me.vscSelect.Name = "vscSelect"
		Me.vscSelect.Size = New System.Drawing.Size(17, 120)
		Me.vscSelect.TabIndex = 21
		Me.txtFrom4.AcceptsReturn = True
		Me.txtFrom4.BackColor = System.Drawing.SystemColors.Window
		Me.txtFrom4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFrom4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFrom4.Location = New System.Drawing.Point(120, 200)
		Me.txtFrom4.MaxLength = 250
		Me.txtFrom4.Name = "txtFrom4"
		Me.txtFrom4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFrom4.Size = New System.Drawing.Size(160, 25)
		Me.txtFrom4.TabIndex = 5
		Me.txtFrom4.Visible = False
		Me.txtFrom3.AcceptsReturn = True
		Me.txtFrom3.BackColor = System.Drawing.SystemColors.Window
		Me.txtFrom3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFrom3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFrom3.Location = New System.Drawing.Point(120, 176)
		Me.txtFrom3.MaxLength = 250
		Me.txtFrom3.Name = "txtFrom3"
		Me.txtFrom3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFrom3.Size = New System.Drawing.Size(160, 25)
		Me.txtFrom3.TabIndex = 4
		Me.txtFrom3.Visible = False
		Me.txtFrom2.AcceptsReturn = True
		Me.txtFrom2.BackColor = System.Drawing.SystemColors.Window
		Me.txtFrom2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFrom2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFrom2.Location = New System.Drawing.Point(120, 152)
		Me.txtFrom2.MaxLength = 250
		Me.txtFrom2.Name = "txtFrom2"
		Me.txtFrom2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFrom2.Size = New System.Drawing.Size(160, 25)
		Me.txtFrom2.TabIndex = 3
		Me.txtFrom2.Visible = False
		Me.txtFrom1.AcceptsReturn = True
		Me.txtFrom1.BackColor = System.Drawing.SystemColors.Window
		Me.txtFrom1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFrom1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFrom1.Location = New System.Drawing.Point(120, 128)
		Me.txtFrom1.MaxLength = 250
		Me.txtFrom1.Name = "txtFrom1"
		Me.txtFrom1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFrom1.Size = New System.Drawing.Size(160, 25)
		Me.txtFrom1.TabIndex = 2
		Me.txtFrom1.Visible = False
		Me.txtFrom0.AcceptsReturn = True
		Me.txtFrom0.BackColor = System.Drawing.SystemColors.Window
		Me.txtFrom0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFrom0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFrom0.Location = New System.Drawing.Point(120, 104)
		Me.txtFrom0.MaxLength = 250
		Me.txtFrom0.Name = "txtFrom0"
		Me.txtFrom0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFrom0.Size = New System.Drawing.Size(160, 25)
		Me.txtFrom0.TabIndex = 1
		Me.txtFrom0.Visible = False
		Me.lblToLeave4.AutoSize = True
		Me.lblToLeave4.BackColor = System.Drawing.Color.Transparent
		Me.lblToLeave4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblToLeave4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblToLeave4.Location = New System.Drawing.Point(360, 203)
		Me.lblToLeave4.Name = "lblToLeave4"
		Me.lblToLeave4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblToLeave4.Size = New System.Drawing.Size(82, 17)
		Me.lblToLeave4.TabIndex = 43
		Me.lblToLeave4.Text = "(leave alone)"
		Me.lblToLeave3.AutoSize = True
		Me.lblToLeave3.BackColor = System.Drawing.Color.Transparent
		Me.lblToLeave3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblToLeave3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblToLeave3.Location = New System.Drawing.Point(360, 179)
		Me.lblToLeave3.Name = "lblToLeave3"
		Me.lblToLeave3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblToLeave3.Size = New System.Drawing.Size(82, 17)
		Me.lblToLeave3.TabIndex = 42
		Me.lblToLeave3.Text = "(leave alone)"
		Me.lblToLeave2.AutoSize = True
		Me.lblToLeave2.BackColor = System.Drawing.Color.Transparent
		Me.lblToLeave2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblToLeave2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblToLeave2.Location = New System.Drawing.Point(360, 155)
		Me.lblToLeave2.Name = "lblToLeave2"
		Me.lblToLeave2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblToLeave2.Size = New System.Drawing.Size(82, 17)
		Me.lblToLeave2.TabIndex = 41
		Me.lblToLeave2.Text = "(leave alone)"
		Me.lblToLeave1.AutoSize = True
		Me.lblToLeave1.BackColor = System.Drawing.Color.Transparent
		Me.lblToLeave1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblToLeave1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblToLeave1.Location = New System.Drawing.Point(360, 131)
		Me.lblToLeave1.Name = "lblToLeave1"
		Me.lblToLeave1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblToLeave1.Size = New System.Drawing.Size(82, 17)
		Me.lblToLeave1.TabIndex = 40
		Me.lblToLeave1.Text = "(leave alone)"
		Me.lblToLeave0.AutoSize = True
		Me.lblToLeave0.BackColor = System.Drawing.Color.Transparent
		Me.lblToLeave0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblToLeave0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblToLeave0.Location = New System.Drawing.Point(360, 107)
		Me.lblToLeave0.Name = "lblToLeave0"
		Me.lblToLeave0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblToLeave0.Size = New System.Drawing.Size(82, 17)
		Me.lblToLeave0.TabIndex = 39
		Me.lblToLeave0.Text = "(leave alone)"
		Me.lblFromAny4.AutoSize = True
		Me.lblFromAny4.BackColor = System.Drawing.Color.Transparent
		Me.lblFromAny4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFromAny4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFromAny4.Location = New System.Drawing.Point(128, 203)
		Me.lblFromAny4.Name = "lblFromAny4"
		Me.lblFromAny4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFromAny4.Size = New System.Drawing.Size(70, 17)
		Me.lblFromAny4.TabIndex = 33
		Me.lblFromAny4.Text = "(any value)"
		Me.lblFromAny3.AutoSize = True
		Me.lblFromAny3.BackColor = System.Drawing.Color.Transparent
		Me.lblFromAny3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFromAny3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFromAny3.Location = New System.Drawing.Point(128, 179)
		Me.lblFromAny3.Name = "lblFromAny3"
		Me.lblFromAny3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFromAny3.Size = New System.Drawing.Size(70, 17)
		Me.lblFromAny3.TabIndex = 32
		Me.lblFromAny3.Text = "(any value)"
		Me.lblFromAny2.AutoSize = True
		Me.lblFromAny2.BackColor = System.Drawing.Color.Transparent
		Me.lblFromAny2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFromAny2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFromAny2.Location = New System.Drawing.Point(128, 155)
		Me.lblFromAny2.Name = "lblFromAny2"
		Me.lblFromAny2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFromAny2.Size = New System.Drawing.Size(70, 17)
		Me.lblFromAny2.TabIndex = 31
		Me.lblFromAny2.Text = "(any value)"
		Me.lblFromAny1.AutoSize = True
		Me.lblFromAny1.BackColor = System.Drawing.Color.Transparent
		Me.lblFromAny1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFromAny1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFromAny1.Location = New System.Drawing.Point(128, 131)
		Me.lblFromAny1.Name = "lblFromAny1"
		Me.lblFromAny1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFromAny1.Size = New System.Drawing.Size(70, 17)
		Me.lblFromAny1.TabIndex = 30
		Me.lblFromAny1.Text = "(any value)"
		Me.lblFromAny0.AutoSize = True
		Me.lblFromAny0.BackColor = System.Drawing.Color.Transparent
		Me.lblFromAny0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFromAny0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFromAny0.Location = New System.Drawing.Point(128, 107)
		Me.lblFromAny0.Name = "lblFromAny0"
		Me.lblFromAny0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFromAny0.Size = New System.Drawing.Size(70, 17)
		Me.lblFromAny0.TabIndex = 29
		Me.lblFromAny0.Text = "(any value)"
		Me.lblTitle.AutoSize = True
		Me.lblTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle.Location = New System.Drawing.Point(8, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(262, 17)
		Me.lblTitle.TabIndex = 28
		Me.lblTitle.Text = "How to do a Group Phone Number Change"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(139, 304)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(210, 34)
		Me.Label1.TabIndex = 27
		Me.Label1.Text = "You will be asked for confirmation " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before any ch" & _
		"anges are made."
		Me.lblTo.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.lblTo.BackColor = System.Drawing.Color.Transparent
		Me.lblTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTo.Location = New System.Drawing.Point(328, 80)
		Me.lblTo.Name = "lblTo"
		Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTo.Size = New System.Drawing.Size(185, 22)
		Me.lblTo.TabIndex = 6
		Me.lblTo.Text = "Change &To"
		Me.lblTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblFrom.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.lblFrom.BackColor = System.Drawing.Color.Transparent
		Me.lblFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrom.Location = New System.Drawing.Point(8, 80)
		Me.lblFrom.Name = "lblFrom"
		Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrom.Size = New System.Drawing.Size(289, 22)
		Me.lblFrom.TabIndex = 0
		Me.lblFrom.Text = "Change &From"
		Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label6.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(51, 203)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(65, 22)
		Me.Label6.TabIndex = 26
		Me.Label6.Text = "Extension"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label5.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(51, 179)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(65, 22)
		Me.Label5.TabIndex = 25
		Me.Label5.Text = "Number"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label4.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(51, 155)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(65, 22)
		Me.Label4.TabIndex = 24
		Me.Label4.Text = "Area Code"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(27, 131)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(89, 22)
		Me.Label3.TabIndex = 23
		Me.Label3.Text = "Country Code"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(51, 107)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(65, 22)
		Me.Label2.TabIndex = 22
		Me.Label2.Text = "Type"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblHeading.AutoSize = True
		Me.lblHeading.BackColor = System.Drawing.Color.Transparent
		Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeading.Location = New System.Drawing.Point(8, 24)
		Me.lblHeading.Name = "lblHeading"
		Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeading.Size = New System.Drawing.Size(498, 51)
		Me.lblHeading.TabIndex = 20
		Me.lblHeading.Text = "1.  Use the check boxes to select the fields that define the phone number to chan" & _
	"ge." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.  Select (or enter) the number that needs to " & _
	"be changed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.  Enter the new values to change to."
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(522, 345)
		Me.Controls.Add(Me.chkTo0)
		Me.Controls.Add(Me.chkTo1)
		Me.Controls.Add(Me.chkTo2)
		Me.Controls.Add(Me.chkTo3)
		Me.Controls.Add(Me.chkTo4)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdAll)
		Me.Controls.Add(Me.cmdCurrentSR)
		Me.Controls.Add(Me.chkSelect4)
		Me.Controls.Add(Me.chkSelect3)
		Me.Controls.Add(Me.chkSelect2)
		Me.Controls.Add(Me.chkSelect1)
		Me.Controls.Add(Me.txtTo4)
		Me.Controls.Add(Me.txtTo3)
		Me.Controls.Add(Me.txtTo2)
		Me.Controls.Add(Me.txtTo1)
		Me.Controls.Add(Me.txtTo0)
		Me.Controls.Add(Me.chkSelect0)
		Me.Controls.Add(Me.vscSelect)
		Me.Controls.Add(Me.txtFrom4)
		Me.Controls.Add(Me.txtFrom3)
		Me.Controls.Add(Me.txtFrom2)
		Me.Controls.Add(Me.txtFrom1)
		Me.Controls.Add(Me.txtFrom0)
		Me.Controls.Add(Me.lblToLeave4)
		Me.Controls.Add(Me.lblToLeave3)
		Me.Controls.Add(Me.lblToLeave2)
		Me.Controls.Add(Me.lblToLeave1)
		Me.Controls.Add(Me.lblToLeave0)
		Me.Controls.Add(Me.lblFromAny4)
		Me.Controls.Add(Me.lblFromAny3)
		Me.Controls.Add(Me.lblFromAny2)
		Me.Controls.Add(Me.lblFromAny1)
		Me.Controls.Add(Me.lblFromAny0)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblTo)
		Me.Controls.Add(Me.lblFrom)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblHeading)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGroupChangePhoneApi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Group Phone Number Change"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
End Namespace
