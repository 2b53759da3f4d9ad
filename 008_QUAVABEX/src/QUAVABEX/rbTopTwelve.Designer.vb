Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbTopTwelve
	Inherits rbControlBase
	
	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.txtValue10 = New System.Windows.Forms.TextBox()
        Me.txtValue11 = New System.Windows.Forms.TextBox()
        Me.txtLabel10 = New System.Windows.Forms.TextBox()
        Me.txtLabel11 = New System.Windows.Forms.TextBox()
        Me.txtLabel9 = New System.Windows.Forms.TextBox()
        Me.txtLabel8 = New System.Windows.Forms.TextBox()
        Me.txtLabel7 = New System.Windows.Forms.TextBox()
        Me.txtLabel6 = New System.Windows.Forms.TextBox()
        Me.txtLabel5 = New System.Windows.Forms.TextBox()
        Me.txtLabel4 = New System.Windows.Forms.TextBox()
        Me.txtLabel3 = New System.Windows.Forms.TextBox()
        Me.txtLabel2 = New System.Windows.Forms.TextBox()
        Me.txtLabel1 = New System.Windows.Forms.TextBox()
        Me.txtLabel0 = New System.Windows.Forms.TextBox()
        Me.txtValue9 = New System.Windows.Forms.TextBox()
        Me.txtValue8 = New System.Windows.Forms.TextBox()
        Me.txtValue7 = New System.Windows.Forms.TextBox()
        Me.txtValue6 = New System.Windows.Forms.TextBox()
        Me.txtValue5 = New System.Windows.Forms.TextBox()
        Me.txtValue4 = New System.Windows.Forms.TextBox()
        Me.txtValue3 = New System.Windows.Forms.TextBox()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.txtValue0 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtValue10
        '
        Me.txtValue10.AcceptsReturn = True
        Me.txtValue10.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue10.Location = New System.Drawing.Point(376, 224)
        Me.txtValue10.MaxLength = 0
        Me.txtValue10.Multiline = True
        Me.txtValue10.Name = "txtValue10"
        Me.txtValue10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue10.Size = New System.Drawing.Size(201, 57)
        Me.txtValue10.TabIndex = 10
        '
        'txtValue11
        '
        Me.txtValue11.AcceptsReturn = True
        Me.txtValue11.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue11.Location = New System.Drawing.Point(376, 280)
        Me.txtValue11.MaxLength = 0
        Me.txtValue11.Multiline = True
        Me.txtValue11.Name = "txtValue11"
        Me.txtValue11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue11.Size = New System.Drawing.Size(201, 57)
        Me.txtValue11.TabIndex = 11
        '
        'txtLabel10
        '
        Me.txtLabel10.AcceptsReturn = True
        Me.txtLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel10.Location = New System.Drawing.Point(288, 224)
        Me.txtLabel10.MaxLength = 0
        Me.txtLabel10.Multiline = True
        Me.txtLabel10.Name = "txtLabel10"
        Me.txtLabel10.ReadOnly = True
        Me.txtLabel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel10.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel10.TabIndex = 22
        Me.txtLabel10.TabStop = False
        Me.txtLabel10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel11
        '
        Me.txtLabel11.AcceptsReturn = True
        Me.txtLabel11.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel11.Location = New System.Drawing.Point(288, 280)
        Me.txtLabel11.MaxLength = 0
        Me.txtLabel11.Multiline = True
        Me.txtLabel11.Name = "txtLabel11"
        Me.txtLabel11.ReadOnly = True
        Me.txtLabel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel11.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel11.TabIndex = 23
        Me.txtLabel11.TabStop = False
        Me.txtLabel11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel9
        '
        Me.txtLabel9.AcceptsReturn = True
        Me.txtLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel9.Location = New System.Drawing.Point(288, 168)
        Me.txtLabel9.MaxLength = 0
        Me.txtLabel9.Multiline = True
        Me.txtLabel9.Name = "txtLabel9"
        Me.txtLabel9.ReadOnly = True
        Me.txtLabel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel9.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel9.TabIndex = 21
        Me.txtLabel9.TabStop = False
        Me.txtLabel9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel8
        '
        Me.txtLabel8.AcceptsReturn = True
        Me.txtLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel8.Location = New System.Drawing.Point(288, 112)
        Me.txtLabel8.MaxLength = 0
        Me.txtLabel8.Multiline = True
        Me.txtLabel8.Name = "txtLabel8"
        Me.txtLabel8.ReadOnly = True
        Me.txtLabel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel8.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel8.TabIndex = 20
        Me.txtLabel8.TabStop = False
        Me.txtLabel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel7
        '
        Me.txtLabel7.AcceptsReturn = True
        Me.txtLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel7.Location = New System.Drawing.Point(288, 56)
        Me.txtLabel7.MaxLength = 0
        Me.txtLabel7.Multiline = True
        Me.txtLabel7.Name = "txtLabel7"
        Me.txtLabel7.ReadOnly = True
        Me.txtLabel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel7.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel7.TabIndex = 19
        Me.txtLabel7.TabStop = False
        Me.txtLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel6
        '
        Me.txtLabel6.AcceptsReturn = True
        Me.txtLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel6.Location = New System.Drawing.Point(288, 0)
        Me.txtLabel6.MaxLength = 0
        Me.txtLabel6.Multiline = True
        Me.txtLabel6.Name = "txtLabel6"
        Me.txtLabel6.ReadOnly = True
        Me.txtLabel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel6.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel6.TabIndex = 18
        Me.txtLabel6.TabStop = False
        Me.txtLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel5
        '
        Me.txtLabel5.AcceptsReturn = True
        Me.txtLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel5.Location = New System.Drawing.Point(0, 280)
        Me.txtLabel5.MaxLength = 0
        Me.txtLabel5.Multiline = True
        Me.txtLabel5.Name = "txtLabel5"
        Me.txtLabel5.ReadOnly = True
        Me.txtLabel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel5.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel5.TabIndex = 17
        Me.txtLabel5.TabStop = False
        Me.txtLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel4
        '
        Me.txtLabel4.AcceptsReturn = True
        Me.txtLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel4.Location = New System.Drawing.Point(0, 224)
        Me.txtLabel4.MaxLength = 0
        Me.txtLabel4.Multiline = True
        Me.txtLabel4.Name = "txtLabel4"
        Me.txtLabel4.ReadOnly = True
        Me.txtLabel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel4.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel4.TabIndex = 16
        Me.txtLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel3
        '
        Me.txtLabel3.AcceptsReturn = True
        Me.txtLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel3.Location = New System.Drawing.Point(0, 168)
        Me.txtLabel3.MaxLength = 0
        Me.txtLabel3.Multiline = True
        Me.txtLabel3.Name = "txtLabel3"
        Me.txtLabel3.ReadOnly = True
        Me.txtLabel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel3.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel3.TabIndex = 15
        Me.txtLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel2
        '
        Me.txtLabel2.AcceptsReturn = True
        Me.txtLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel2.Location = New System.Drawing.Point(0, 112)
        Me.txtLabel2.MaxLength = 0
        Me.txtLabel2.Multiline = True
        Me.txtLabel2.Name = "txtLabel2"
        Me.txtLabel2.ReadOnly = True
        Me.txtLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel2.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel2.TabIndex = 14
        Me.txtLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel1
        '
        Me.txtLabel1.AcceptsReturn = True
        Me.txtLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel1.Location = New System.Drawing.Point(0, 56)
        Me.txtLabel1.MaxLength = 0
        Me.txtLabel1.Multiline = True
        Me.txtLabel1.Name = "txtLabel1"
        Me.txtLabel1.ReadOnly = True
        Me.txtLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel1.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel1.TabIndex = 13
        Me.txtLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLabel0
        '
        Me.txtLabel0.AcceptsReturn = True
        Me.txtLabel0.BackColor = System.Drawing.SystemColors.Control
        Me.txtLabel0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLabel0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabel0.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtLabel0.Location = New System.Drawing.Point(0, 0)
        Me.txtLabel0.MaxLength = 0
        Me.txtLabel0.Multiline = True
        Me.txtLabel0.Name = "txtLabel0"
        Me.txtLabel0.ReadOnly = True
        Me.txtLabel0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabel0.Size = New System.Drawing.Size(88, 57)
        Me.txtLabel0.TabIndex = 12
        Me.txtLabel0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue9
        '
        Me.txtValue9.AcceptsReturn = True
        Me.txtValue9.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue9.Location = New System.Drawing.Point(376, 168)
        Me.txtValue9.MaxLength = 0
        Me.txtValue9.Multiline = True
        Me.txtValue9.Name = "txtValue9"
        Me.txtValue9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue9.Size = New System.Drawing.Size(201, 57)
        Me.txtValue9.TabIndex = 9
        '
        'txtValue8
        '
        Me.txtValue8.AcceptsReturn = True
        Me.txtValue8.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue8.Location = New System.Drawing.Point(376, 112)
        Me.txtValue8.MaxLength = 0
        Me.txtValue8.Multiline = True
        Me.txtValue8.Name = "txtValue8"
        Me.txtValue8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue8.Size = New System.Drawing.Size(201, 57)
        Me.txtValue8.TabIndex = 8
        '
        'txtValue7
        '
        Me.txtValue7.AcceptsReturn = True
        Me.txtValue7.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue7.Location = New System.Drawing.Point(376, 56)
        Me.txtValue7.MaxLength = 0
        Me.txtValue7.Multiline = True
        Me.txtValue7.Name = "txtValue7"
        Me.txtValue7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue7.Size = New System.Drawing.Size(201, 57)
        Me.txtValue7.TabIndex = 7
        '
        'txtValue6
        '
        Me.txtValue6.AcceptsReturn = True
        Me.txtValue6.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue6.Location = New System.Drawing.Point(376, 0)
        Me.txtValue6.MaxLength = 0
        Me.txtValue6.Multiline = True
        Me.txtValue6.Name = "txtValue6"
        Me.txtValue6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue6.Size = New System.Drawing.Size(201, 57)
        Me.txtValue6.TabIndex = 6
        '
        'txtValue5
        '
        Me.txtValue5.AcceptsReturn = True
        Me.txtValue5.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue5.Location = New System.Drawing.Point(88, 280)
        Me.txtValue5.MaxLength = 0
        Me.txtValue5.Multiline = True
        Me.txtValue5.Name = "txtValue5"
        Me.txtValue5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue5.Size = New System.Drawing.Size(201, 57)
        Me.txtValue5.TabIndex = 5
        '
        'txtValue4
        '
        Me.txtValue4.AcceptsReturn = True
        Me.txtValue4.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue4.Location = New System.Drawing.Point(88, 224)
        Me.txtValue4.MaxLength = 0
        Me.txtValue4.Multiline = True
        Me.txtValue4.Name = "txtValue4"
        Me.txtValue4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue4.Size = New System.Drawing.Size(201, 57)
        Me.txtValue4.TabIndex = 4
        '
        'txtValue3
        '
        Me.txtValue3.AcceptsReturn = True
        Me.txtValue3.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue3.Location = New System.Drawing.Point(88, 168)
        Me.txtValue3.MaxLength = 0
        Me.txtValue3.Multiline = True
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue3.Size = New System.Drawing.Size(201, 57)
        Me.txtValue3.TabIndex = 3
        '
        'txtValue2
        '
        Me.txtValue2.AcceptsReturn = True
        Me.txtValue2.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue2.Location = New System.Drawing.Point(88, 112)
        Me.txtValue2.MaxLength = 0
        Me.txtValue2.Multiline = True
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue2.Size = New System.Drawing.Size(201, 57)
        Me.txtValue2.TabIndex = 2
        '
        'txtValue1
        '
        Me.txtValue1.AcceptsReturn = True
        Me.txtValue1.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue1.Location = New System.Drawing.Point(88, 56)
        Me.txtValue1.MaxLength = 0
        Me.txtValue1.Multiline = True
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue1.Size = New System.Drawing.Size(201, 57)
        Me.txtValue1.TabIndex = 1
        '
        'txtValue0
        '
        Me.txtValue0.AcceptsReturn = True
        Me.txtValue0.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValue0.Location = New System.Drawing.Point(88, 0)
        Me.txtValue0.MaxLength = 0
        Me.txtValue0.Multiline = True
        Me.txtValue0.Name = "txtValue0"
        Me.txtValue0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue0.Size = New System.Drawing.Size(201, 57)
        Me.txtValue0.TabIndex = 0
        '
        'rbTopTwelve
        '
        Me.Controls.Add(Me.txtValue10)
        Me.Controls.Add(Me.txtValue11)
        Me.Controls.Add(Me.txtLabel10)
        Me.Controls.Add(Me.txtLabel11)
        Me.Controls.Add(Me.txtLabel9)
        Me.Controls.Add(Me.txtLabel8)
        Me.Controls.Add(Me.txtLabel7)
        Me.Controls.Add(Me.txtLabel6)
        Me.Controls.Add(Me.txtLabel5)
        Me.Controls.Add(Me.txtLabel4)
        Me.Controls.Add(Me.txtLabel3)
        Me.Controls.Add(Me.txtLabel2)
        Me.Controls.Add(Me.txtLabel1)
        Me.Controls.Add(Me.txtLabel0)
        Me.Controls.Add(Me.txtValue9)
        Me.Controls.Add(Me.txtValue8)
        Me.Controls.Add(Me.txtValue7)
        Me.Controls.Add(Me.txtValue6)
        Me.Controls.Add(Me.txtValue5)
        Me.Controls.Add(Me.txtValue4)
        Me.Controls.Add(Me.txtValue3)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.txtValue0)
        Me.Name = "rbTopTwelve"
        Me.Size = New System.Drawing.Size(652, 375)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Private WithEvents txtValue10 As System.Windows.Forms.TextBox
    Private WithEvents txtValue11 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel10 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel11 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel9 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel8 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel7 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel6 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel5 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel4 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel3 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel2 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel1 As System.Windows.Forms.TextBox
    Private WithEvents txtLabel0 As System.Windows.Forms.TextBox
    Private WithEvents txtValue9 As System.Windows.Forms.TextBox
    Private WithEvents txtValue8 As System.Windows.Forms.TextBox
    Private WithEvents txtValue7 As System.Windows.Forms.TextBox
    Private WithEvents txtValue6 As System.Windows.Forms.TextBox
    Private WithEvents txtValue5 As System.Windows.Forms.TextBox
    Private WithEvents txtValue4 As System.Windows.Forms.TextBox
    Private WithEvents txtValue3 As System.Windows.Forms.TextBox
    Private WithEvents txtValue2 As System.Windows.Forms.TextBox
    Private WithEvents txtValue1 As System.Windows.Forms.TextBox
    Private WithEvents txtValue0 As System.Windows.Forms.TextBox
End Class
End Namespace
