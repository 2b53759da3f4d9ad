Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSREditColumns
#Region "Windows Form Designer generated code "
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
		Private WithEvents cmdRestoreDefaults As System.Windows.Forms.Button
		Private WithEvents cmdCancel As System.Windows.Forms.Button
		Private WithEvents cmdOK As System.Windows.Forms.Button
		Private WithEvents cboField0 As System.Windows.Forms.ComboBox
		Private WithEvents cboField1 As System.Windows.Forms.ComboBox
		Private WithEvents cboField2 As System.Windows.Forms.ComboBox
		Private WithEvents cboField3 As System.Windows.Forms.ComboBox
		Private WithEvents cboField4 As System.Windows.Forms.ComboBox
		Private WithEvents cboField5 As System.Windows.Forms.ComboBox
		Private WithEvents cboField6 As System.Windows.Forms.ComboBox
		Private WithEvents cboField7 As System.Windows.Forms.ComboBox
		Private WithEvents cboField8 As System.Windows.Forms.ComboBox
		Private WithEvents cboField9 As System.Windows.Forms.ComboBox
        Private WithEvents labColumn0 As System.Windows.Forms.Label
        Private WithEvents labColumn1 As System.Windows.Forms.Label
		Private WithEvents labColumn2 As System.Windows.Forms.Label
		Private WithEvents labColumn3 As System.Windows.Forms.Label
		Private WithEvents labColumn4 As System.Windows.Forms.Label
		Private WithEvents labColumn5 As System.Windows.Forms.Label
		Private WithEvents labColumn6 As System.Windows.Forms.Label
		Private WithEvents labColumn7 As System.Windows.Forms.Label
		Private WithEvents labColumn8 As System.Windows.Forms.Label
		Private WithEvents labColumn9 As System.Windows.Forms.Label
		Private WithEvents Frame2 As System.Windows.Forms.GroupBox
		Private WithEvents optColumnCount0 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount1 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount2 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount3 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount4 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount5 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount6 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount7 As System.Windows.Forms.RadioButton
		Private WithEvents optColumnCount8 As System.Windows.Forms.RadioButton
		Private WithEvents Frame1 As System.Windows.Forms.GroupBox
#End Region

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.cmdRestoreDefaults = New System.Windows.Forms.Button()
            Me.cmdCancel = New System.Windows.Forms.Button()
            Me.cmdOK = New System.Windows.Forms.Button()
            Me.Frame2 = New System.Windows.Forms.GroupBox()
            Me.cboField0 = New System.Windows.Forms.ComboBox()
            Me.cboField1 = New System.Windows.Forms.ComboBox()
            Me.cboField2 = New System.Windows.Forms.ComboBox()
            Me.cboField3 = New System.Windows.Forms.ComboBox()
            Me.cboField4 = New System.Windows.Forms.ComboBox()
            Me.cboField5 = New System.Windows.Forms.ComboBox()
            Me.cboField6 = New System.Windows.Forms.ComboBox()
            Me.cboField7 = New System.Windows.Forms.ComboBox()
            Me.cboField8 = New System.Windows.Forms.ComboBox()
            Me.cboField9 = New System.Windows.Forms.ComboBox()
            Me.labColumn0 = New System.Windows.Forms.Label()
            Me.labColumn1 = New System.Windows.Forms.Label()
            Me.labColumn2 = New System.Windows.Forms.Label()
            Me.labColumn3 = New System.Windows.Forms.Label()
            Me.labColumn4 = New System.Windows.Forms.Label()
            Me.labColumn5 = New System.Windows.Forms.Label()
            Me.labColumn6 = New System.Windows.Forms.Label()
            Me.labColumn7 = New System.Windows.Forms.Label()
            Me.labColumn8 = New System.Windows.Forms.Label()
            Me.labColumn9 = New System.Windows.Forms.Label()
            Me.Frame1 = New System.Windows.Forms.GroupBox()
            Me.optColumnCount0 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount1 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount2 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount3 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount4 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount5 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount6 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount7 = New System.Windows.Forms.RadioButton()
            Me.optColumnCount8 = New System.Windows.Forms.RadioButton()
            Me.Frame2.SuspendLayout()
            Me.Frame1.SuspendLayout()
            Me.SuspendLayout()
            '
            'cmdRestoreDefaults
            '
            Me.cmdRestoreDefaults.BackColor = System.Drawing.SystemColors.Control
            Me.cmdRestoreDefaults.Cursor = System.Windows.Forms.Cursors.Default
            Me.cmdRestoreDefaults.ForeColor = System.Drawing.SystemColors.ControlText
            Me.cmdRestoreDefaults.Location = New System.Drawing.Point(592, 112)
            Me.cmdRestoreDefaults.Name = "cmdRestoreDefaults"
            Me.cmdRestoreDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cmdRestoreDefaults.Size = New System.Drawing.Size(89, 57)
            Me.cmdRestoreDefaults.TabIndex = 34
            Me.cmdRestoreDefaults.Text = "&Restore Defaults"
            Me.cmdRestoreDefaults.UseVisualStyleBackColor = True
            '
            'cmdCancel
            '
            Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
            Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
            Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
            Me.cmdCancel.Location = New System.Drawing.Point(592, 48)
            Me.cmdCancel.Name = "cmdCancel"
            Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
            Me.cmdCancel.TabIndex = 33
            Me.cmdCancel.Text = "Cancel"
            Me.cmdCancel.UseVisualStyleBackColor = True
            '
            'cmdOK
            '
            Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
            Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
            Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
            Me.cmdOK.Location = New System.Drawing.Point(592, 8)
            Me.cmdOK.Name = "cmdOK"
            Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cmdOK.Size = New System.Drawing.Size(89, 33)
            Me.cmdOK.TabIndex = 32
            Me.cmdOK.Text = "&Done"
            Me.cmdOK.UseVisualStyleBackColor = True
            '
            'Frame2
            '
            Me.Frame2.BackColor = System.Drawing.SystemColors.Control
            Me.Frame2.Controls.Add(Me.cboField0)
            Me.Frame2.Controls.Add(Me.cboField1)
            Me.Frame2.Controls.Add(Me.cboField2)
            Me.Frame2.Controls.Add(Me.cboField3)
            Me.Frame2.Controls.Add(Me.cboField4)
            Me.Frame2.Controls.Add(Me.cboField5)
            Me.Frame2.Controls.Add(Me.cboField6)
            Me.Frame2.Controls.Add(Me.cboField7)
            Me.Frame2.Controls.Add(Me.cboField8)
            Me.Frame2.Controls.Add(Me.cboField9)
            Me.Frame2.Controls.Add(Me.labColumn0)
            Me.Frame2.Controls.Add(Me.labColumn1)
            Me.Frame2.Controls.Add(Me.labColumn2)
            Me.Frame2.Controls.Add(Me.labColumn3)
            Me.Frame2.Controls.Add(Me.labColumn4)
            Me.Frame2.Controls.Add(Me.labColumn5)
            Me.Frame2.Controls.Add(Me.labColumn6)
            Me.Frame2.Controls.Add(Me.labColumn7)
            Me.Frame2.Controls.Add(Me.labColumn8)
            Me.Frame2.Controls.Add(Me.labColumn9)
            Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame2.Location = New System.Drawing.Point(12, 80)
            Me.Frame2.Name = "Frame2"
            Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
            Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame2.Size = New System.Drawing.Size(569, 201)
            Me.Frame2.TabIndex = 10
            Me.Frame2.TabStop = False
            Me.Frame2.Text = "Value to Display in Each Column"
            '
            'cboField0
            '
            Me.cboField0.BackColor = System.Drawing.SystemColors.Window
            Me.cboField0.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField0.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField0.Location = New System.Drawing.Point(44, 32)
            Me.cboField0.Name = "cboField0"
            Me.cboField0.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField0.Size = New System.Drawing.Size(236, 25)
            Me.cboField0.TabIndex = 12
            '
            'cboField1
            '
            Me.cboField1.BackColor = System.Drawing.SystemColors.Window
            Me.cboField1.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField1.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField1.Location = New System.Drawing.Point(44, 64)
            Me.cboField1.Name = "cboField1"
            Me.cboField1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField1.Size = New System.Drawing.Size(236, 25)
            Me.cboField1.TabIndex = 14
            '
            'cboField2
            '
            Me.cboField2.BackColor = System.Drawing.SystemColors.Window
            Me.cboField2.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField2.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField2.Location = New System.Drawing.Point(44, 96)
            Me.cboField2.Name = "cboField2"
            Me.cboField2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField2.Size = New System.Drawing.Size(236, 25)
            Me.cboField2.TabIndex = 16
            '
            'cboField3
            '
            Me.cboField3.BackColor = System.Drawing.SystemColors.Window
            Me.cboField3.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField3.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField3.Location = New System.Drawing.Point(44, 128)
            Me.cboField3.Name = "cboField3"
            Me.cboField3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField3.Size = New System.Drawing.Size(236, 25)
            Me.cboField3.TabIndex = 18
            '
            'cboField4
            '
            Me.cboField4.BackColor = System.Drawing.SystemColors.Window
            Me.cboField4.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField4.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField4.Location = New System.Drawing.Point(44, 160)
            Me.cboField4.Name = "cboField4"
            Me.cboField4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField4.Size = New System.Drawing.Size(236, 25)
            Me.cboField4.TabIndex = 20
            '
            'cboField5
            '
            Me.cboField5.BackColor = System.Drawing.SystemColors.Window
            Me.cboField5.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField5.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField5.Location = New System.Drawing.Point(324, 32)
            Me.cboField5.Name = "cboField5"
            Me.cboField5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField5.Size = New System.Drawing.Size(236, 25)
            Me.cboField5.TabIndex = 22
            '
            'cboField6
            '
            Me.cboField6.BackColor = System.Drawing.SystemColors.Window
            Me.cboField6.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField6.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField6.Location = New System.Drawing.Point(324, 64)
            Me.cboField6.Name = "cboField6"
            Me.cboField6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField6.Size = New System.Drawing.Size(236, 25)
            Me.cboField6.TabIndex = 24
            '
            'cboField7
            '
            Me.cboField7.BackColor = System.Drawing.SystemColors.Window
            Me.cboField7.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField7.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField7.Location = New System.Drawing.Point(324, 96)
            Me.cboField7.Name = "cboField7"
            Me.cboField7.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField7.Size = New System.Drawing.Size(236, 25)
            Me.cboField7.TabIndex = 26
            '
            'cboField8
            '
            Me.cboField8.BackColor = System.Drawing.SystemColors.Window
            Me.cboField8.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField8.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField8.Location = New System.Drawing.Point(324, 128)
            Me.cboField8.Name = "cboField8"
            Me.cboField8.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField8.Size = New System.Drawing.Size(236, 25)
            Me.cboField8.TabIndex = 28
            '
            'cboField9
            '
            Me.cboField9.BackColor = System.Drawing.SystemColors.Window
            Me.cboField9.Cursor = System.Windows.Forms.Cursors.Default
            Me.cboField9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboField9.ForeColor = System.Drawing.SystemColors.WindowText
            Me.cboField9.Location = New System.Drawing.Point(324, 160)
            Me.cboField9.Name = "cboField9"
            Me.cboField9.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.cboField9.Size = New System.Drawing.Size(236, 25)
            Me.cboField9.TabIndex = 30
            '
            'labColumn0
            '
            Me.labColumn0.AutoSize = True
            Me.labColumn0.BackColor = System.Drawing.Color.Transparent
            Me.labColumn0.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn0.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn0.Location = New System.Drawing.Point(18, 35)
            Me.labColumn0.Name = "labColumn0"
            Me.labColumn0.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn0.Size = New System.Drawing.Size(15, 17)
            Me.labColumn0.TabIndex = 11
            Me.labColumn0.Text = "&1"
            '
            'labColumn1
            '
            Me.labColumn1.AutoSize = True
            Me.labColumn1.BackColor = System.Drawing.Color.Transparent
            Me.labColumn1.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn1.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn1.Location = New System.Drawing.Point(18, 67)
            Me.labColumn1.Name = "labColumn1"
            Me.labColumn1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn1.Size = New System.Drawing.Size(15, 17)
            Me.labColumn1.TabIndex = 13
            Me.labColumn1.Text = "&2"
            '
            'labColumn2
            '
            Me.labColumn2.AutoSize = True
            Me.labColumn2.BackColor = System.Drawing.Color.Transparent
            Me.labColumn2.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn2.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn2.Location = New System.Drawing.Point(18, 99)
            Me.labColumn2.Name = "labColumn2"
            Me.labColumn2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn2.Size = New System.Drawing.Size(15, 17)
            Me.labColumn2.TabIndex = 15
            Me.labColumn2.Text = "&3"
            '
            'labColumn3
            '
            Me.labColumn3.AutoSize = True
            Me.labColumn3.BackColor = System.Drawing.Color.Transparent
            Me.labColumn3.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn3.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn3.Location = New System.Drawing.Point(18, 131)
            Me.labColumn3.Name = "labColumn3"
            Me.labColumn3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn3.Size = New System.Drawing.Size(15, 17)
            Me.labColumn3.TabIndex = 17
            Me.labColumn3.Text = "&4"
            '
            'labColumn4
            '
            Me.labColumn4.AutoSize = True
            Me.labColumn4.BackColor = System.Drawing.Color.Transparent
            Me.labColumn4.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn4.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn4.Location = New System.Drawing.Point(18, 163)
            Me.labColumn4.Name = "labColumn4"
            Me.labColumn4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn4.Size = New System.Drawing.Size(15, 17)
            Me.labColumn4.TabIndex = 19
            Me.labColumn4.Text = "&5"
            '
            'labColumn5
            '
            Me.labColumn5.AutoSize = True
            Me.labColumn5.BackColor = System.Drawing.Color.Transparent
            Me.labColumn5.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn5.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn5.Location = New System.Drawing.Point(297, 35)
            Me.labColumn5.Name = "labColumn5"
            Me.labColumn5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn5.Size = New System.Drawing.Size(15, 17)
            Me.labColumn5.TabIndex = 21
            Me.labColumn5.Text = "&6"
            '
            'labColumn6
            '
            Me.labColumn6.AutoSize = True
            Me.labColumn6.BackColor = System.Drawing.Color.Transparent
            Me.labColumn6.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn6.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn6.Location = New System.Drawing.Point(297, 67)
            Me.labColumn6.Name = "labColumn6"
            Me.labColumn6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn6.Size = New System.Drawing.Size(15, 17)
            Me.labColumn6.TabIndex = 23
            Me.labColumn6.Text = "&7"
            '
            'labColumn7
            '
            Me.labColumn7.AutoSize = True
            Me.labColumn7.BackColor = System.Drawing.Color.Transparent
            Me.labColumn7.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn7.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn7.Location = New System.Drawing.Point(297, 99)
            Me.labColumn7.Name = "labColumn7"
            Me.labColumn7.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn7.Size = New System.Drawing.Size(15, 17)
            Me.labColumn7.TabIndex = 25
            Me.labColumn7.Text = "&8"
            '
            'labColumn8
            '
            Me.labColumn8.AutoSize = True
            Me.labColumn8.BackColor = System.Drawing.Color.Transparent
            Me.labColumn8.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn8.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn8.Location = New System.Drawing.Point(297, 131)
            Me.labColumn8.Name = "labColumn8"
            Me.labColumn8.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn8.Size = New System.Drawing.Size(15, 17)
            Me.labColumn8.TabIndex = 27
            Me.labColumn8.Text = "&9"
            '
            'labColumn9
            '
            Me.labColumn9.AutoSize = True
            Me.labColumn9.BackColor = System.Drawing.Color.Transparent
            Me.labColumn9.Cursor = System.Windows.Forms.Cursors.Default
            Me.labColumn9.ForeColor = System.Drawing.SystemColors.WindowText
            Me.labColumn9.Location = New System.Drawing.Point(293, 163)
            Me.labColumn9.Name = "labColumn9"
            Me.labColumn9.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.labColumn9.Size = New System.Drawing.Size(22, 17)
            Me.labColumn9.TabIndex = 29
            Me.labColumn9.Text = "1&0"
            '
            'Frame1
            '
            Me.Frame1.BackColor = System.Drawing.SystemColors.Control
            Me.Frame1.Controls.Add(Me.optColumnCount0)
            Me.Frame1.Controls.Add(Me.optColumnCount1)
            Me.Frame1.Controls.Add(Me.optColumnCount2)
            Me.Frame1.Controls.Add(Me.optColumnCount3)
            Me.Frame1.Controls.Add(Me.optColumnCount4)
            Me.Frame1.Controls.Add(Me.optColumnCount5)
            Me.Frame1.Controls.Add(Me.optColumnCount6)
            Me.Frame1.Controls.Add(Me.optColumnCount7)
            Me.Frame1.Controls.Add(Me.optColumnCount8)
            Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.Frame1.Location = New System.Drawing.Point(12, 8)
            Me.Frame1.Name = "Frame1"
            Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
            Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.Frame1.Size = New System.Drawing.Size(569, 65)
            Me.Frame1.TabIndex = 0
            Me.Frame1.TabStop = False
            Me.Frame1.Text = "&Number of columns to display in the Search Result"
            '
            'optColumnCount0
            '
            Me.optColumnCount0.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount0.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount0.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount0.Location = New System.Drawing.Point(32, 24)
            Me.optColumnCount0.Name = "optColumnCount0"
            Me.optColumnCount0.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount0.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount0.TabIndex = 1
            Me.optColumnCount0.TabStop = True
            Me.optColumnCount0.Text = "2"
            Me.optColumnCount0.UseVisualStyleBackColor = True
            '
            'optColumnCount1
            '
            Me.optColumnCount1.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount1.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount1.Location = New System.Drawing.Point(88, 24)
            Me.optColumnCount1.Name = "optColumnCount1"
            Me.optColumnCount1.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount1.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount1.TabIndex = 2
            Me.optColumnCount1.TabStop = True
            Me.optColumnCount1.Text = "3"
            Me.optColumnCount1.UseVisualStyleBackColor = True
            '
            'optColumnCount2
            '
            Me.optColumnCount2.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount2.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount2.Location = New System.Drawing.Point(144, 24)
            Me.optColumnCount2.Name = "optColumnCount2"
            Me.optColumnCount2.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount2.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount2.TabIndex = 3
            Me.optColumnCount2.TabStop = True
            Me.optColumnCount2.Text = "4"
            Me.optColumnCount2.UseVisualStyleBackColor = True
            '
            'optColumnCount3
            '
            Me.optColumnCount3.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount3.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount3.Location = New System.Drawing.Point(200, 24)
            Me.optColumnCount3.Name = "optColumnCount3"
            Me.optColumnCount3.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount3.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount3.TabIndex = 4
            Me.optColumnCount3.TabStop = True
            Me.optColumnCount3.Text = "5"
            Me.optColumnCount3.UseVisualStyleBackColor = True
            '
            'optColumnCount4
            '
            Me.optColumnCount4.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount4.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount4.Location = New System.Drawing.Point(256, 24)
            Me.optColumnCount4.Name = "optColumnCount4"
            Me.optColumnCount4.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount4.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount4.TabIndex = 5
            Me.optColumnCount4.TabStop = True
            Me.optColumnCount4.Text = "6"
            Me.optColumnCount4.UseVisualStyleBackColor = True
            '
            'optColumnCount5
            '
            Me.optColumnCount5.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount5.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount5.Location = New System.Drawing.Point(312, 24)
            Me.optColumnCount5.Name = "optColumnCount5"
            Me.optColumnCount5.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount5.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount5.TabIndex = 6
            Me.optColumnCount5.TabStop = True
            Me.optColumnCount5.Text = "7"
            Me.optColumnCount5.UseVisualStyleBackColor = True
            '
            'optColumnCount6
            '
            Me.optColumnCount6.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount6.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount6.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount6.Location = New System.Drawing.Point(368, 24)
            Me.optColumnCount6.Name = "optColumnCount6"
            Me.optColumnCount6.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount6.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount6.TabIndex = 7
            Me.optColumnCount6.TabStop = True
            Me.optColumnCount6.Text = "8"
            Me.optColumnCount6.UseVisualStyleBackColor = True
            '
            'optColumnCount7
            '
            Me.optColumnCount7.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount7.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount7.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount7.Location = New System.Drawing.Point(424, 24)
            Me.optColumnCount7.Name = "optColumnCount7"
            Me.optColumnCount7.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount7.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount7.TabIndex = 8
            Me.optColumnCount7.TabStop = True
            Me.optColumnCount7.Text = "9"
            Me.optColumnCount7.UseVisualStyleBackColor = True
            '
            'optColumnCount8
            '
            Me.optColumnCount8.BackColor = System.Drawing.SystemColors.Control
            Me.optColumnCount8.Cursor = System.Windows.Forms.Cursors.Default
            Me.optColumnCount8.ForeColor = System.Drawing.SystemColors.ControlText
            Me.optColumnCount8.Location = New System.Drawing.Point(480, 24)
            Me.optColumnCount8.Name = "optColumnCount8"
            Me.optColumnCount8.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.optColumnCount8.Size = New System.Drawing.Size(41, 25)
            Me.optColumnCount8.TabIndex = 9
            Me.optColumnCount8.TabStop = True
            Me.optColumnCount8.Text = "10"
            Me.optColumnCount8.UseVisualStyleBackColor = True
            '
            'frmSREditColumns
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.BackColor = System.Drawing.SystemColors.Control
            Me.CancelButton = Me.cmdCancel
            Me.ClientSize = New System.Drawing.Size(690, 288)
            Me.Controls.Add(Me.cmdRestoreDefaults)
            Me.Controls.Add(Me.cmdCancel)
            Me.Controls.Add(Me.cmdOK)
            Me.Controls.Add(Me.Frame2)
            Me.Controls.Add(Me.Frame1)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ForeColor = System.Drawing.SystemColors.WindowText
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.Location = New System.Drawing.Point(132, 112)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmSREditColumns"
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Search Result Columns in List View"
            Me.Frame2.ResumeLayout(False)
            Me.Frame2.PerformLayout()
            Me.Frame1.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
