Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolderPrivatePropsNet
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
        Me.TabPageAccessPrivate = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lstReadOnlyUsers = New System.Windows.Forms.CheckedListBox()
        Me.lstEditOnlyUsers = New System.Windows.Forms.CheckedListBox()
        Me.lstFullAccessUsers = New System.Windows.Forms.CheckedListBox()
        Me.lblAccessReadOnly = New System.Windows.Forms.Label()
        Me.lblAccessEditOnly = New System.Windows.Forms.Label()
        Me.lblAccessFull = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblFolderAccessDesc = New System.Windows.Forms.Label()
        Me.lblFolderAccess = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageDetails.SuspendLayout()
        Me.TabPageAccessPrivate.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(698, 47)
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
        Me.cmdSave.Location = New System.Drawing.Point(698, 8)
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
        Me.TabControl1.Controls.Add(Me.TabPageAccessPrivate)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(680, 543)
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
        Me.TabPageDetails.Size = New System.Drawing.Size(672, 513)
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
        'TabPageAccessPrivate
        '
        Me.TabPageAccessPrivate.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPageAccessPrivate.Controls.Add(Me.lblFolderAccessDesc)
        Me.TabPageAccessPrivate.Controls.Add(Me.lblFolderAccess)
        Me.TabPageAccessPrivate.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAccessPrivate.Name = "TabPageAccessPrivate"
        Me.TabPageAccessPrivate.Size = New System.Drawing.Size(672, 513)
        Me.TabPageAccessPrivate.TabIndex = 2
        Me.TabPageAccessPrivate.Text = "Access"
        Me.TabPageAccessPrivate.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.Controls.Add(Me.lstReadOnlyUsers, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lstEditOnlyUsers, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lstFullAccessUsers, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAccessReadOnly, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAccessEditOnly, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAccessFull, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(11, 66)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(648, 435)
        Me.TableLayoutPanel2.TabIndex = 25
        '
        'lstReadOnlyUsers
        '
        Me.lstReadOnlyUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstReadOnlyUsers.CheckOnClick = True
        Me.lstReadOnlyUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstReadOnlyUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstReadOnlyUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstReadOnlyUsers.Location = New System.Drawing.Point(434, 71)
        Me.lstReadOnlyUsers.Name = "lstReadOnlyUsers"
        Me.lstReadOnlyUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstReadOnlyUsers.Size = New System.Drawing.Size(211, 361)
        Me.lstReadOnlyUsers.TabIndex = 35
        '
        'lstEditOnlyUsers
        '
        Me.lstEditOnlyUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstEditOnlyUsers.CheckOnClick = True
        Me.lstEditOnlyUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstEditOnlyUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstEditOnlyUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstEditOnlyUsers.Location = New System.Drawing.Point(218, 71)
        Me.lstEditOnlyUsers.Name = "lstEditOnlyUsers"
        Me.lstEditOnlyUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstEditOnlyUsers.Size = New System.Drawing.Size(210, 361)
        Me.lstEditOnlyUsers.TabIndex = 31
        '
        'lstFullAccessUsers
        '
        Me.lstFullAccessUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstFullAccessUsers.CheckOnClick = True
        Me.lstFullAccessUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFullAccessUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFullAccessUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFullAccessUsers.Location = New System.Drawing.Point(3, 71)
        Me.lstFullAccessUsers.Name = "lstFullAccessUsers"
        Me.lstFullAccessUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFullAccessUsers.Size = New System.Drawing.Size(209, 361)
        Me.lstFullAccessUsers.TabIndex = 26
        '
        'lblAccessReadOnly
        '
        Me.lblAccessReadOnly.AutoSize = True
        Me.lblAccessReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblAccessReadOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccessReadOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccessReadOnly.Location = New System.Drawing.Point(434, 17)
        Me.lblAccessReadOnly.Name = "lblAccessReadOnly"
        Me.lblAccessReadOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccessReadOnly.Size = New System.Drawing.Size(209, 51)
        Me.lblAccessReadOnly.TabIndex = 37
        Me.lblAccessReadOnly.Text = "Only view the contents of the folder and lists.  (No add, remove, etc.)"
        '
        'lblAccessEditOnly
        '
        Me.lblAccessEditOnly.AutoSize = True
        Me.lblAccessEditOnly.BackColor = System.Drawing.Color.Transparent
        Me.lblAccessEditOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccessEditOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccessEditOnly.Location = New System.Drawing.Point(218, 17)
        Me.lblAccessEditOnly.Name = "lblAccessEditOnly"
        Me.lblAccessEditOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccessEditOnly.Size = New System.Drawing.Size(191, 51)
        Me.lblAccessEditOnly.TabIndex = 33
        Me.lblAccessEditOnly.Text = "Add and remove contacts, but NOT create new lists under the folder."
        '
        'lblAccessFull
        '
        Me.lblAccessFull.AutoSize = True
        Me.lblAccessFull.BackColor = System.Drawing.Color.Transparent
        Me.lblAccessFull.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccessFull.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccessFull.Location = New System.Drawing.Point(3, 17)
        Me.lblAccessFull.Name = "lblAccessFull"
        Me.lblAccessFull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccessFull.Size = New System.Drawing.Size(199, 34)
        Me.lblAccessFull.TabIndex = 28
        Me.lblAccessFull.Text = "Add and remove contacts, and create new lists under the folder."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 17)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Full Access"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(218, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 17)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Contact Edit Only"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(434, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 17)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Read Only Access"
        '
        'lblFolderAccessDesc
        '
        Me.lblFolderAccessDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFolderAccessDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblFolderAccessDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFolderAccessDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFolderAccessDesc.Location = New System.Drawing.Point(13, 26)
        Me.lblFolderAccessDesc.Name = "lblFolderAccessDesc"
        Me.lblFolderAccessDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFolderAccessDesc.Size = New System.Drawing.Size(659, 40)
        Me.lblFolderAccessDesc.TabIndex = 37
        Me.lblFolderAccessDesc.Text = "The selected users below have access to this folder under their 'Shared Folders' " & _
            "folder."
        '
        'lblFolderAccess
        '
        Me.lblFolderAccess.AutoSize = True
        Me.lblFolderAccess.BackColor = System.Drawing.Color.Transparent
        Me.lblFolderAccess.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFolderAccess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFolderAccess.Location = New System.Drawing.Point(8, 8)
        Me.lblFolderAccess.Name = "lblFolderAccess"
        Me.lblFolderAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFolderAccess.Size = New System.Drawing.Size(88, 17)
        Me.lblFolderAccess.TabIndex = 36
        Me.lblFolderAccess.Text = "Folder Access"
        '
        'frmFolderPrivatePropsNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(582, 490)
        Me.Name = "frmFolderPrivatePropsNet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageDetails.ResumeLayout(False)
        Me.TabPageDetails.PerformLayout()
        Me.TabPageAccessPrivate.ResumeLayout(False)
        Me.TabPageAccessPrivate.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageDetails As System.Windows.Forms.TabPage
    Private WithEvents TabPageAccessPrivate As System.Windows.Forms.TabPage
    Private WithEvents cmdEditName As System.Windows.Forms.Button
    Private WithEvents lblCreateDate As System.Windows.Forms.Label
    Private WithEvents lblEditDate As System.Windows.Forms.Label
    Private WithEvents lblCreateDate2 As System.Windows.Forms.Label
    Private WithEvents lblEditDate2 As System.Windows.Forms.Label
    Private WithEvents lstReadOnlyUsers As System.Windows.Forms.CheckedListBox
    Private WithEvents lblAccessReadOnly As System.Windows.Forms.Label
    Private WithEvents lstEditOnlyUsers As System.Windows.Forms.CheckedListBox
    Private WithEvents lblAccessEditOnly As System.Windows.Forms.Label
    Private WithEvents lstFullAccessUsers As System.Windows.Forms.CheckedListBox
    Private WithEvents lblAccessFull As System.Windows.Forms.Label
    Private WithEvents lblFolderAccessDesc As System.Windows.Forms.Label
    Private WithEvents lblFolderAccess As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
End Namespace
