Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolderPublicPropsNet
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
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageDetails = New System.Windows.Forms.TabPage()
        Me.cmdEditName = New System.Windows.Forms.Button()
        Me.lblCreateDate = New System.Windows.Forms.Label()
        Me.lblEditDate = New System.Windows.Forms.Label()
        Me.lblCreateDate2 = New System.Windows.Forms.Label()
        Me.lblEditDate2 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.TabPageAccessPublic = New System.Windows.Forms.TabPage()
        Me.fraAccessLevel = New System.Windows.Forms.GroupBox()
        Me.lstAccessUsers = New System.Windows.Forms.CheckedListBox()
        Me.optAccess1 = New System.Windows.Forms.RadioButton()
        Me.optAccess0 = New System.Windows.Forms.RadioButton()
        Me.lblPublicDesc = New System.Windows.Forms.Label()
        Me.lblPublic = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageDetails.SuspendLayout()
        Me.TabPageAccessPublic.SuspendLayout()
        Me.fraAccessLevel.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(480, 47)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(480, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageDetails)
        Me.TabControl1.Controls.Add(Me.TabPageAccessPublic)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(462, 543)
        Me.TabControl1.TabIndex = 24
        '
        'TabPageDetails
        '
        Me.TabPageDetails.Controls.Add(Me.cmdEditName)
        Me.TabPageDetails.Controls.Add(Me.lblCreateDate)
        Me.TabPageDetails.Controls.Add(Me.lblEditDate)
        Me.TabPageDetails.Controls.Add(Me.lblCreateDate2)
        Me.TabPageDetails.Controls.Add(Me.lblEditDate2)
        Me.TabPageDetails.Controls.Add(Me.lblName)
        Me.TabPageDetails.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDetails.Name = "TabPageDetails"
        Me.TabPageDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDetails.Size = New System.Drawing.Size(454, 513)
        Me.TabPageDetails.TabIndex = 0
        Me.TabPageDetails.Text = "Details"
        Me.TabPageDetails.UseVisualStyleBackColor = True
        '
        'cmdEditName
        '
        Me.cmdEditName.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditName.Location = New System.Drawing.Point(44, 10)
        Me.cmdEditName.Name = "cmdEditName"
        Me.cmdEditName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditName.Size = New System.Drawing.Size(60, 33)
        Me.cmdEditName.TabIndex = 40
        Me.cmdEditName.Text = "&Edit"
        Me.cmdEditName.UseVisualStyleBackColor = True
        '
        'lblCreateDate
        '
        Me.lblCreateDate.AutoSize = True
        Me.lblCreateDate.BackColor = System.Drawing.Color.Transparent
        Me.lblCreateDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreateDate.Location = New System.Drawing.Point(111, 106)
        Me.lblCreateDate.Name = "lblCreateDate"
        Me.lblCreateDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateDate.Size = New System.Drawing.Size(53, 17)
        Me.lblCreateDate.TabIndex = 48
        Me.lblCreateDate.Text = "7/11/93"
        '
        'lblEditDate
        '
        Me.lblEditDate.AutoSize = True
        Me.lblEditDate.BackColor = System.Drawing.Color.Transparent
        Me.lblEditDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEditDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEditDate.Location = New System.Drawing.Point(111, 163)
        Me.lblEditDate.Name = "lblEditDate"
        Me.lblEditDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEditDate.Size = New System.Drawing.Size(53, 17)
        Me.lblEditDate.TabIndex = 47
        Me.lblEditDate.Text = "11/1/93"
        '
        'lblCreateDate2
        '
        Me.lblCreateDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCreateDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblCreateDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreateDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCreateDate2.Location = New System.Drawing.Point(7, 106)
        Me.lblCreateDate2.Name = "lblCreateDate2"
        Me.lblCreateDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreateDate2.Size = New System.Drawing.Size(97, 22)
        Me.lblCreateDate2.TabIndex = 46
        Me.lblCreateDate2.Text = "Created"
        Me.lblCreateDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEditDate2
        '
        Me.lblEditDate2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEditDate2.BackColor = System.Drawing.Color.Transparent
        Me.lblEditDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEditDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEditDate2.Location = New System.Drawing.Point(7, 163)
        Me.lblEditDate2.Name = "lblEditDate2"
        Me.lblEditDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEditDate2.Size = New System.Drawing.Size(97, 22)
        Me.lblEditDate2.TabIndex = 45
        Me.lblEditDate2.Text = "Edited"
        Me.lblEditDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblName
        '
        Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.Location = New System.Drawing.Point(110, 10)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(296, 56)
        Me.lblName.TabIndex = 51
        Me.lblName.UseMnemonic = False
        '
        'TabPageAccessPublic
        '
        Me.TabPageAccessPublic.Controls.Add(Me.fraAccessLevel)
        Me.TabPageAccessPublic.Controls.Add(Me.lblPublicDesc)
        Me.TabPageAccessPublic.Controls.Add(Me.lblPublic)
        Me.TabPageAccessPublic.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAccessPublic.Name = "TabPageAccessPublic"
        Me.TabPageAccessPublic.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccessPublic.Size = New System.Drawing.Size(454, 513)
        Me.TabPageAccessPublic.TabIndex = 1
        Me.TabPageAccessPublic.Text = "Access"
        Me.TabPageAccessPublic.UseVisualStyleBackColor = True
        '
        'fraAccessLevel
        '
        Me.fraAccessLevel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraAccessLevel.BackColor = System.Drawing.Color.Transparent
        Me.fraAccessLevel.Controls.Add(Me.lstAccessUsers)
        Me.fraAccessLevel.Controls.Add(Me.optAccess1)
        Me.fraAccessLevel.Controls.Add(Me.optAccess0)
        Me.fraAccessLevel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAccessLevel.Location = New System.Drawing.Point(15, 74)
        Me.fraAccessLevel.Name = "fraAccessLevel"
        Me.fraAccessLevel.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAccessLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAccessLevel.Size = New System.Drawing.Size(424, 422)
        Me.fraAccessLevel.TabIndex = 22
        Me.fraAccessLevel.TabStop = False
        Me.fraAccessLevel.Text = "Access Level"
        '
        'lstAccessUsers
        '
        Me.lstAccessUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstAccessUsers.CheckOnClick = True
        Me.lstAccessUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstAccessUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstAccessUsers.Location = New System.Drawing.Point(41, 84)
        Me.lstAccessUsers.Margin = New System.Windows.Forms.Padding(3, 3, 6, 3)
        Me.lstAccessUsers.Name = "lstAccessUsers"
        Me.lstAccessUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstAccessUsers.Size = New System.Drawing.Size(356, 324)
        Me.lstAccessUsers.TabIndex = 20
        '
        'optAccess1
        '
        Me.optAccess1.AutoSize = True
        Me.optAccess1.BackColor = System.Drawing.Color.Transparent
        Me.optAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess1.Location = New System.Drawing.Point(16, 40)
        Me.optAccess1.Name = "optAccess1"
        Me.optAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess1.Size = New System.Drawing.Size(299, 38)
        Me.optAccess1.TabIndex = 18
        Me.optAccess1.TabStop = True
        Me.optAccess1.Text = "Read-only Access to All Users, with Full Access " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to the Users selected below"
        Me.optAccess1.UseVisualStyleBackColor = False
        '
        'optAccess0
        '
        Me.optAccess0.AutoSize = True
        Me.optAccess0.BackColor = System.Drawing.Color.Transparent
        Me.optAccess0.Checked = True
        Me.optAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess0.Location = New System.Drawing.Point(16, 16)
        Me.optAccess0.Name = "optAccess0"
        Me.optAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess0.Size = New System.Drawing.Size(159, 21)
        Me.optAccess0.TabIndex = 17
        Me.optAccess0.TabStop = True
        Me.optAccess0.Text = "Full Access to All Users"
        Me.optAccess0.UseVisualStyleBackColor = False
        '
        'lblPublicDesc
        '
        Me.lblPublicDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPublicDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblPublicDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPublicDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPublicDesc.Location = New System.Drawing.Point(23, 32)
        Me.lblPublicDesc.Name = "lblPublicDesc"
        Me.lblPublicDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPublicDesc.Size = New System.Drawing.Size(389, 41)
        Me.lblPublicDesc.TabIndex = 21
        Me.lblPublicDesc.Text = "Use the settings below to limit which users have access to this Public Folder."
        '
        'lblPublic
        '
        Me.lblPublic.AutoSize = True
        Me.lblPublic.BackColor = System.Drawing.Color.Transparent
        Me.lblPublic.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPublic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPublic.Location = New System.Drawing.Point(8, 8)
        Me.lblPublic.Name = "lblPublic"
        Me.lblPublic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPublic.Size = New System.Drawing.Size(126, 17)
        Me.lblPublic.TabIndex = 20
        Me.lblPublic.Text = "Public Folder Access"
        '
        'frmFolderPublicPropsNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(566, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(582, 490)
        Me.Name = "frmFolderPublicPropsNet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageDetails.ResumeLayout(False)
        Me.TabPageDetails.PerformLayout()
        Me.TabPageAccessPublic.ResumeLayout(False)
        Me.TabPageAccessPublic.PerformLayout()
        Me.fraAccessLevel.ResumeLayout(False)
        Me.fraAccessLevel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageDetails As System.Windows.Forms.TabPage
    Private WithEvents TabPageAccessPublic As System.Windows.Forms.TabPage
    Private WithEvents cmdEditName As System.Windows.Forms.Button
    Private WithEvents lblCreateDate As System.Windows.Forms.Label
    Private WithEvents lblEditDate As System.Windows.Forms.Label
    Private WithEvents lblCreateDate2 As System.Windows.Forms.Label
    Private WithEvents lblEditDate2 As System.Windows.Forms.Label
    Private WithEvents lstAccessUsers As System.Windows.Forms.CheckedListBox
    Private WithEvents fraAccessLevel As System.Windows.Forms.GroupBox
    Private WithEvents optAccess1 As System.Windows.Forms.RadioButton
    Private WithEvents optAccess0 As System.Windows.Forms.RadioButton
    Private WithEvents lblPublicDesc As System.Windows.Forms.Label
    Private WithEvents lblPublic As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label
End Class
End Namespace
