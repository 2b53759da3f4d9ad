Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomFieldsForm
    Inherits System.Windows.Forms.Form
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
	Private WithEvents chkShowInactive As System.Windows.Forms.CheckBox
	Private WithEvents cmdDone As System.Windows.Forms.Button
	Private WithEvents cmdEdit As System.Windows.Forms.Button
	Private WithEvents cmdCreateNew As System.Windows.Forms.Button
    Private WithEvents rbGrid1 As QUAVABEX.CYVEVEXControls.cyvevexListView
    Private WithEvents lblHeading As System.Windows.Forms.Label
    Private WithEvents lblInstr As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.chkShowInactive = New System.Windows.Forms.CheckBox()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdCreateNew = New System.Windows.Forms.Button()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblInstr = New System.Windows.Forms.Label()
        Me.rbGrid1 = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.SuspendLayout()
        '
        'chkShowInactive
        '
        Me.chkShowInactive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowInactive.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowInactive.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowInactive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowInactive.Location = New System.Drawing.Point(678, 176)
        Me.chkShowInactive.Name = "chkShowInactive"
        Me.chkShowInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowInactive.Size = New System.Drawing.Size(89, 49)
        Me.chkShowInactive.TabIndex = 6
        Me.chkShowInactive.Text = "&Show Inactive Fields"
        Me.chkShowInactive.UseVisualStyleBackColor = True
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(678, 16)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(89, 33)
        Me.cmdDone.TabIndex = 3
        Me.cmdDone.Text = "&Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(678, 64)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(89, 33)
        Me.cmdEdit.TabIndex = 4
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdCreateNew
        '
        Me.cmdCreateNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreateNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreateNew.Location = New System.Drawing.Point(678, 112)
        Me.cmdCreateNew.Name = "cmdCreateNew"
        Me.cmdCreateNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateNew.Size = New System.Drawing.Size(89, 33)
        Me.cmdCreateNew.TabIndex = 5
        Me.cmdCreateNew.Text = "&Create New"
        Me.cmdCreateNew.UseVisualStyleBackColor = True
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeading.Size = New System.Drawing.Size(89, 17)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Custom Fields"
        Me.lblHeading.UseMnemonic = False
        '
        'lblInstr
        '
        Me.lblInstr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstr.BackColor = System.Drawing.Color.Transparent
        Me.lblInstr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstr.Location = New System.Drawing.Point(16, 30)
        Me.lblInstr.Name = "lblInstr"
        Me.lblInstr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstr.Size = New System.Drawing.Size(647, 44)
        Me.lblInstr.TabIndex = 1
        Me.lblInstr.Text = "Create new fields or change the formatting or dropdown list."
        '
        'rbGrid1
        '
        Me.rbGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbGrid1.FullRowSelect = True
        Me.rbGrid1.HideSelection = False
        Me.rbGrid1.Location = New System.Drawing.Point(8, 77)
        Me.rbGrid1.MultiSelect = False
        Me.rbGrid1.Name = "rbGrid1"
        Me.rbGrid1.Size = New System.Drawing.Size(655, 425)
        Me.rbGrid1.SortingEnabled = True
        Me.rbGrid1.TabIndex = 2
        Me.rbGrid1.UseCompatibleStateImageBehavior = False
        Me.rbGrid1.View = System.Windows.Forms.View.Details
        '
        'CustomFieldsForm
        '
        Me.AcceptButton = Me.cmdEdit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdDone
        Me.ClientSize = New System.Drawing.Size(774, 511)
        Me.Controls.Add(Me.chkShowInactive)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdCreateNew)
        Me.Controls.Add(Me.rbGrid1)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.lblInstr)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MinimumSize = New System.Drawing.Size(500, 400)
        Me.Name = "CustomFieldsForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Custom Fields"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
