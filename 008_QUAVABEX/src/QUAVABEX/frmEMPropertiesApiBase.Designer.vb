Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMPropertiesApiBase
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblNameValue = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblDescriptionValue = New System.Windows.Forms.Label()
        Me.lblOwner = New System.Windows.Forms.Label()
        Me.lblOwnerValue = New System.Windows.Forms.Label()
        Me.btnOwner = New System.Windows.Forms.Button()
        Me.lblCreated = New System.Windows.Forms.Label()
        Me.lblCreatedValue = New System.Windows.Forms.Label()
        Me.lblEdited = New System.Windows.Forms.Label()
        Me.lblEditedValue = New System.Windows.Forms.Label()
        Me.chkHidden = New System.Windows.Forms.CheckBox()
        Me.lblRights = New System.Windows.Forms.Label()
        Me.dgvRights = New System.Windows.Forms.DataGridView()
        Me.colUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colView = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colEdit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSetRights = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSend = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(447, 54)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(447, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(79, 34)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(12, 14)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(44, 17)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'lblNameValue
        '
        Me.lblNameValue.AutoEllipsis = True
        Me.lblNameValue.Location = New System.Drawing.Point(110, 14)
        Me.lblNameValue.Name = "lblNameValue"
        Me.lblNameValue.Size = New System.Drawing.Size(325, 17)
        Me.lblNameValue.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 40)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(74, 17)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Description"
        '
        'lblDescriptionValue
        '
        Me.lblDescriptionValue.AutoEllipsis = True
        Me.lblDescriptionValue.Location = New System.Drawing.Point(110, 40)
        Me.lblDescriptionValue.Name = "lblDescriptionValue"
        Me.lblDescriptionValue.Size = New System.Drawing.Size(325, 17)
        Me.lblDescriptionValue.TabIndex = 0
        '
        'lblOwner
        '
        Me.lblOwner.AutoSize = True
        Me.lblOwner.Location = New System.Drawing.Point(12, 70)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Size = New System.Drawing.Size(46, 17)
        Me.lblOwner.TabIndex = 0
        Me.lblOwner.Text = "Owner"
        '
        'lblOwnerValue
        '
        Me.lblOwnerValue.AutoEllipsis = True
        Me.lblOwnerValue.Location = New System.Drawing.Point(110, 70)
        Me.lblOwnerValue.Name = "lblOwnerValue"
        Me.lblOwnerValue.Size = New System.Drawing.Size(240, 17)
        Me.lblOwnerValue.TabIndex = 0
        '
        'btnOwner
        '
        Me.btnOwner.Location = New System.Drawing.Point(356, 62)
        Me.btnOwner.Name = "btnOwner"
        Me.btnOwner.Size = New System.Drawing.Size(79, 30)
        Me.btnOwner.TabIndex = 1
        Me.btnOwner.Text = "Change..."
        Me.btnOwner.UseVisualStyleBackColor = True
        '
        'lblCreated
        '
        Me.lblCreated.AutoSize = True
        Me.lblCreated.Location = New System.Drawing.Point(12, 100)
        Me.lblCreated.Name = "lblCreated"
        Me.lblCreated.Size = New System.Drawing.Size(53, 17)
        Me.lblCreated.TabIndex = 0
        Me.lblCreated.Text = "Created"
        '
        'lblCreatedValue
        '
        Me.lblCreatedValue.AutoEllipsis = True
        Me.lblCreatedValue.Location = New System.Drawing.Point(110, 100)
        Me.lblCreatedValue.Name = "lblCreatedValue"
        Me.lblCreatedValue.Size = New System.Drawing.Size(325, 17)
        Me.lblCreatedValue.TabIndex = 0
        '
        'lblEdited
        '
        Me.lblEdited.AutoSize = True
        Me.lblEdited.Location = New System.Drawing.Point(12, 124)
        Me.lblEdited.Name = "lblEdited"
        Me.lblEdited.Size = New System.Drawing.Size(45, 17)
        Me.lblEdited.TabIndex = 0
        Me.lblEdited.Text = "Edited"
        '
        'lblEditedValue
        '
        Me.lblEditedValue.AutoEllipsis = True
        Me.lblEditedValue.Location = New System.Drawing.Point(110, 124)
        Me.lblEditedValue.Name = "lblEditedValue"
        Me.lblEditedValue.Size = New System.Drawing.Size(325, 17)
        Me.lblEditedValue.TabIndex = 0
        '
        'chkHidden
        '
        Me.chkHidden.AutoSize = True
        Me.chkHidden.Location = New System.Drawing.Point(15, 152)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(168, 21)
        Me.chkHidden.TabIndex = 2
        Me.chkHidden.Text = "Hidden (inactive item)"
        Me.chkHidden.UseVisualStyleBackColor = True
        '
        'lblRights
        '
        Me.lblRights.AutoSize = True
        Me.lblRights.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRights.Location = New System.Drawing.Point(12, 186)
        Me.lblRights.Name = "lblRights"
        Me.lblRights.Size = New System.Drawing.Size(78, 17)
        Me.lblRights.TabIndex = 0
        Me.lblRights.Text = "User Rights"
        '
        'dgvRights
        '
        Me.dgvRights.AllowUserToAddRows = False
        Me.dgvRights.AllowUserToDeleteRows = False
        Me.dgvRights.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvRights.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUser, Me.colView, Me.colEdit, Me.colDelete, Me.colSetRights, Me.colSend})
        Me.dgvRights.Location = New System.Drawing.Point(12, 208)
        Me.dgvRights.Name = "dgvRights"
        Me.dgvRights.RowHeadersVisible = False
        Me.dgvRights.Size = New System.Drawing.Size(514, 202)
        Me.dgvRights.TabIndex = 3
        '
        'colUser
        '
        Me.colUser.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colUser.HeaderText = "User"
        Me.colUser.Name = "colUser"
        Me.colUser.ReadOnly = True
        '
        'colView
        '
        Me.colView.HeaderText = "View"
        Me.colView.Name = "colView"
        Me.colView.Width = 55
        '
        'colEdit
        '
        Me.colEdit.HeaderText = "Edit"
        Me.colEdit.Name = "colEdit"
        Me.colEdit.Width = 55
        '
        'colDelete
        '
        Me.colDelete.HeaderText = "Delete"
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Width = 55
        '
        'colSetRights
        '
        Me.colSetRights.HeaderText = "Rights"
        Me.colSetRights.Name = "colSetRights"
        Me.colSetRights.Width = 55
        '
        'colSend
        '
        Me.colSend.HeaderText = "Send"
        Me.colSend.Name = "colSend"
        Me.colSend.Width = 55
        '
        'frmEMPropertiesApiBase
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(534, 422)
        Me.Controls.Add(Me.dgvRights)
        Me.Controls.Add(Me.lblRights)
        Me.Controls.Add(Me.chkHidden)
        Me.Controls.Add(Me.lblEditedValue)
        Me.Controls.Add(Me.lblEdited)
        Me.Controls.Add(Me.lblCreatedValue)
        Me.Controls.Add(Me.lblCreated)
        Me.Controls.Add(Me.btnOwner)
        Me.Controls.Add(Me.lblOwnerValue)
        Me.Controls.Add(Me.lblOwner)
        Me.Controls.Add(Me.lblDescriptionValue)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblNameValue)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 461)
        Me.Name = "frmEMPropertiesApiBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Properties"
        CType(Me.dgvRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnCancel As Button
    Private WithEvents btnSave As Button
    Private WithEvents lblName As Label
    Private WithEvents lblNameValue As Label
    Private WithEvents lblDescription As Label
    Private WithEvents lblDescriptionValue As Label
    Private WithEvents lblOwner As Label
    Private WithEvents lblOwnerValue As Label
    Private WithEvents btnOwner As Button
    Private WithEvents lblCreated As Label
    Private WithEvents lblCreatedValue As Label
    Private WithEvents lblEdited As Label
    Private WithEvents lblEditedValue As Label
    Private WithEvents chkHidden As CheckBox
    Private WithEvents lblRights As Label
    Private WithEvents dgvRights As DataGridView
    Private WithEvents colUser As DataGridViewTextBoxColumn
    Private WithEvents colView As DataGridViewCheckBoxColumn
    Private WithEvents colEdit As DataGridViewCheckBoxColumn
    Private WithEvents colDelete As DataGridViewCheckBoxColumn
    Private WithEvents colSetRights As DataGridViewCheckBoxColumn
    Private WithEvents colSend As DataGridViewCheckBoxColumn
End Class
End Namespace
