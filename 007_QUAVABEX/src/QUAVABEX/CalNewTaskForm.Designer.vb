Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalNewTaskForm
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
    Private ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.chkIsPrivate = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.lblSubject = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.panelComment = New System.Windows.Forms.Panel
        Me.btnSaveEdit = New System.Windows.Forms.Button
        Me.chkContact = New System.Windows.Forms.CheckBox
        Me.cboSubPriority = New System.Windows.Forms.ComboBox
        Me.cboPriority = New System.Windows.Forms.ComboBox
        Me.btnDueDate = New System.Windows.Forms.Button
        Me.dtpDueDate = New System.Windows.Forms.DateTimePicker
        Me.btnStartDate = New System.Windows.Forms.Button
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.chkDueDate = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDirections = New System.Windows.Forms.Label
        Me.txtNoDueDate = New System.Windows.Forms.TextBox
        Me.cboAssign = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.panelComment.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIsPrivate
        '
        Me.chkIsPrivate.AutoSize = True
        Me.chkIsPrivate.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsPrivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsPrivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsPrivate.Location = New System.Drawing.Point(96, 276)
        Me.chkIsPrivate.Name = "chkIsPrivate"
        Me.chkIsPrivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsPrivate.Size = New System.Drawing.Size(95, 21)
        Me.chkIsPrivate.TabIndex = 23
        Me.chkIsPrivate.Text = "Private Task"
        Me.chkIsPrivate.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(576, 115)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(100, 35)
        Me.cmdCancel.TabIndex = 31
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(576, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(100, 35)
        Me.cmdOK.TabIndex = 30
        Me.cmdOK.Text = "&Save"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(0, 0)
        Me.txtComment.MaxLength = 5999
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(465, 109)
        Me.txtComment.TabIndex = 6
        '
        'txtSubject
        '
        Me.txtSubject.AcceptsReturn = True
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSubject.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSubject.Location = New System.Drawing.Point(96, 8)
        Me.txtSubject.MaxLength = 250
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSubject.Size = New System.Drawing.Size(465, 25)
        Me.txtSubject.TabIndex = 2
        '
        'lblSubject
        '
        Me.lblSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubject.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubject.Location = New System.Drawing.Point(0, 11)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubject.Size = New System.Drawing.Size(98, 25)
        Me.lblSubject.TabIndex = 1
        Me.lblSubject.Text = "S&ubject"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblComment
        '
        Me.lblComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblComment.BackColor = System.Drawing.SystemColors.Control
        Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(0, 43)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(98, 25)
        Me.lblComment.TabIndex = 5
        Me.lblComment.Text = "&Comment"
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'panelComment
        '
        Me.panelComment.Controls.Add(Me.txtComment)
        Me.panelComment.Location = New System.Drawing.Point(96, 40)
        Me.panelComment.Name = "panelComment"
        Me.panelComment.Size = New System.Drawing.Size(465, 109)
        Me.panelComment.TabIndex = 6
        '
        'btnSaveEdit
        '
        Me.btnSaveEdit.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSaveEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveEdit.Location = New System.Drawing.Point(576, 48)
        Me.btnSaveEdit.Name = "btnSaveEdit"
        Me.btnSaveEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSaveEdit.Size = New System.Drawing.Size(100, 35)
        Me.btnSaveEdit.TabIndex = 71
        Me.btnSaveEdit.Text = "Save && &Edit"
        Me.btnSaveEdit.UseVisualStyleBackColor = True
        '
        'chkContact
        '
        Me.chkContact.AutoSize = True
        Me.chkContact.Location = New System.Drawing.Point(295, 276)
        Me.chkContact.Name = "chkContact"
        Me.chkContact.Size = New System.Drawing.Size(136, 21)
        Me.chkContact.TabIndex = 72
        Me.chkContact.Text = "Link to contact '{0}'"
        Me.chkContact.UseVisualStyleBackColor = True
        '
        'cboSubPriority
        '
        Me.cboSubPriority.BackColor = System.Drawing.SystemColors.Window
        Me.cboSubPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSubPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubPriority.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSubPriority.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSubPriority.Location = New System.Drawing.Point(472, 230)
        Me.cboSubPriority.Name = "cboSubPriority"
        Me.cboSubPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSubPriority.Size = New System.Drawing.Size(89, 25)
        Me.cboSubPriority.TabIndex = 103
        '
        'cboPriority
        '
        Me.cboPriority.BackColor = System.Drawing.SystemColors.Window
        Me.cboPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPriority.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPriority.Location = New System.Drawing.Point(358, 230)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPriority.Size = New System.Drawing.Size(108, 25)
        Me.cboPriority.TabIndex = 102
        '
        'btnDueDate
        '
        Me.btnDueDate.BackgroundImage = My.Resources.Resources.datepicker
        Me.btnDueDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDueDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDueDate.Location = New System.Drawing.Point(295, 231)
        Me.btnDueDate.Name = "btnDueDate"
        Me.btnDueDate.Size = New System.Drawing.Size(27, 25)
        Me.btnDueDate.TabIndex = 101
        Me.btnDueDate.UseVisualStyleBackColor = True
        '
        'dtpDueDate
        '
        Me.dtpDueDate.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDueDate.CustomFormat = "ddd MMMM d, yyyy"
        Me.dtpDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDueDate.Location = New System.Drawing.Point(96, 231)
        Me.dtpDueDate.Name = "dtpDueDate"
        Me.dtpDueDate.ShowUpDown = True
        Me.dtpDueDate.Size = New System.Drawing.Size(200, 25)
        Me.dtpDueDate.TabIndex = 100
        '
        'btnStartDate
        '
        Me.btnStartDate.BackgroundImage = My.Resources.Resources.datepicker
        Me.btnStartDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStartDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStartDate.Location = New System.Drawing.Point(295, 199)
        Me.btnStartDate.Name = "btnStartDate"
        Me.btnStartDate.Size = New System.Drawing.Size(27, 25)
        Me.btnStartDate.TabIndex = 99
        Me.btnStartDate.UseVisualStyleBackColor = True
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpStartDate.CustomFormat = "ddd MMMM d, yyyy"
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(96, 199)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.ShowUpDown = True
        Me.dtpStartDate.Size = New System.Drawing.Size(200, 25)
        Me.dtpStartDate.TabIndex = 98
        '
        'lblStartDate
        '
        Me.lblStartDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartDate.Location = New System.Drawing.Point(0, 203)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartDate.Size = New System.Drawing.Size(89, 25)
        Me.lblStartDate.TabIndex = 96
        Me.lblStartDate.Text = "Start Date"
        Me.lblStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkDueDate
        '
        Me.chkDueDate.AutoSize = True
        Me.chkDueDate.Location = New System.Drawing.Point(9, 234)
        Me.chkDueDate.Name = "chkDueDate"
        Me.chkDueDate.Size = New System.Drawing.Size(81, 21)
        Me.chkDueDate.TabIndex = 104
        Me.chkDueDate.Text = "Due Date"
        Me.chkDueDate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(364, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Priority"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(477, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Sub priority"
        '
        'lblDirections
        '
        Me.lblDirections.AutoSize = True
        Me.lblDirections.BackColor = System.Drawing.SystemColors.Control
        Me.lblDirections.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDirections.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDirections.Location = New System.Drawing.Point(95, 165)
        Me.lblDirections.Name = "lblDirections"
        Me.lblDirections.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDirections.Size = New System.Drawing.Size(292, 17)
        Me.lblDirections.TabIndex = 107
        Me.lblDirections.Text = "(Tasks roll over to the next day until 'Complete.' )"
        '
        'txtNoDueDate
        '
        Me.txtNoDueDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoDueDate.Location = New System.Drawing.Point(482, 278)
        Me.txtNoDueDate.Name = "txtNoDueDate"
        Me.txtNoDueDate.ReadOnly = True
        Me.txtNoDueDate.Size = New System.Drawing.Size(148, 25)
        Me.txtNoDueDate.TabIndex = 108
        Me.txtNoDueDate.Text = "No Due Date"
        Me.txtNoDueDate.Visible = False
        '
        'cboAssign
        '
        Me.cboAssign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssign.FormattingEnabled = True
        Me.cboAssign.Location = New System.Drawing.Point(96, 319)
        Me.cboAssign.Name = "cboAssign"
        Me.cboAssign.Size = New System.Drawing.Size(366, 25)
        Me.cboAssign.TabIndex = 110
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(0, 322)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 25)
        Me.Label3.TabIndex = 109
        Me.Label3.Text = "Assign To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CalNewTaskForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(684, 377)
        Me.Controls.Add(Me.cboAssign)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNoDueDate)
        Me.Controls.Add(Me.lblDirections)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkDueDate)
        Me.Controls.Add(Me.cboSubPriority)
        Me.Controls.Add(Me.cboPriority)
        Me.Controls.Add(Me.btnDueDate)
        Me.Controls.Add(Me.dtpDueDate)
        Me.Controls.Add(Me.btnStartDate)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.chkContact)
        Me.Controls.Add(Me.btnSaveEdit)
        Me.Controls.Add(Me.panelComment)
        Me.Controls.Add(Me.chkIsPrivate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.lblComment)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalNewTaskForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Task"
        Me.panelComment.ResumeLayout(False)
        Me.panelComment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkIsPrivate As System.Windows.Forms.CheckBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents txtComment As System.Windows.Forms.TextBox
    Private WithEvents txtSubject As System.Windows.Forms.TextBox
    Private WithEvents lblSubject As System.Windows.Forms.Label
    Private WithEvents lblComment As System.Windows.Forms.Label
    Private WithEvents panelComment As System.Windows.Forms.Panel
    Private WithEvents btnSaveEdit As System.Windows.Forms.Button
    Friend WithEvents chkContact As System.Windows.Forms.CheckBox
    Private WithEvents cboSubPriority As System.Windows.Forms.ComboBox
    Private WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents btnDueDate As System.Windows.Forms.Button
    Friend WithEvents dtpDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnStartDate As System.Windows.Forms.Button
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Private WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents chkDueDate As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblDirections As System.Windows.Forms.Label
    Friend WithEvents txtNoDueDate As System.Windows.Forms.TextBox
    Friend WithEvents cboAssign As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
