Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSearchByUserNet
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.chkAllContacts = New System.Windows.Forms.CheckBox()
        Me.chkAccessEveryoneOnly = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optUser0 = New System.Windows.Forms.RadioButton()
        Me.optUser1 = New System.Windows.Forms.RadioButton()
        Me.optUser2 = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAllContacts
        '
        Me.chkAllContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAllContacts.AutoSize = True
        Me.chkAllContacts.BackColor = System.Drawing.SystemColors.Control
        Me.chkAllContacts.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAllContacts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAllContacts.Location = New System.Drawing.Point(19, 354)
        Me.chkAllContacts.Name = "chkAllContacts"
        Me.chkAllContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAllContacts.Size = New System.Drawing.Size(280, 21)
        Me.chkAllContacts.TabIndex = 7
        Me.chkAllContacts.Text = "Search the entire phone book (All Contacts)"
        Me.chkAllContacts.UseVisualStyleBackColor = True
        '
        'chkAccessEveryoneOnly
        '
        Me.chkAccessEveryoneOnly.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAccessEveryoneOnly.AutoSize = True
        Me.chkAccessEveryoneOnly.BackColor = System.Drawing.SystemColors.Control
        Me.chkAccessEveryoneOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAccessEveryoneOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAccessEveryoneOnly.Location = New System.Drawing.Point(19, 322)
        Me.chkAccessEveryoneOnly.Name = "chkAccessEveryoneOnly"
        Me.chkAccessEveryoneOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAccessEveryoneOnly.Size = New System.Drawing.Size(371, 21)
        Me.chkAccessEveryoneOnly.TabIndex = 6
        Me.chkAccessEveryoneOnly.Text = "Only search for contacts with &Access Level set to 'Everyone'"
        Me.chkAccessEveryoneOnly.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optUser0)
        Me.Frame1.Controls.Add(Me.optUser1)
        Me.Frame1.Controls.Add(Me.optUser2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 234)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(394, 73)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Search &by"
        '
        'optUser0
        '
        Me.optUser0.AutoSize = True
        Me.optUser0.BackColor = System.Drawing.SystemColors.Control
        Me.optUser0.Checked = True
        Me.optUser0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUser0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUser0.Location = New System.Drawing.Point(15, 28)
        Me.optUser0.Name = "optUser0"
        Me.optUser0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUser0.Size = New System.Drawing.Size(64, 21)
        Me.optUser0.TabIndex = 3
        Me.optUser0.TabStop = True
        Me.optUser0.Text = "Owner"
        Me.optUser0.UseVisualStyleBackColor = True
        '
        'optUser1
        '
        Me.optUser1.AutoSize = True
        Me.optUser1.BackColor = System.Drawing.SystemColors.Control
        Me.optUser1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUser1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUser1.Location = New System.Drawing.Point(127, 28)
        Me.optUser1.Name = "optUser1"
        Me.optUser1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUser1.Size = New System.Drawing.Size(90, 21)
        Me.optUser1.TabIndex = 4
        Me.optUser1.TabStop = True
        Me.optUser1.Text = "Created by"
        Me.optUser1.UseVisualStyleBackColor = True
        '
        'optUser2
        '
        Me.optUser2.AutoSize = True
        Me.optUser2.BackColor = System.Drawing.SystemColors.Control
        Me.optUser2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUser2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUser2.Location = New System.Drawing.Point(247, 28)
        Me.optUser2.Name = "optUser2"
        Me.optUser2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUser2.Size = New System.Drawing.Size(93, 21)
        Me.optUser2.TabIndex = 5
        Me.optUser2.TabStop = True
        Me.optUser2.Text = "Edited by"
        Me.optUser2.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(426, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(426, 8)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(89, 33)
        Me.cmdSearch.TabIndex = 8
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.Text = "&Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(395, 63)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "This will search the currently selected folder for all contacts that have the 'Ow" &
    "ner', 'Created by' or 'Edited by' for the user selected below."
        '
        'lstUsers
        '
        Me.lstUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstUsers.FormattingEnabled = True
        Me.lstUsers.ItemHeight = 17
        Me.lstUsers.Location = New System.Drawing.Point(11, 80)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(394, 140)
        Me.lstUsers.Sorted = True
        Me.lstUsers.TabIndex = 11
        '
        'frmSearchByUserNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(525, 392)
        Me.Controls.Add(Me.lstUsers)
        Me.Controls.Add(Me.chkAllContacts)
        Me.Controls.Add(Me.chkAccessEveryoneOnly)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchByUser"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search for User Created, Edited or Owner"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkAllContacts As System.Windows.Forms.CheckBox
    Private WithEvents chkAccessEveryoneOnly As System.Windows.Forms.CheckBox
    Private WithEvents optUser0 As System.Windows.Forms.RadioButton
    Private WithEvents optUser1 As System.Windows.Forms.RadioButton
    Private WithEvents optUser2 As System.Windows.Forms.RadioButton
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSearch As System.Windows.Forms.Button
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
End Class
End Namespace
