Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NewCustomFieldForm
    Inherits System.Windows.Forms.Form

    'Form OVERRIDES dispose to clean up the component list.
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
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdCreate = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.optDataType8 = New System.Windows.Forms.RadioButton()
		Me.optDataType7 = New System.Windows.Forms.RadioButton()
		Me.optDataType6 = New System.Windows.Forms.RadioButton()
		Me.optDataType5 = New System.Windows.Forms.RadioButton()
		Me.optDataType4 = New System.Windows.Forms.RadioButton()
		Me.optDataType3 = New System.Windows.Forms.RadioButton()
		Me.optDataType2 = New System.Windows.Forms.RadioButton()
		Me.optDataType1 = New System.Windows.Forms.RadioButton()
		Me.optDataType0 = New System.Windows.Forms.RadioButton()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtFieldName = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(416, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 22
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdCreate
		'
		Me.cmdCreate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCreate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCreate.Location = New System.Drawing.Point(416, 8)
		Me.cmdCreate.Name = "cmdCreate"
		Me.cmdCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCreate.Size = New System.Drawing.Size(89, 33)
		Me.cmdCreate.TabIndex = 21
		Me.cmdCreate.Text = "&Create"
		Me.cmdCreate.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optDataType8)
		Me.Frame1.Controls.Add(Me.optDataType7)
		Me.Frame1.Controls.Add(Me.optDataType6)
		Me.Frame1.Controls.Add(Me.optDataType5)
		Me.Frame1.Controls.Add(Me.optDataType4)
		Me.Frame1.Controls.Add(Me.optDataType3)
		Me.Frame1.Controls.Add(Me.optDataType2)
		Me.Frame1.Controls.Add(Me.optDataType1)
		Me.Frame1.Controls.Add(Me.optDataType0)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 88)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(497, 313)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "&Data Type"
		'
		'optDataType8
		'
		Me.optDataType8.AutoSize = True
		Me.optDataType8.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType8.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType8.Location = New System.Drawing.Point(264, 280)
		Me.optDataType8.Name = "optDataType8"
		Me.optDataType8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType8.Size = New System.Drawing.Size(144, 21)
		Me.optDataType8.TabIndex = 19
		Me.optDataType8.TabStop = True
		Me.optDataType8.Text = "Boolean (True/False)"
		Me.optDataType8.UseVisualStyleBackColor = True
		'
		'optDataType7
		'
		Me.optDataType7.AutoSize = True
		Me.optDataType7.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType7.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType7.Location = New System.Drawing.Point(264, 214)
		Me.optDataType7.Name = "optDataType7"
		Me.optDataType7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType7.Size = New System.Drawing.Size(77, 21)
		Me.optDataType7.TabIndex = 17
		Me.optDataType7.TabStop = True
		Me.optDataType7.Text = "Currency"
		Me.optDataType7.UseVisualStyleBackColor = True
		'
		'optDataType6
		'
		Me.optDataType6.AutoSize = True
		Me.optDataType6.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType6.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType6.Location = New System.Drawing.Point(264, 188)
		Me.optDataType6.Name = "optDataType6"
		Me.optDataType6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType6.Size = New System.Drawing.Size(112, 21)
		Me.optDataType6.TabIndex = 16
		Me.optDataType6.TabStop = True
		Me.optDataType6.Text = "Integer (32 bit)"
		Me.optDataType6.UseVisualStyleBackColor = True
		'
		'optDataType5
		'
		Me.optDataType5.AutoSize = True
		Me.optDataType5.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType5.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType5.Location = New System.Drawing.Point(264, 162)
		Me.optDataType5.Name = "optDataType5"
		Me.optDataType5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType5.Size = New System.Drawing.Size(160, 21)
		Me.optDataType5.TabIndex = 15
		Me.optDataType5.TabStop = True
		Me.optDataType5.Text = "Positive Integer (32 bit)"
		Me.optDataType5.UseVisualStyleBackColor = True
		'
		'optDataType4
		'
		Me.optDataType4.AutoSize = True
		Me.optDataType4.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType4.Location = New System.Drawing.Point(264, 96)
		Me.optDataType4.Name = "optDataType4"
		Me.optDataType4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType4.Size = New System.Drawing.Size(105, 21)
		Me.optDataType4.TabIndex = 13
		Me.optDataType4.TabStop = True
		Me.optDataType4.Text = "Floating Point"
		Me.optDataType4.UseVisualStyleBackColor = True
		'
		'optDataType3
		'
		Me.optDataType3.AutoSize = True
		Me.optDataType3.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType3.Location = New System.Drawing.Point(24, 272)
		Me.optDataType3.Name = "optDataType3"
		Me.optDataType3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType3.Size = New System.Drawing.Size(111, 21)
		Me.optDataType3.TabIndex = 11
		Me.optDataType3.TabStop = True
		Me.optDataType3.Text = "Date and Time"
		Me.optDataType3.UseVisualStyleBackColor = True
		'
		'optDataType2
		'
		Me.optDataType2.AutoSize = True
		Me.optDataType2.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType2.Location = New System.Drawing.Point(24, 248)
		Me.optDataType2.Name = "optDataType2"
		Me.optDataType2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType2.Size = New System.Drawing.Size(84, 21)
		Me.optDataType2.TabIndex = 10
		Me.optDataType2.TabStop = True
		Me.optDataType2.Text = "Time Only"
		Me.optDataType2.UseVisualStyleBackColor = True
		'
		'optDataType1
		'
		Me.optDataType1.AutoSize = True
		Me.optDataType1.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType1.Location = New System.Drawing.Point(24, 224)
		Me.optDataType1.Name = "optDataType1"
		Me.optDataType1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType1.Size = New System.Drawing.Size(83, 21)
		Me.optDataType1.TabIndex = 9
		Me.optDataType1.TabStop = True
		Me.optDataType1.Text = "Date Only"
		Me.optDataType1.UseVisualStyleBackColor = True
		'
		'optDataType0
		'
		Me.optDataType0.AutoSize = True
		Me.optDataType0.BackColor = System.Drawing.SystemColors.Control
		Me.optDataType0.Checked = True
		Me.optDataType0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataType0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataType0.Location = New System.Drawing.Point(24, 155)
		Me.optDataType0.Name = "optDataType0"
		Me.optDataType0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataType0.Size = New System.Drawing.Size(49, 21)
		Me.optDataType0.TabIndex = 7
		Me.optDataType0.TabStop = True
		Me.optDataType0.Text = "Text"
		Me.optDataType0.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(280, 240)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(156, 34)
		Me.Label9.TabIndex = 18
		Me.Label9.Text = "range:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+-999,999,999,999,999.99"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(256, 72)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(93, 17)
		Me.Label8.TabIndex = 12
		Me.Label8.Text = "Number Fields"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(280, 122)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(212, 34)
		Me.Label7.TabIndex = 14
		Me.Label7.Text = "range:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+-999,999,999,999,999.9999999999"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(16, 72)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(68, 17)
		Me.Label6.TabIndex = 5
		Me.Label6.Text = "Text Fields"
		'
		'Label5
		'
		Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(24, 96)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(225, 53)
		Me.Label5.TabIndex = 6
		Me.Label5.Text = "Later, you can set the text format to auto-capitalization, numeric only, all capit" &
    "al letters, etc."
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(16, 200)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(130, 17)
		Me.Label4.TabIndex = 8
		Me.Label4.Text = "Date and Time Fields"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(331, 34)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "The Data Type of a field is set when the field is created " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and can NOT be changed later."
		'
		'txtFieldName
		'
		Me.txtFieldName.AcceptsReturn = True
		Me.txtFieldName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFieldName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFieldName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFieldName.Location = New System.Drawing.Point(12, 48)
		Me.txtFieldName.MaxLength = 200
		Me.txtFieldName.Name = "txtFieldName"
		Me.txtFieldName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFieldName.Size = New System.Drawing.Size(393, 25)
		Me.txtFieldName.TabIndex = 2
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(112, 14)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(274, 17)
		Me.Label10.TabIndex = 20
		Me.Label10.Text = "(It is recommended that this value be unique.)"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 14)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(74, 17)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "&Field Name"
		'
		'NewCustomFieldForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(515, 408)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdCreate)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.txtFieldName)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "NewCustomFieldForm"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "New Custom Field"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents cmdCancel As Button
	Private WithEvents cmdCreate As Button
	Private WithEvents optDataType8 As RadioButton
	Private WithEvents optDataType7 As RadioButton
	Private WithEvents optDataType6 As RadioButton
	Private WithEvents optDataType5 As RadioButton
	Private WithEvents optDataType4 As RadioButton
	Private WithEvents optDataType3 As RadioButton
	Private WithEvents optDataType2 As RadioButton
	Private WithEvents optDataType1 As RadioButton
	Private WithEvents optDataType0 As RadioButton
	Private WithEvents Label9 As Label
	Private WithEvents Label8 As Label
	Private WithEvents Label7 As Label
	Private WithEvents Label6 As Label
	Private WithEvents Label5 As Label
	Private WithEvents Label4 As Label
	Private WithEvents Label3 As Label
	Private WithEvents Frame1 As GroupBox
	Private WithEvents txtFieldName As TextBox
	Private WithEvents Label10 As Label
	Private WithEvents Label1 As Label
End Class
End Namespace
