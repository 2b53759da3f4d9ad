Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupChangeAddressApi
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
	Private WithEvents txtTo9 As System.Windows.Forms.TextBox
	Private WithEvents chkTo9 As System.Windows.Forms.CheckBox
	Private WithEvents txtFrom9 As System.Windows.Forms.TextBox
	Private WithEvents chkSelect9 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo8 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo7 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo6 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo5 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo4 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo3 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo2 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo1 As System.Windows.Forms.CheckBox
	Private WithEvents chkTo0 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect8 As System.Windows.Forms.CheckBox
	Private WithEvents txtTo8 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom8 As System.Windows.Forms.TextBox
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdAll As System.Windows.Forms.Button
	Private WithEvents cmdCurrentSR As System.Windows.Forms.Button
	Private WithEvents chkSelect7 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect6 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect5 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect4 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect3 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect2 As System.Windows.Forms.CheckBox
	Private WithEvents chkSelect1 As System.Windows.Forms.CheckBox
	Private WithEvents txtTo7 As System.Windows.Forms.TextBox
	Private WithEvents txtTo5 As System.Windows.Forms.TextBox
	Private WithEvents txtTo6 As System.Windows.Forms.TextBox
	Private WithEvents txtTo4 As System.Windows.Forms.TextBox
	Private WithEvents txtTo3 As System.Windows.Forms.TextBox
	Private WithEvents txtTo2 As System.Windows.Forms.TextBox
	Private WithEvents txtTo1 As System.Windows.Forms.TextBox
	Private WithEvents txtTo0 As System.Windows.Forms.TextBox
	Private WithEvents chkSelect0 As System.Windows.Forms.CheckBox
	Private WithEvents txtFrom7 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom5 As System.Windows.Forms.TextBox
	Private WithEvents vscSelect As System.Windows.Forms.VScrollBar
	Private WithEvents txtFrom6 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom4 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom3 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom2 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom1 As System.Windows.Forms.TextBox
	Private WithEvents txtFrom0 As System.Windows.Forms.TextBox
	Private WithEvents lblToLeave9 As System.Windows.Forms.Label
	Private WithEvents lblFromType9 As System.Windows.Forms.Label
	Private WithEvents lblFromAny9 As System.Windows.Forms.Label
	Private WithEvents lblToLeave8 As System.Windows.Forms.Label
	Private WithEvents lblToLeave7 As System.Windows.Forms.Label
	Private WithEvents lblToLeave6 As System.Windows.Forms.Label
	Private WithEvents lblToLeave5 As System.Windows.Forms.Label
	Private WithEvents lblToLeave4 As System.Windows.Forms.Label
	Private WithEvents lblToLeave3 As System.Windows.Forms.Label
	Private WithEvents lblToLeave2 As System.Windows.Forms.Label
	Private WithEvents lblToLeave1 As System.Windows.Forms.Label
	Private WithEvents lblToLeave0 As System.Windows.Forms.Label
	Private WithEvents lblFromAny8 As System.Windows.Forms.Label
	Private WithEvents lblFromAny7 As System.Windows.Forms.Label
	Private WithEvents lblFromAny6 As System.Windows.Forms.Label
	Private WithEvents lblFromAny5 As System.Windows.Forms.Label
	Private WithEvents lblFromAny4 As System.Windows.Forms.Label
	Private WithEvents lblFromAny3 As System.Windows.Forms.Label
	Private WithEvents lblFromAny2 As System.Windows.Forms.Label
	Private WithEvents lblFromAny1 As System.Windows.Forms.Label
	Private WithEvents lblFromAny0 As System.Windows.Forms.Label
	Private WithEvents lblTitle As System.Windows.Forms.Label
	Private WithEvents lblFromType8 As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents lblTo As System.Windows.Forms.Label
	Private WithEvents lblFrom As System.Windows.Forms.Label
	Private WithEvents lblFromType7 As System.Windows.Forms.Label
	Private WithEvents lblFromType6 As System.Windows.Forms.Label
	Private WithEvents lblFromType5 As System.Windows.Forms.Label
	Private WithEvents lblFromType4 As System.Windows.Forms.Label
	Private WithEvents lblFromType3 As System.Windows.Forms.Label
	Private WithEvents lblFromType2 As System.Windows.Forms.Label
	Private WithEvents lblFromType1 As System.Windows.Forms.Label
	Private WithEvents lblFromType0 As System.Windows.Forms.Label
	Private WithEvents lblHeading As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.txtTo9 = New System.Windows.Forms.TextBox
        Me.chkTo9 = New System.Windows.Forms.CheckBox
        Me.txtFrom9 = New System.Windows.Forms.TextBox
        Me.chkSelect9 = New System.Windows.Forms.CheckBox
        Me.chkTo8 = New System.Windows.Forms.CheckBox
        Me.chkTo7 = New System.Windows.Forms.CheckBox
        Me.chkTo6 = New System.Windows.Forms.CheckBox
        Me.chkTo5 = New System.Windows.Forms.CheckBox
        Me.chkTo4 = New System.Windows.Forms.CheckBox
        Me.chkTo3 = New System.Windows.Forms.CheckBox
        Me.chkTo2 = New System.Windows.Forms.CheckBox
        Me.chkTo1 = New System.Windows.Forms.CheckBox
        Me.chkTo0 = New System.Windows.Forms.CheckBox
        Me.chkSelect8 = New System.Windows.Forms.CheckBox
        Me.txtTo8 = New System.Windows.Forms.TextBox
        Me.txtFrom8 = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdAll = New System.Windows.Forms.Button
        Me.cmdCurrentSR = New System.Windows.Forms.Button
        Me.chkSelect7 = New System.Windows.Forms.CheckBox
        Me.chkSelect6 = New System.Windows.Forms.CheckBox
        Me.chkSelect5 = New System.Windows.Forms.CheckBox
        Me.chkSelect4 = New System.Windows.Forms.CheckBox
        Me.chkSelect3 = New System.Windows.Forms.CheckBox
        Me.chkSelect2 = New System.Windows.Forms.CheckBox
        Me.chkSelect1 = New System.Windows.Forms.CheckBox
        Me.txtTo7 = New System.Windows.Forms.TextBox
        Me.txtTo5 = New System.Windows.Forms.TextBox
        Me.txtTo6 = New System.Windows.Forms.TextBox
        Me.txtTo4 = New System.Windows.Forms.TextBox
        Me.txtTo3 = New System.Windows.Forms.TextBox
        Me.txtTo2 = New System.Windows.Forms.TextBox
        Me.txtTo1 = New System.Windows.Forms.TextBox
        Me.txtTo0 = New System.Windows.Forms.TextBox
        Me.chkSelect0 = New System.Windows.Forms.CheckBox
        Me.txtFrom7 = New System.Windows.Forms.TextBox
        Me.txtFrom5 = New System.Windows.Forms.TextBox
        Me.vscSelect = New System.Windows.Forms.VScrollBar
        Me.txtFrom6 = New System.Windows.Forms.TextBox
        Me.txtFrom4 = New System.Windows.Forms.TextBox
        Me.txtFrom3 = New System.Windows.Forms.TextBox
        Me.txtFrom2 = New System.Windows.Forms.TextBox
        Me.txtFrom1 = New System.Windows.Forms.TextBox
        Me.txtFrom0 = New System.Windows.Forms.TextBox
        Me.lblToLeave9 = New System.Windows.Forms.Label
        Me.lblFromType9 = New System.Windows.Forms.Label
        Me.lblFromAny9 = New System.Windows.Forms.Label
        Me.lblToLeave8 = New System.Windows.Forms.Label
        Me.lblToLeave7 = New System.Windows.Forms.Label
        Me.lblToLeave6 = New System.Windows.Forms.Label
        Me.lblToLeave5 = New System.Windows.Forms.Label
        Me.lblToLeave4 = New System.Windows.Forms.Label
        Me.lblToLeave3 = New System.Windows.Forms.Label
        Me.lblToLeave2 = New System.Windows.Forms.Label
        Me.lblToLeave1 = New System.Windows.Forms.Label
        Me.lblToLeave0 = New System.Windows.Forms.Label
        Me.lblFromAny8 = New System.Windows.Forms.Label
        Me.lblFromAny7 = New System.Windows.Forms.Label
        Me.lblFromAny6 = New System.Windows.Forms.Label
        Me.lblFromAny5 = New System.Windows.Forms.Label
        Me.lblFromAny4 = New System.Windows.Forms.Label
        Me.lblFromAny3 = New System.Windows.Forms.Label
        Me.lblFromAny2 = New System.Windows.Forms.Label
        Me.lblFromAny1 = New System.Windows.Forms.Label
        Me.lblFromAny0 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblFromType8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblFromType7 = New System.Windows.Forms.Label
        Me.lblFromType6 = New System.Windows.Forms.Label
        Me.lblFromType5 = New System.Windows.Forms.Label
        Me.lblFromType4 = New System.Windows.Forms.Label
        Me.lblFromType3 = New System.Windows.Forms.Label
        Me.lblFromType2 = New System.Windows.Forms.Label
        Me.lblFromType1 = New System.Windows.Forms.Label
        Me.lblFromType0 = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtTo9
        '
        Me.txtTo9.AcceptsReturn = True
        Me.txtTo9.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo9.Location = New System.Drawing.Point(344, 320)
        Me.txtTo9.MaxLength = 250
        Me.txtTo9.Name = "txtTo9"
        Me.txtTo9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo9.Size = New System.Drawing.Size(184, 25)
        Me.txtTo9.TabIndex = 21
        Me.txtTo9.Visible = False
        '
        'chkTo9
        '
        Me.chkTo9.AutoSize = True
        Me.chkTo9.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo9.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo9.Location = New System.Drawing.Point(320, 326)
        Me.chkTo9.Name = "chkTo9"
        Me.chkTo9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo9.Size = New System.Drawing.Size(15, 14)
        Me.chkTo9.TabIndex = 77
        Me.chkTo9.TabStop = False
        Me.chkTo9.UseVisualStyleBackColor = False
        '
        'txtFrom9
        '
        Me.txtFrom9.AcceptsReturn = True
        Me.txtFrom9.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom9.Location = New System.Drawing.Point(104, 320)
        Me.txtFrom9.MaxLength = 250
        Me.txtFrom9.Name = "txtFrom9"
        Me.txtFrom9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom9.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom9.TabIndex = 10
        Me.txtFrom9.Visible = False
        '
        'chkSelect9
        '
        Me.chkSelect9.AutoSize = True
        Me.chkSelect9.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect9.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect9.Location = New System.Drawing.Point(8, 326)
        Me.chkSelect9.Name = "chkSelect9"
        Me.chkSelect9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect9.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect9.TabIndex = 74
        Me.chkSelect9.TabStop = False
        Me.chkSelect9.UseVisualStyleBackColor = False
        '
        'chkTo8
        '
        Me.chkTo8.AutoSize = True
        Me.chkTo8.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo8.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo8.Location = New System.Drawing.Point(320, 302)
        Me.chkTo8.Name = "chkTo8"
        Me.chkTo8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo8.Size = New System.Drawing.Size(15, 14)
        Me.chkTo8.TabIndex = 64
        Me.chkTo8.TabStop = False
        Me.chkTo8.UseVisualStyleBackColor = False
        '
        'chkTo7
        '
        Me.chkTo7.AutoSize = True
        Me.chkTo7.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo7.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo7.Location = New System.Drawing.Point(320, 278)
        Me.chkTo7.Name = "chkTo7"
        Me.chkTo7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo7.Size = New System.Drawing.Size(15, 14)
        Me.chkTo7.TabIndex = 63
        Me.chkTo7.TabStop = False
        Me.chkTo7.UseVisualStyleBackColor = False
        '
        'chkTo6
        '
        Me.chkTo6.AutoSize = True
        Me.chkTo6.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo6.Location = New System.Drawing.Point(320, 254)
        Me.chkTo6.Name = "chkTo6"
        Me.chkTo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo6.Size = New System.Drawing.Size(15, 14)
        Me.chkTo6.TabIndex = 62
        Me.chkTo6.TabStop = False
        Me.chkTo6.UseVisualStyleBackColor = False
        '
        'chkTo5
        '
        Me.chkTo5.AutoSize = True
        Me.chkTo5.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo5.Location = New System.Drawing.Point(320, 230)
        Me.chkTo5.Name = "chkTo5"
        Me.chkTo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo5.Size = New System.Drawing.Size(15, 14)
        Me.chkTo5.TabIndex = 61
        Me.chkTo5.TabStop = False
        Me.chkTo5.UseVisualStyleBackColor = False
        '
        'chkTo4
        '
        Me.chkTo4.AutoSize = True
        Me.chkTo4.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo4.Location = New System.Drawing.Point(320, 206)
        Me.chkTo4.Name = "chkTo4"
        Me.chkTo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo4.Size = New System.Drawing.Size(15, 14)
        Me.chkTo4.TabIndex = 60
        Me.chkTo4.TabStop = False
        Me.chkTo4.UseVisualStyleBackColor = False
        '
        'chkTo3
        '
        Me.chkTo3.AutoSize = True
        Me.chkTo3.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo3.Location = New System.Drawing.Point(320, 182)
        Me.chkTo3.Name = "chkTo3"
        Me.chkTo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo3.Size = New System.Drawing.Size(15, 14)
        Me.chkTo3.TabIndex = 59
        Me.chkTo3.TabStop = False
        Me.chkTo3.UseVisualStyleBackColor = False
        '
        'chkTo2
        '
        Me.chkTo2.AutoSize = True
        Me.chkTo2.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo2.Location = New System.Drawing.Point(320, 158)
        Me.chkTo2.Name = "chkTo2"
        Me.chkTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo2.Size = New System.Drawing.Size(15, 14)
        Me.chkTo2.TabIndex = 58
        Me.chkTo2.TabStop = False
        Me.chkTo2.UseVisualStyleBackColor = False
        '
        'chkTo1
        '
        Me.chkTo1.AutoSize = True
        Me.chkTo1.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo1.Location = New System.Drawing.Point(320, 134)
        Me.chkTo1.Name = "chkTo1"
        Me.chkTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo1.Size = New System.Drawing.Size(15, 14)
        Me.chkTo1.TabIndex = 57
        Me.chkTo1.TabStop = False
        Me.chkTo1.UseVisualStyleBackColor = False
        '
        'chkTo0
        '
        Me.chkTo0.AutoSize = True
        Me.chkTo0.BackColor = System.Drawing.SystemColors.Control
        Me.chkTo0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTo0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTo0.Location = New System.Drawing.Point(320, 110)
        Me.chkTo0.Name = "chkTo0"
        Me.chkTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTo0.Size = New System.Drawing.Size(15, 14)
        Me.chkTo0.TabIndex = 56
        Me.chkTo0.TabStop = False
        Me.chkTo0.UseVisualStyleBackColor = False
        '
        'chkSelect8
        '
        Me.chkSelect8.AutoSize = True
        Me.chkSelect8.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect8.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect8.Location = New System.Drawing.Point(8, 302)
        Me.chkSelect8.Name = "chkSelect8"
        Me.chkSelect8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect8.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect8.TabIndex = 45
        Me.chkSelect8.TabStop = False
        Me.chkSelect8.UseVisualStyleBackColor = False
        '
        'txtTo8
        '
        Me.txtTo8.AcceptsReturn = True
        Me.txtTo8.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo8.Location = New System.Drawing.Point(344, 296)
        Me.txtTo8.MaxLength = 250
        Me.txtTo8.Name = "txtTo8"
        Me.txtTo8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo8.Size = New System.Drawing.Size(184, 25)
        Me.txtTo8.TabIndex = 20
        Me.txtTo8.Visible = False
        '
        'txtFrom8
        '
        Me.txtFrom8.AcceptsReturn = True
        Me.txtFrom8.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom8.Location = New System.Drawing.Point(104, 296)
        Me.txtFrom8.MaxLength = 250
        Me.txtFrom8.Name = "txtFrom8"
        Me.txtFrom8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom8.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom8.TabIndex = 9
        Me.txtFrom8.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(440, 416)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 32
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdAll
        '
        Me.cmdAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAll.Location = New System.Drawing.Point(8, 384)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAll.Size = New System.Drawing.Size(521, 27)
        Me.cmdAll.TabIndex = 31
        Me.cmdAll.TabStop = False
        Me.cmdAll.Text = "Perform Changes on &ALL Contacts in the Phone Book"
        Me.cmdAll.UseVisualStyleBackColor = True
        '
        'cmdCurrentSR
        '
        Me.cmdCurrentSR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCurrentSR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCurrentSR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCurrentSR.Location = New System.Drawing.Point(8, 352)
        Me.cmdCurrentSR.Name = "cmdCurrentSR"
        Me.cmdCurrentSR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCurrentSR.Size = New System.Drawing.Size(521, 27)
        Me.cmdCurrentSR.TabIndex = 30
        Me.cmdCurrentSR.TabStop = False
        Me.cmdCurrentSR.Text = "Perform Change &ONLY on Contacts in the Current Search Result"
        Me.cmdCurrentSR.UseVisualStyleBackColor = True
        '
        'chkSelect7
        '
        Me.chkSelect7.AutoSize = True
        Me.chkSelect7.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect7.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect7.Location = New System.Drawing.Point(8, 278)
        Me.chkSelect7.Name = "chkSelect7"
        Me.chkSelect7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect7.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect7.TabIndex = 29
        Me.chkSelect7.TabStop = False
        Me.chkSelect7.UseVisualStyleBackColor = False
        '
        'chkSelect6
        '
        Me.chkSelect6.AutoSize = True
        Me.chkSelect6.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect6.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect6.Location = New System.Drawing.Point(8, 254)
        Me.chkSelect6.Name = "chkSelect6"
        Me.chkSelect6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect6.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect6.TabIndex = 28
        Me.chkSelect6.TabStop = False
        Me.chkSelect6.UseVisualStyleBackColor = False
        '
        'chkSelect5
        '
        Me.chkSelect5.AutoSize = True
        Me.chkSelect5.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect5.Location = New System.Drawing.Point(8, 230)
        Me.chkSelect5.Name = "chkSelect5"
        Me.chkSelect5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect5.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect5.TabIndex = 27
        Me.chkSelect5.TabStop = False
        Me.chkSelect5.UseVisualStyleBackColor = False
        '
        'chkSelect4
        '
        Me.chkSelect4.AutoSize = True
        Me.chkSelect4.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect4.Location = New System.Drawing.Point(8, 206)
        Me.chkSelect4.Name = "chkSelect4"
        Me.chkSelect4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect4.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect4.TabIndex = 26
        Me.chkSelect4.TabStop = False
        Me.chkSelect4.UseVisualStyleBackColor = False
        '
        'chkSelect3
        '
        Me.chkSelect3.AutoSize = True
        Me.chkSelect3.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect3.Location = New System.Drawing.Point(8, 182)
        Me.chkSelect3.Name = "chkSelect3"
        Me.chkSelect3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect3.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect3.TabIndex = 25
        Me.chkSelect3.TabStop = False
        Me.chkSelect3.UseVisualStyleBackColor = False
        '
        'chkSelect2
        '
        Me.chkSelect2.AutoSize = True
        Me.chkSelect2.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect2.Location = New System.Drawing.Point(8, 158)
        Me.chkSelect2.Name = "chkSelect2"
        Me.chkSelect2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect2.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect2.TabIndex = 24
        Me.chkSelect2.TabStop = False
        Me.chkSelect2.UseVisualStyleBackColor = False
        '
        'chkSelect1
        '
        Me.chkSelect1.AutoSize = True
        Me.chkSelect1.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect1.Location = New System.Drawing.Point(8, 134)
        Me.chkSelect1.Name = "chkSelect1"
        Me.chkSelect1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect1.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect1.TabIndex = 23
        Me.chkSelect1.TabStop = False
        Me.chkSelect1.UseVisualStyleBackColor = False
        '
        'txtTo7
        '
        Me.txtTo7.AcceptsReturn = True
        Me.txtTo7.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo7.Location = New System.Drawing.Point(344, 272)
        Me.txtTo7.MaxLength = 250
        Me.txtTo7.Name = "txtTo7"
        Me.txtTo7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo7.Size = New System.Drawing.Size(184, 25)
        Me.txtTo7.TabIndex = 19
        Me.txtTo7.Visible = False
        '
        'txtTo5
        '
        Me.txtTo5.AcceptsReturn = True
        Me.txtTo5.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo5.Location = New System.Drawing.Point(344, 224)
        Me.txtTo5.MaxLength = 250
        Me.txtTo5.Name = "txtTo5"
        Me.txtTo5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo5.Size = New System.Drawing.Size(184, 25)
        Me.txtTo5.TabIndex = 17
        Me.txtTo5.Visible = False
        '
        'txtTo6
        '
        Me.txtTo6.AcceptsReturn = True
        Me.txtTo6.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo6.Location = New System.Drawing.Point(344, 248)
        Me.txtTo6.MaxLength = 250
        Me.txtTo6.Name = "txtTo6"
        Me.txtTo6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo6.Size = New System.Drawing.Size(184, 25)
        Me.txtTo6.TabIndex = 18
        Me.txtTo6.Visible = False
        '
        'txtTo4
        '
        Me.txtTo4.AcceptsReturn = True
        Me.txtTo4.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo4.Location = New System.Drawing.Point(344, 200)
        Me.txtTo4.MaxLength = 250
        Me.txtTo4.Name = "txtTo4"
        Me.txtTo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo4.Size = New System.Drawing.Size(184, 25)
        Me.txtTo4.TabIndex = 16
        Me.txtTo4.Visible = False
        '
        'txtTo3
        '
        Me.txtTo3.AcceptsReturn = True
        Me.txtTo3.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo3.Location = New System.Drawing.Point(344, 176)
        Me.txtTo3.MaxLength = 250
        Me.txtTo3.Name = "txtTo3"
        Me.txtTo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo3.Size = New System.Drawing.Size(184, 25)
        Me.txtTo3.TabIndex = 15
        Me.txtTo3.Visible = False
        '
        'txtTo2
        '
        Me.txtTo2.AcceptsReturn = True
        Me.txtTo2.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo2.Location = New System.Drawing.Point(344, 152)
        Me.txtTo2.MaxLength = 250
        Me.txtTo2.Name = "txtTo2"
        Me.txtTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo2.Size = New System.Drawing.Size(184, 25)
        Me.txtTo2.TabIndex = 14
        Me.txtTo2.Visible = False
        '
        'txtTo1
        '
        Me.txtTo1.AcceptsReturn = True
        Me.txtTo1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo1.Location = New System.Drawing.Point(344, 128)
        Me.txtTo1.MaxLength = 250
        Me.txtTo1.Name = "txtTo1"
        Me.txtTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo1.Size = New System.Drawing.Size(184, 25)
        Me.txtTo1.TabIndex = 13
        Me.txtTo1.Visible = False
        '
        'txtTo0
        '
        Me.txtTo0.AcceptsReturn = True
        Me.txtTo0.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo0.Location = New System.Drawing.Point(344, 104)
        Me.txtTo0.MaxLength = 250
        Me.txtTo0.Name = "txtTo0"
        Me.txtTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo0.Size = New System.Drawing.Size(184, 25)
        Me.txtTo0.TabIndex = 12
        Me.txtTo0.Visible = False
        '
        'chkSelect0
        '
        Me.chkSelect0.AutoSize = True
        Me.chkSelect0.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelect0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSelect0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelect0.Location = New System.Drawing.Point(8, 110)
        Me.chkSelect0.Name = "chkSelect0"
        Me.chkSelect0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelect0.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect0.TabIndex = 22
        Me.chkSelect0.TabStop = False
        Me.chkSelect0.UseVisualStyleBackColor = False
        '
        'txtFrom7
        '
        Me.txtFrom7.AcceptsReturn = True
        Me.txtFrom7.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom7.Location = New System.Drawing.Point(104, 272)
        Me.txtFrom7.MaxLength = 250
        Me.txtFrom7.Name = "txtFrom7"
        Me.txtFrom7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom7.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom7.TabIndex = 8
        Me.txtFrom7.Visible = False
        '
        'txtFrom5
        '
        Me.txtFrom5.AcceptsReturn = True
        Me.txtFrom5.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom5.Location = New System.Drawing.Point(104, 224)
        Me.txtFrom5.MaxLength = 250
        Me.txtFrom5.Name = "txtFrom5"
        Me.txtFrom5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom5.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom5.TabIndex = 6
        Me.txtFrom5.Visible = False
        '
        'vscSelect
        '
        Me.vscSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.vscSelect.LargeChange = 1
        Me.vscSelect.Location = New System.Drawing.Point(288, 103)
        Me.vscSelect.Maximum = 4
        Me.vscSelect.Name = "vscSelect"
        Me.vscSelect.Size = New System.Drawing.Size(17, 242)
        Me.vscSelect.TabIndex = 35
        '
        'txtFrom6
        '
        Me.txtFrom6.AcceptsReturn = True
        Me.txtFrom6.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom6.Location = New System.Drawing.Point(104, 248)
        Me.txtFrom6.MaxLength = 250
        Me.txtFrom6.Name = "txtFrom6"
        Me.txtFrom6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom6.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom6.TabIndex = 7
        Me.txtFrom6.Visible = False
        '
        'txtFrom4
        '
        Me.txtFrom4.AcceptsReturn = True
        Me.txtFrom4.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom4.Location = New System.Drawing.Point(104, 200)
        Me.txtFrom4.MaxLength = 250
        Me.txtFrom4.Name = "txtFrom4"
        Me.txtFrom4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom4.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom4.TabIndex = 5
        Me.txtFrom4.Visible = False
        '
        'txtFrom3
        '
        Me.txtFrom3.AcceptsReturn = True
        Me.txtFrom3.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom3.Location = New System.Drawing.Point(104, 176)
        Me.txtFrom3.MaxLength = 250
        Me.txtFrom3.Name = "txtFrom3"
        Me.txtFrom3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom3.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom3.TabIndex = 4
        Me.txtFrom3.Visible = False
        '
        'txtFrom2
        '
        Me.txtFrom2.AcceptsReturn = True
        Me.txtFrom2.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom2.Location = New System.Drawing.Point(104, 152)
        Me.txtFrom2.MaxLength = 250
        Me.txtFrom2.Name = "txtFrom2"
        Me.txtFrom2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom2.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom2.TabIndex = 3
        Me.txtFrom2.Visible = False
        '
        'txtFrom1
        '
        Me.txtFrom1.AcceptsReturn = True
        Me.txtFrom1.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom1.Location = New System.Drawing.Point(104, 128)
        Me.txtFrom1.MaxLength = 250
        Me.txtFrom1.Name = "txtFrom1"
        Me.txtFrom1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom1.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom1.TabIndex = 2
        Me.txtFrom1.Visible = False
        '
        'txtFrom0
        '
        Me.txtFrom0.AcceptsReturn = True
        Me.txtFrom0.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom0.Location = New System.Drawing.Point(104, 104)
        Me.txtFrom0.MaxLength = 250
        Me.txtFrom0.Name = "txtFrom0"
        Me.txtFrom0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom0.Size = New System.Drawing.Size(184, 25)
        Me.txtFrom0.TabIndex = 1
        Me.txtFrom0.Visible = False
        '
        'lblToLeave9
        '
        Me.lblToLeave9.AutoSize = True
        Me.lblToLeave9.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave9.Location = New System.Drawing.Point(352, 323)
        Me.lblToLeave9.Name = "lblToLeave9"
        Me.lblToLeave9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave9.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave9.TabIndex = 78
        Me.lblToLeave9.Text = "(leave alone)"
        '
        'lblFromType9
        '
        Me.lblFromType9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType9.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType9.Location = New System.Drawing.Point(32, 323)
        Me.lblFromType9.Name = "lblFromType9"
        Me.lblFromType9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType9.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType9.TabIndex = 76
        Me.lblFromType9.Text = "County"
        Me.lblFromType9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromAny9
        '
        Me.lblFromAny9.AutoSize = True
        Me.lblFromAny9.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny9.Location = New System.Drawing.Point(112, 323)
        Me.lblFromAny9.Name = "lblFromAny9"
        Me.lblFromAny9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny9.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny9.TabIndex = 75
        Me.lblFromAny9.Text = "(any value)"
        '
        'lblToLeave8
        '
        Me.lblToLeave8.AutoSize = True
        Me.lblToLeave8.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave8.Location = New System.Drawing.Point(352, 299)
        Me.lblToLeave8.Name = "lblToLeave8"
        Me.lblToLeave8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave8.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave8.TabIndex = 73
        Me.lblToLeave8.Text = "(leave alone)"
        '
        'lblToLeave7
        '
        Me.lblToLeave7.AutoSize = True
        Me.lblToLeave7.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave7.Location = New System.Drawing.Point(352, 275)
        Me.lblToLeave7.Name = "lblToLeave7"
        Me.lblToLeave7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave7.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave7.TabIndex = 72
        Me.lblToLeave7.Text = "(leave alone)"
        '
        'lblToLeave6
        '
        Me.lblToLeave6.AutoSize = True
        Me.lblToLeave6.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave6.Location = New System.Drawing.Point(352, 251)
        Me.lblToLeave6.Name = "lblToLeave6"
        Me.lblToLeave6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave6.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave6.TabIndex = 71
        Me.lblToLeave6.Text = "(leave alone)"
        '
        'lblToLeave5
        '
        Me.lblToLeave5.AutoSize = True
        Me.lblToLeave5.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave5.Location = New System.Drawing.Point(352, 227)
        Me.lblToLeave5.Name = "lblToLeave5"
        Me.lblToLeave5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave5.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave5.TabIndex = 70
        Me.lblToLeave5.Text = "(leave alone)"
        '
        'lblToLeave4
        '
        Me.lblToLeave4.AutoSize = True
        Me.lblToLeave4.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave4.Location = New System.Drawing.Point(352, 203)
        Me.lblToLeave4.Name = "lblToLeave4"
        Me.lblToLeave4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave4.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave4.TabIndex = 69
        Me.lblToLeave4.Text = "(leave alone)"
        '
        'lblToLeave3
        '
        Me.lblToLeave3.AutoSize = True
        Me.lblToLeave3.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave3.Location = New System.Drawing.Point(352, 179)
        Me.lblToLeave3.Name = "lblToLeave3"
        Me.lblToLeave3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave3.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave3.TabIndex = 68
        Me.lblToLeave3.Text = "(leave alone)"
        '
        'lblToLeave2
        '
        Me.lblToLeave2.AutoSize = True
        Me.lblToLeave2.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave2.Location = New System.Drawing.Point(352, 155)
        Me.lblToLeave2.Name = "lblToLeave2"
        Me.lblToLeave2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave2.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave2.TabIndex = 67
        Me.lblToLeave2.Text = "(leave alone)"
        '
        'lblToLeave1
        '
        Me.lblToLeave1.AutoSize = True
        Me.lblToLeave1.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave1.Location = New System.Drawing.Point(352, 131)
        Me.lblToLeave1.Name = "lblToLeave1"
        Me.lblToLeave1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave1.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave1.TabIndex = 66
        Me.lblToLeave1.Text = "(leave alone)"
        '
        'lblToLeave0
        '
        Me.lblToLeave0.AutoSize = True
        Me.lblToLeave0.BackColor = System.Drawing.Color.Transparent
        Me.lblToLeave0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToLeave0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToLeave0.Location = New System.Drawing.Point(352, 107)
        Me.lblToLeave0.Name = "lblToLeave0"
        Me.lblToLeave0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToLeave0.Size = New System.Drawing.Size(82, 17)
        Me.lblToLeave0.TabIndex = 65
        Me.lblToLeave0.Text = "(leave alone)"
        '
        'lblFromAny8
        '
        Me.lblFromAny8.AutoSize = True
        Me.lblFromAny8.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny8.Location = New System.Drawing.Point(112, 299)
        Me.lblFromAny8.Name = "lblFromAny8"
        Me.lblFromAny8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny8.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny8.TabIndex = 55
        Me.lblFromAny8.Text = "(any value)"
        '
        'lblFromAny7
        '
        Me.lblFromAny7.AutoSize = True
        Me.lblFromAny7.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny7.Location = New System.Drawing.Point(112, 275)
        Me.lblFromAny7.Name = "lblFromAny7"
        Me.lblFromAny7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny7.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny7.TabIndex = 54
        Me.lblFromAny7.Text = "(any value)"
        '
        'lblFromAny6
        '
        Me.lblFromAny6.AutoSize = True
        Me.lblFromAny6.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny6.Location = New System.Drawing.Point(112, 251)
        Me.lblFromAny6.Name = "lblFromAny6"
        Me.lblFromAny6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny6.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny6.TabIndex = 53
        Me.lblFromAny6.Text = "(any value)"
        '
        'lblFromAny5
        '
        Me.lblFromAny5.AutoSize = True
        Me.lblFromAny5.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny5.Location = New System.Drawing.Point(112, 227)
        Me.lblFromAny5.Name = "lblFromAny5"
        Me.lblFromAny5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny5.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny5.TabIndex = 52
        Me.lblFromAny5.Text = "(any value)"
        '
        'lblFromAny4
        '
        Me.lblFromAny4.AutoSize = True
        Me.lblFromAny4.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny4.Location = New System.Drawing.Point(112, 203)
        Me.lblFromAny4.Name = "lblFromAny4"
        Me.lblFromAny4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny4.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny4.TabIndex = 51
        Me.lblFromAny4.Text = "(any value)"
        '
        'lblFromAny3
        '
        Me.lblFromAny3.AutoSize = True
        Me.lblFromAny3.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny3.Location = New System.Drawing.Point(112, 179)
        Me.lblFromAny3.Name = "lblFromAny3"
        Me.lblFromAny3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny3.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny3.TabIndex = 50
        Me.lblFromAny3.Text = "(any value)"
        '
        'lblFromAny2
        '
        Me.lblFromAny2.AutoSize = True
        Me.lblFromAny2.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny2.Location = New System.Drawing.Point(112, 155)
        Me.lblFromAny2.Name = "lblFromAny2"
        Me.lblFromAny2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny2.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny2.TabIndex = 49
        Me.lblFromAny2.Text = "(any value)"
        '
        'lblFromAny1
        '
        Me.lblFromAny1.AutoSize = True
        Me.lblFromAny1.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny1.Location = New System.Drawing.Point(112, 131)
        Me.lblFromAny1.Name = "lblFromAny1"
        Me.lblFromAny1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny1.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny1.TabIndex = 48
        Me.lblFromAny1.Text = "(any value)"
        '
        'lblFromAny0
        '
        Me.lblFromAny0.AutoSize = True
        Me.lblFromAny0.BackColor = System.Drawing.Color.Transparent
        Me.lblFromAny0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromAny0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromAny0.Location = New System.Drawing.Point(112, 107)
        Me.lblFromAny0.Name = "lblFromAny0"
        Me.lblFromAny0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromAny0.Size = New System.Drawing.Size(70, 17)
        Me.lblFromAny0.TabIndex = 47
        Me.lblFromAny0.Text = "(any value)"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(222, 17)
        Me.lblTitle.TabIndex = 46
        Me.lblTitle.Text = "How to do a Group Address Change"
        '
        'lblFromType8
        '
        Me.lblFromType8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType8.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType8.Location = New System.Drawing.Point(32, 299)
        Me.lblFromType8.Name = "lblFromType8"
        Me.lblFromType8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType8.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType8.TabIndex = 44
        Me.lblFromType8.Text = "Country"
        Me.lblFromType8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(138, 416)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(210, 34)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "You will be asked for confirmation " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before any changes are made."
        '
        'lblTo
        '
        Me.lblTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(320, 80)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(209, 22)
        Me.lblTo.TabIndex = 11
        Me.lblTo.Text = "Change &To"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFrom
        '
        Me.lblFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(8, 80)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(297, 22)
        Me.lblFrom.TabIndex = 0
        Me.lblFrom.Text = "Change &From"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFromType7
        '
        Me.lblFromType7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType7.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType7.Location = New System.Drawing.Point(32, 275)
        Me.lblFromType7.Name = "lblFromType7"
        Me.lblFromType7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType7.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType7.TabIndex = 42
        Me.lblFromType7.Text = "Zip"
        Me.lblFromType7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType6
        '
        Me.lblFromType6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType6.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType6.Location = New System.Drawing.Point(32, 251)
        Me.lblFromType6.Name = "lblFromType6"
        Me.lblFromType6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType6.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType6.TabIndex = 41
        Me.lblFromType6.Text = "State"
        Me.lblFromType6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType5
        '
        Me.lblFromType5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType5.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType5.Location = New System.Drawing.Point(32, 227)
        Me.lblFromType5.Name = "lblFromType5"
        Me.lblFromType5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType5.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType5.TabIndex = 33
        Me.lblFromType5.Text = "City"
        Me.lblFromType5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType4
        '
        Me.lblFromType4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType4.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType4.Location = New System.Drawing.Point(32, 203)
        Me.lblFromType4.Name = "lblFromType4"
        Me.lblFromType4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType4.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType4.TabIndex = 40
        Me.lblFromType4.Text = "Street 2"
        Me.lblFromType4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType3
        '
        Me.lblFromType3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType3.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType3.Location = New System.Drawing.Point(32, 179)
        Me.lblFromType3.Name = "lblFromType3"
        Me.lblFromType3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType3.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType3.TabIndex = 39
        Me.lblFromType3.Text = "Street 1"
        Me.lblFromType3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType2
        '
        Me.lblFromType2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType2.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType2.Location = New System.Drawing.Point(32, 155)
        Me.lblFromType2.Name = "lblFromType2"
        Me.lblFromType2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType2.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType2.TabIndex = 38
        Me.lblFromType2.Text = "Dept"
        Me.lblFromType2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType1
        '
        Me.lblFromType1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType1.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType1.Location = New System.Drawing.Point(32, 131)
        Me.lblFromType1.Name = "lblFromType1"
        Me.lblFromType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType1.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType1.TabIndex = 37
        Me.lblFromType1.Text = "Company"
        Me.lblFromType1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromType0
        '
        Me.lblFromType0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFromType0.BackColor = System.Drawing.Color.Transparent
        Me.lblFromType0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFromType0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFromType0.Location = New System.Drawing.Point(32, 107)
        Me.lblFromType0.Name = "lblFromType0"
        Me.lblFromType0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFromType0.Size = New System.Drawing.Size(65, 22)
        Me.lblFromType0.TabIndex = 36
        Me.lblFromType0.Text = "Type"
        Me.lblFromType0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.Location = New System.Drawing.Point(16, 24)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeading.Size = New System.Drawing.Size(459, 51)
        Me.lblHeading.TabIndex = 34
        Me.lblHeading.Text = "1.  Use the check boxes to select the fields that define the address to change." & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.  Select (or enter) the address that needs to be change" & _
            "d." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.  Enter the new values to change to."
        '
        'frmGroupChangeAddressApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(537, 457)
        Me.Controls.Add(Me.txtTo9)
        Me.Controls.Add(Me.chkTo9)
        Me.Controls.Add(Me.txtFrom9)
        Me.Controls.Add(Me.chkSelect9)
        Me.Controls.Add(Me.chkTo8)
        Me.Controls.Add(Me.chkTo7)
        Me.Controls.Add(Me.chkTo6)
        Me.Controls.Add(Me.chkTo5)
        Me.Controls.Add(Me.chkTo4)
        Me.Controls.Add(Me.chkTo3)
        Me.Controls.Add(Me.chkTo2)
        Me.Controls.Add(Me.chkTo1)
        Me.Controls.Add(Me.chkTo0)
        Me.Controls.Add(Me.chkSelect8)
        Me.Controls.Add(Me.txtTo8)
        Me.Controls.Add(Me.txtFrom8)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAll)
        Me.Controls.Add(Me.cmdCurrentSR)
        Me.Controls.Add(Me.chkSelect7)
        Me.Controls.Add(Me.chkSelect6)
        Me.Controls.Add(Me.chkSelect5)
        Me.Controls.Add(Me.chkSelect4)
        Me.Controls.Add(Me.chkSelect3)
        Me.Controls.Add(Me.chkSelect2)
        Me.Controls.Add(Me.chkSelect1)
        Me.Controls.Add(Me.txtTo7)
        Me.Controls.Add(Me.txtTo5)
        Me.Controls.Add(Me.txtTo6)
        Me.Controls.Add(Me.txtTo4)
        Me.Controls.Add(Me.txtTo3)
        Me.Controls.Add(Me.txtTo2)
        Me.Controls.Add(Me.txtTo1)
        Me.Controls.Add(Me.txtTo0)
        Me.Controls.Add(Me.chkSelect0)
        Me.Controls.Add(Me.txtFrom7)
        Me.Controls.Add(Me.txtFrom5)
        Me.Controls.Add(Me.vscSelect)
        Me.Controls.Add(Me.txtFrom6)
        Me.Controls.Add(Me.txtFrom4)
        Me.Controls.Add(Me.txtFrom3)
        Me.Controls.Add(Me.txtFrom2)
        Me.Controls.Add(Me.txtFrom1)
        Me.Controls.Add(Me.txtFrom0)
        Me.Controls.Add(Me.lblToLeave9)
        Me.Controls.Add(Me.lblFromType9)
        Me.Controls.Add(Me.lblFromAny9)
        Me.Controls.Add(Me.lblToLeave8)
        Me.Controls.Add(Me.lblToLeave7)
        Me.Controls.Add(Me.lblToLeave6)
        Me.Controls.Add(Me.lblToLeave5)
        Me.Controls.Add(Me.lblToLeave4)
        Me.Controls.Add(Me.lblToLeave3)
        Me.Controls.Add(Me.lblToLeave2)
        Me.Controls.Add(Me.lblToLeave1)
        Me.Controls.Add(Me.lblToLeave0)
        Me.Controls.Add(Me.lblFromAny8)
        Me.Controls.Add(Me.lblFromAny7)
        Me.Controls.Add(Me.lblFromAny6)
        Me.Controls.Add(Me.lblFromAny5)
        Me.Controls.Add(Me.lblFromAny4)
        Me.Controls.Add(Me.lblFromAny3)
        Me.Controls.Add(Me.lblFromAny2)
        Me.Controls.Add(Me.lblFromAny1)
        Me.Controls.Add(Me.lblFromAny0)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblFromType8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.lblFromType7)
        Me.Controls.Add(Me.lblFromType6)
        Me.Controls.Add(Me.lblFromType5)
        Me.Controls.Add(Me.lblFromType4)
        Me.Controls.Add(Me.lblFromType3)
        Me.Controls.Add(Me.lblFromType2)
        Me.Controls.Add(Me.lblFromType1)
        Me.Controls.Add(Me.lblFromType0)
        Me.Controls.Add(Me.lblHeading)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGroupChangeAddressApi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Address Change"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
End Namespace
