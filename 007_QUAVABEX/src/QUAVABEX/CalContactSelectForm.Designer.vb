Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalContactSelectForm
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdAddAll = New System.Windows.Forms.Button()
        Me.cmdRemoveAll = New System.Windows.Forms.Button()
        Me.chkMyPB = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.txtLast = New System.Windows.Forms.TextBox()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.lstAdd = New System.Windows.Forms.ListBox()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.lstContacts = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnReviewContact2 = New System.Windows.Forms.Button()
        Me.btnReviewContact1 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAddAll
        '
        Me.cmdAddAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddAll.Location = New System.Drawing.Point(232, 96)
        Me.cmdAddAll.Name = "cmdAddAll"
        Me.cmdAddAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddAll.Size = New System.Drawing.Size(113, 33)
        Me.cmdAddAll.TabIndex = 22
        Me.cmdAddAll.Text = "<< Add All"
        Me.cmdAddAll.UseVisualStyleBackColor = True
        '
        'cmdRemoveAll
        '
        Me.cmdRemoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveAll.Location = New System.Drawing.Point(232, 216)
        Me.cmdRemoveAll.Name = "cmdRemoveAll"
        Me.cmdRemoveAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveAll.Size = New System.Drawing.Size(113, 33)
        Me.cmdRemoveAll.TabIndex = 21
        Me.cmdRemoveAll.Text = "Remove All >>"
        Me.cmdRemoveAll.UseVisualStyleBackColor = True
        '
        'chkMyPB
        '
        Me.chkMyPB.AutoSize = True
        Me.chkMyPB.BackColor = System.Drawing.SystemColors.Control
        Me.chkMyPB.Checked = True
        Me.chkMyPB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMyPB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMyPB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMyPB.Location = New System.Drawing.Point(129, 91)
        Me.chkMyPB.Name = "chkMyPB"
        Me.chkMyPB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMyPB.Size = New System.Drawing.Size(208, 21)
        Me.chkMyPB.TabIndex = 20
        Me.chkMyPB.Text = "Search on My Phone Book only"
        Me.chkMyPB.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(578, 50)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(578, 10)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.Text = "D&one"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(457, 49)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(89, 33)
        Me.cmdSearch.TabIndex = 15
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtCompany
        '
        Me.txtCompany.AcceptsReturn = True
        Me.txtCompany.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompany.Location = New System.Drawing.Point(313, 54)
        Me.txtCompany.MaxLength = 0
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompany.Size = New System.Drawing.Size(138, 25)
        Me.txtCompany.TabIndex = 14
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(232, 56)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(113, 33)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "<< Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'txtLast
        '
        Me.txtLast.AcceptsReturn = True
        Me.txtLast.BackColor = System.Drawing.SystemColors.Window
        Me.txtLast.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLast.Location = New System.Drawing.Point(167, 54)
        Me.txtLast.MaxLength = 0
        Me.txtLast.Name = "txtLast"
        Me.txtLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLast.Size = New System.Drawing.Size(138, 25)
        Me.txtLast.TabIndex = 12
        '
        'txtFirst
        '
        Me.txtFirst.AcceptsReturn = True
        Me.txtFirst.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirst.Location = New System.Drawing.Point(21, 54)
        Me.txtFirst.MaxLength = 0
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirst.Size = New System.Drawing.Size(138, 25)
        Me.txtFirst.TabIndex = 10
        '
        'lstAdd
        '
        Me.lstAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstAdd.BackColor = System.Drawing.SystemColors.Window
        Me.lstAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstAdd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstAdd.ItemHeight = 17
        Me.lstAdd.Location = New System.Drawing.Point(0, 0)
        Me.lstAdd.Name = "lstAdd"
        Me.lstAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstAdd.Size = New System.Drawing.Size(217, 259)
        Me.lstAdd.TabIndex = 5
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(232, 176)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(113, 33)
        Me.cmdRemove.TabIndex = 2
        Me.cmdRemove.Text = "Remove >>"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'lstContacts
        '
        Me.lstContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstContacts.BackColor = System.Drawing.SystemColors.Window
        Me.lstContacts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstContacts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstContacts.ItemHeight = 17
        Me.lstContacts.Location = New System.Drawing.Point(0, 0)
        Me.lstContacts.Name = "lstContacts"
        Me.lstContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstContacts.Size = New System.Drawing.Size(217, 259)
        Me.lstContacts.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(320, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(63, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Company"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(174, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Last Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(28, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "First Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(352, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(158, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "&Available Contacts to Add"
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
        Me.Label1.Size = New System.Drawing.Size(111, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selected Contacts"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstContacts)
        Me.Panel1.Location = New System.Drawing.Point(8, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(217, 259)
        Me.Panel1.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstAdd)
        Me.Panel2.Location = New System.Drawing.Point(352, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(217, 259)
        Me.Panel2.TabIndex = 28
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtFirst)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtLast)
        Me.GroupBox1.Controls.Add(Me.chkMyPB)
        Me.GroupBox1.Controls.Add(Me.txtCompany)
        Me.GroupBox1.Controls.Add(Me.cmdSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 329)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 122)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search for a &Contact"
        '
        'btnReviewContact2
        '
        Me.btnReviewContact2.Location = New System.Drawing.Point(389, 298)
        Me.btnReviewContact2.Name = "btnReviewContact2"
        Me.btnReviewContact2.Size = New System.Drawing.Size(150, 26)
        Me.btnReviewContact2.TabIndex = 29
        Me.btnReviewContact2.Text = "Review Contact"
        Me.btnReviewContact2.UseVisualStyleBackColor = True
        '
        'btnReviewContact1
        '
        Me.btnReviewContact1.Location = New System.Drawing.Point(39, 297)
        Me.btnReviewContact1.Name = "btnReviewContact1"
        Me.btnReviewContact1.Size = New System.Drawing.Size(150, 26)
        Me.btnReviewContact1.TabIndex = 30
        Me.btnReviewContact1.Text = "Review Contact"
        Me.btnReviewContact1.UseVisualStyleBackColor = True
        '
        'CalContactSelectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(667, 459)
        Me.Controls.Add(Me.btnReviewContact1)
        Me.Controls.Add(Me.btnReviewContact2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdAddAll)
        Me.Controls.Add(Me.cmdRemoveAll)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalContactSelectForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Contacts"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdAddAll As System.Windows.Forms.Button
    Private WithEvents cmdRemoveAll As System.Windows.Forms.Button
    Private WithEvents chkMyPB As System.Windows.Forms.CheckBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents cmdSearch As System.Windows.Forms.Button
    Private WithEvents txtCompany As System.Windows.Forms.TextBox
    Private WithEvents cmdAdd As System.Windows.Forms.Button
    Private WithEvents txtLast As System.Windows.Forms.TextBox
    Private WithEvents txtFirst As System.Windows.Forms.TextBox
    Private WithEvents lstAdd As System.Windows.Forms.ListBox
    Private WithEvents cmdRemove As System.Windows.Forms.Button
    Private WithEvents lstContacts As System.Windows.Forms.ListBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReviewContact2 As System.Windows.Forms.Button
    Friend WithEvents btnReviewContact1 As System.Windows.Forms.Button
#End Region
End Class
End Namespace
