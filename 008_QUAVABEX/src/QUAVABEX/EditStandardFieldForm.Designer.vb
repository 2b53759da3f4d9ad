Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditStandardFieldForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditStandardFieldForm))
        Me.lblEditDate = New System.Windows.Forms.Label()
        Me.lblEditDate2 = New System.Windows.Forms.Label()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.txtDefault = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optTextFormat4 = New System.Windows.Forms.RadioButton()
        Me.optTextFormat3 = New System.Windows.Forms.RadioButton()
        Me.optTextFormat2 = New System.Windows.Forms.RadioButton()
        Me.optTextFormat1 = New System.Windows.Forms.RadioButton()
        Me.optTextFormat0 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageDetails = New System.Windows.Forms.TabPage()
        Me.TabPageDefault = New System.Windows.Forms.TabPage()
        Me.TabPageTextFormat = New System.Windows.Forms.TabPage()
        Me.TabPageDropdown = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstDropdown = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdDDDeleteAll = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdDDDelete = New System.Windows.Forms.Button()
        Me.cmdDDAdd = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageDetails.SuspendLayout()
        Me.TabPageDefault.SuspendLayout()
        Me.TabPageTextFormat.SuspendLayout()
        Me.TabPageDropdown.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEditDate
        '
        Me.lblEditDate.AutoSize = True
        Me.lblEditDate.BackColor = System.Drawing.Color.Transparent
        Me.lblEditDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEditDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEditDate.Location = New System.Drawing.Point(126, 64)
        Me.lblEditDate.Name = "lblEditDate"
        Me.lblEditDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEditDate.Size = New System.Drawing.Size(53, 17)
        Me.lblEditDate.TabIndex = 16
        Me.lblEditDate.Text = "11/1/93"
        Me.lblEditDate.UseMnemonic = False
        '
        'lblEditDate2
        '
        Me.lblEditDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEditDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblEditDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEditDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEditDate2.Location = New System.Drawing.Point(22, 64)
        Me.lblEditDate2.Name = "lblEditDate2"
        Me.lblEditDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEditDate2.Size = New System.Drawing.Size(97, 21)
        Me.lblEditDate2.TabIndex = 14
        Me.lblEditDate2.Text = "Edited"
        Me.lblEditDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFieldName
        '
        Me.lblFieldName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName.AutoSize = True
        Me.lblFieldName.BackColor = System.Drawing.Color.Transparent
        Me.lblFieldName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFieldName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFieldName.Location = New System.Drawing.Point(48, 22)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFieldName.Size = New System.Drawing.Size(42, 17)
        Me.lblFieldName.TabIndex = 6
        Me.lblFieldName.Text = "name"
        Me.lblFieldName.UseMnemonic = False
        '
        'txtDefault
        '
        Me.txtDefault.AcceptsReturn = True
        Me.txtDefault.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefault.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefault.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefault.Location = New System.Drawing.Point(11, 84)
        Me.txtDefault.MaxLength = 0
        Me.txtDefault.Name = "txtDefault"
        Me.txtDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefault.Size = New System.Drawing.Size(439, 25)
        Me.txtDefault.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(246, 34)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Enter the default value for this field when" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a new contact is created."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Default Value"
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.optTextFormat4)
        Me.Frame1.Controls.Add(Me.optTextFormat3)
        Me.Frame1.Controls.Add(Me.optTextFormat2)
        Me.Frame1.Controls.Add(Me.optTextFormat1)
        Me.Frame1.Controls.Add(Me.optTextFormat0)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 121)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(447, 177)
        Me.Frame1.TabIndex = 34
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Text Format"
        '
        'optTextFormat4
        '
        Me.optTextFormat4.AutoSize = True
        Me.optTextFormat4.BackColor = System.Drawing.Color.Transparent
        Me.optTextFormat4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTextFormat4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTextFormat4.Location = New System.Drawing.Point(16, 120)
        Me.optTextFormat4.Name = "optTextFormat4"
        Me.optTextFormat4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTextFormat4.Size = New System.Drawing.Size(105, 21)
        Me.optTextFormat4.TabIndex = 39
        Me.optTextFormat4.TabStop = True
        Me.optTextFormat4.Text = "Numeric Only"
        Me.optTextFormat4.UseVisualStyleBackColor = False
        '
        'optTextFormat3
        '
        Me.optTextFormat3.AutoSize = True
        Me.optTextFormat3.BackColor = System.Drawing.Color.Transparent
        Me.optTextFormat3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTextFormat3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTextFormat3.Location = New System.Drawing.Point(16, 96)
        Me.optTextFormat3.Name = "optTextFormat3"
        Me.optTextFormat3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTextFormat3.Size = New System.Drawing.Size(230, 21)
        Me.optTextFormat3.TabIndex = 38
        Me.optTextFormat3.TabStop = True
        Me.optTextFormat3.Text = "Capitalize First Letter of Each Word"
        Me.optTextFormat3.UseVisualStyleBackColor = False
        '
        'optTextFormat2
        '
        Me.optTextFormat2.AutoSize = True
        Me.optTextFormat2.BackColor = System.Drawing.Color.Transparent
        Me.optTextFormat2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTextFormat2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTextFormat2.Location = New System.Drawing.Point(16, 72)
        Me.optTextFormat2.Name = "optTextFormat2"
        Me.optTextFormat2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTextFormat2.Size = New System.Drawing.Size(111, 21)
        Me.optTextFormat2.TabIndex = 37
        Me.optTextFormat2.TabStop = True
        Me.optTextFormat2.Text = "All Lower Case"
        Me.optTextFormat2.UseVisualStyleBackColor = False
        '
        'optTextFormat1
        '
        Me.optTextFormat1.AutoSize = True
        Me.optTextFormat1.BackColor = System.Drawing.Color.Transparent
        Me.optTextFormat1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTextFormat1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTextFormat1.Location = New System.Drawing.Point(16, 48)
        Me.optTextFormat1.Name = "optTextFormat1"
        Me.optTextFormat1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTextFormat1.Size = New System.Drawing.Size(73, 21)
        Me.optTextFormat1.TabIndex = 36
        Me.optTextFormat1.TabStop = True
        Me.optTextFormat1.Text = "All Caps"
        Me.optTextFormat1.UseVisualStyleBackColor = False
        '
        'optTextFormat0
        '
        Me.optTextFormat0.AutoSize = True
        Me.optTextFormat0.BackColor = System.Drawing.Color.Transparent
        Me.optTextFormat0.Checked = True
        Me.optTextFormat0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTextFormat0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTextFormat0.Location = New System.Drawing.Point(16, 24)
        Me.optTextFormat0.Name = "optTextFormat0"
        Me.optTextFormat0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTextFormat0.Size = New System.Drawing.Size(153, 21)
        Me.optTextFormat0.TabIndex = 35
        Me.optTextFormat0.TabStop = True
        Me.optTextFormat0.Text = "No special formatting"
        Me.optTextFormat0.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(32, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(285, 17)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Numeric keys include comma, dash and period."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(434, 68)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(107, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Field Text Format"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageDetails)
        Me.TabControl1.Controls.Add(Me.TabPageDefault)
        Me.TabControl1.Controls.Add(Me.TabPageTextFormat)
        Me.TabControl1.Controls.Add(Me.TabPageDropdown)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(480, 548)
        Me.TabControl1.TabIndex = 48
        '
        'TabPageDetails
        '
        Me.TabPageDetails.Controls.Add(Me.lblFieldName)
        Me.TabPageDetails.Controls.Add(Me.lblEditDate2)
        Me.TabPageDetails.Controls.Add(Me.lblEditDate)
        Me.TabPageDetails.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDetails.Name = "TabPageDetails"
        Me.TabPageDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDetails.Size = New System.Drawing.Size(472, 518)
        Me.TabPageDetails.TabIndex = 0
        Me.TabPageDetails.Text = "Details"
        Me.TabPageDetails.UseVisualStyleBackColor = True
        '
        'TabPageDefault
        '
        Me.TabPageDefault.Controls.Add(Me.txtDefault)
        Me.TabPageDefault.Controls.Add(Me.Label3)
        Me.TabPageDefault.Controls.Add(Me.Label4)
        Me.TabPageDefault.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDefault.Name = "TabPageDefault"
        Me.TabPageDefault.Size = New System.Drawing.Size(472, 518)
        Me.TabPageDefault.TabIndex = 2
        Me.TabPageDefault.Text = "Default"
        Me.TabPageDefault.UseVisualStyleBackColor = True
        '
        'TabPageTextFormat
        '
        Me.TabPageTextFormat.Controls.Add(Me.Frame1)
        Me.TabPageTextFormat.Controls.Add(Me.Label5)
        Me.TabPageTextFormat.Controls.Add(Me.Label6)
        Me.TabPageTextFormat.Location = New System.Drawing.Point(4, 26)
        Me.TabPageTextFormat.Name = "TabPageTextFormat"
        Me.TabPageTextFormat.Size = New System.Drawing.Size(472, 518)
        Me.TabPageTextFormat.TabIndex = 3
        Me.TabPageTextFormat.Text = "Text Format"
        Me.TabPageTextFormat.UseVisualStyleBackColor = True
        '
        'TabPageDropdown
        '
        Me.TabPageDropdown.Controls.Add(Me.Panel1)
        Me.TabPageDropdown.Controls.Add(Me.Label8)
        Me.TabPageDropdown.Controls.Add(Me.cmdDDDeleteAll)
        Me.TabPageDropdown.Controls.Add(Me.Label9)
        Me.TabPageDropdown.Controls.Add(Me.cmdDDDelete)
        Me.TabPageDropdown.Controls.Add(Me.cmdDDAdd)
        Me.TabPageDropdown.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDropdown.Name = "TabPageDropdown"
        Me.TabPageDropdown.Size = New System.Drawing.Size(472, 518)
        Me.TabPageDropdown.TabIndex = 4
        Me.TabPageDropdown.Text = "Dropdown Text"
        Me.TabPageDropdown.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lstDropdown)
        Me.Panel1.Location = New System.Drawing.Point(11, 76)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 425)
        Me.Panel1.TabIndex = 55
        '
        'lstDropdown
        '
        Me.lstDropdown.BackColor = System.Drawing.SystemColors.Window
        Me.lstDropdown.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstDropdown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDropdown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDropdown.ItemHeight = 17
        Me.lstDropdown.Location = New System.Drawing.Point(0, 0)
        Me.lstDropdown.Name = "lstDropdown"
        Me.lstDropdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDropdown.Size = New System.Drawing.Size(340, 425)
        Me.lstDropdown.Sorted = True
        Me.lstDropdown.TabIndex = 43
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(120, 17)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Dropdown Text List"
        '
        'cmdDDDeleteAll
        '
        Me.cmdDDDeleteAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDDDeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDDDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDDDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDDDeleteAll.Location = New System.Drawing.Point(362, 156)
        Me.cmdDDDeleteAll.Name = "cmdDDDeleteAll"
        Me.cmdDDDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDDDeleteAll.Size = New System.Drawing.Size(97, 33)
        Me.cmdDDDeleteAll.TabIndex = 46
        Me.cmdDDDeleteAll.Text = "D&elete All"
        Me.cmdDDDeleteAll.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(380, 34)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "A Dropdown List is a set of predefined values available to users" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when editing this" & _
    " field."
        '
        'cmdDDDelete
        '
        Me.cmdDDDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDDDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDDDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDDDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDDDelete.Location = New System.Drawing.Point(362, 116)
        Me.cmdDDDelete.Name = "cmdDDDelete"
        Me.cmdDDDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDDDelete.Size = New System.Drawing.Size(97, 33)
        Me.cmdDDDelete.TabIndex = 45
        Me.cmdDDDelete.Text = "&Delete"
        Me.cmdDDDelete.UseVisualStyleBackColor = True
        '
        'cmdDDAdd
        '
        Me.cmdDDAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDDAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDDAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDDAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDDAdd.Location = New System.Drawing.Point(362, 76)
        Me.cmdDDAdd.Name = "cmdDDAdd"
        Me.cmdDDAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDDAdd.Size = New System.Drawing.Size(97, 33)
        Me.cmdDDAdd.TabIndex = 44
        Me.cmdDDAdd.Text = "&Add"
        Me.cmdDDAdd.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(496, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(496, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'EditStandardFieldForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(584, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 450)
        Me.Name = "EditStandardFieldForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Field Properties"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageDetails.ResumeLayout(False)
        Me.TabPageDetails.PerformLayout()
        Me.TabPageDefault.ResumeLayout(False)
        Me.TabPageDefault.PerformLayout()
        Me.TabPageTextFormat.ResumeLayout(False)
        Me.TabPageTextFormat.PerformLayout()
        Me.TabPageDropdown.ResumeLayout(False)
        Me.TabPageDropdown.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblEditDate As Label
    Private WithEvents lblEditDate2 As Label
    Private WithEvents lblFieldName As Label
    Private WithEvents txtDefault As TextBox
    Private WithEvents Label4 As Label
    Private WithEvents Label3 As Label
    Private WithEvents optTextFormat4 As RadioButton
    Private WithEvents optTextFormat3 As RadioButton
    Private WithEvents optTextFormat2 As RadioButton
    Private WithEvents optTextFormat1 As RadioButton
    Private WithEvents optTextFormat0 As RadioButton
    Private WithEvents Label7 As Label
    Private WithEvents Frame1 As GroupBox
    Private WithEvents Label6 As Label
    Private WithEvents Label5 As Label
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPageDetails As TabPage
    Private WithEvents TabPageDefault As TabPage
    Private WithEvents TabPageTextFormat As TabPage
    Private WithEvents TabPageDropdown As TabPage
    Private WithEvents Label8 As Label
    Private WithEvents cmdDDDeleteAll As Button
    Private WithEvents Label9 As Label
    Private WithEvents cmdDDDelete As Button
    Private WithEvents lstDropdown As ListBox
    Private WithEvents cmdDDAdd As Button
    Private WithEvents cmdSave As Button
    Private WithEvents cmdCancel As Button
    Private WithEvents Panel1 As Panel
End Class
End Namespace
