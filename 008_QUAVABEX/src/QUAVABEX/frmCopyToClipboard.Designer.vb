Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyToClipboard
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkFolders = New System.Windows.Forms.CheckBox()
        Me.chkPrivateNotes = New System.Windows.Forms.CheckBox()
        Me.chkPublicNotes = New System.Windows.Forms.CheckBox()
        Me.chkCats = New System.Windows.Forms.CheckBox()
        Me.chkCustom = New System.Windows.Forms.CheckBox()
        Me.cboWeb = New System.Windows.Forms.ComboBox()
        Me.cboEmail = New System.Windows.Forms.ComboBox()
        Me.cboPhone = New System.Windows.Forms.ComboBox()
        Me.chkAddressType = New System.Windows.Forms.CheckBox()
        Me.cboAddress = New System.Windows.Forms.ComboBox()
        Me.chkDate = New System.Windows.Forms.CheckBox()
        Me.cboNameFormat = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.pageContact = New System.Windows.Forms.TabPage()
        Me.radAllContacts = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.radSingleContact = New System.Windows.Forms.RadioButton()
        Me.pageSettings = New System.Windows.Forms.TabPage()
        Me.Frame1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.pageContact.SuspendLayout()
        Me.pageSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.chkFolders)
        Me.Frame1.Controls.Add(Me.chkPrivateNotes)
        Me.Frame1.Controls.Add(Me.chkPublicNotes)
        Me.Frame1.Controls.Add(Me.chkCats)
        Me.Frame1.Controls.Add(Me.chkCustom)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(212, 103)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(185, 225)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Other"
        '
        'chkFolders
        '
        Me.chkFolders.AutoSize = True
        Me.chkFolders.BackColor = System.Drawing.Color.Transparent
        Me.chkFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFolders.Location = New System.Drawing.Point(17, 156)
        Me.chkFolders.Name = "chkFolders"
        Me.chkFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFolders.Size = New System.Drawing.Size(100, 21)
        Me.chkFolders.TabIndex = 23
        Me.chkFolders.Text = "&Folders/Lists"
        Me.chkFolders.UseVisualStyleBackColor = False
        Me.chkFolders.Visible = False
        '
        'chkPrivateNotes
        '
        Me.chkPrivateNotes.AutoSize = True
        Me.chkPrivateNotes.BackColor = System.Drawing.Color.Transparent
        Me.chkPrivateNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPrivateNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrivateNotes.Location = New System.Drawing.Point(17, 60)
        Me.chkPrivateNotes.Name = "chkPrivateNotes"
        Me.chkPrivateNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrivateNotes.Size = New System.Drawing.Size(105, 21)
        Me.chkPrivateNotes.TabIndex = 20
        Me.chkPrivateNotes.Text = "Private N&otes"
        Me.chkPrivateNotes.UseVisualStyleBackColor = False
        '
        'chkPublicNotes
        '
        Me.chkPublicNotes.AutoSize = True
        Me.chkPublicNotes.BackColor = System.Drawing.Color.Transparent
        Me.chkPublicNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPublicNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPublicNotes.Location = New System.Drawing.Point(17, 28)
        Me.chkPublicNotes.Name = "chkPublicNotes"
        Me.chkPublicNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPublicNotes.Size = New System.Drawing.Size(100, 21)
        Me.chkPublicNotes.TabIndex = 19
        Me.chkPublicNotes.Text = "P&ublic Notes"
        Me.chkPublicNotes.UseVisualStyleBackColor = False
        '
        'chkCats
        '
        Me.chkCats.AutoSize = True
        Me.chkCats.BackColor = System.Drawing.Color.Transparent
        Me.chkCats.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCats.Location = New System.Drawing.Point(17, 124)
        Me.chkCats.Name = "chkCats"
        Me.chkCats.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCats.Size = New System.Drawing.Size(90, 21)
        Me.chkCats.TabIndex = 22
        Me.chkCats.Text = "&Categories"
        Me.chkCats.UseVisualStyleBackColor = False
        '
        'chkCustom
        '
        Me.chkCustom.AutoSize = True
        Me.chkCustom.BackColor = System.Drawing.Color.Transparent
        Me.chkCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCustom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCustom.Location = New System.Drawing.Point(17, 92)
        Me.chkCustom.Name = "chkCustom"
        Me.chkCustom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCustom.Size = New System.Drawing.Size(108, 21)
        Me.chkCustom.TabIndex = 21
        Me.chkCustom.Text = "Custom &Fields"
        Me.chkCustom.UseVisualStyleBackColor = False
        '
        'cboWeb
        '
        Me.cboWeb.BackColor = System.Drawing.SystemColors.Window
        Me.cboWeb.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWeb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboWeb.Location = New System.Drawing.Point(12, 303)
        Me.cboWeb.Name = "cboWeb"
        Me.cboWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWeb.Size = New System.Drawing.Size(185, 25)
        Me.cboWeb.TabIndex = 17
        '
        'cboEmail
        '
        Me.cboEmail.BackColor = System.Drawing.SystemColors.Window
        Me.cboEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEmail.Location = New System.Drawing.Point(12, 271)
        Me.cboEmail.Name = "cboEmail"
        Me.cboEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEmail.Size = New System.Drawing.Size(185, 25)
        Me.cboEmail.TabIndex = 16
        '
        'cboPhone
        '
        Me.cboPhone.BackColor = System.Drawing.SystemColors.Window
        Me.cboPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPhone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPhone.Location = New System.Drawing.Point(12, 239)
        Me.cboPhone.Name = "cboPhone"
        Me.cboPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhone.Size = New System.Drawing.Size(185, 25)
        Me.cboPhone.TabIndex = 15
        '
        'chkAddressType
        '
        Me.chkAddressType.AutoSize = True
        Me.chkAddressType.BackColor = System.Drawing.Color.Transparent
        Me.chkAddressType.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAddressType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAddressType.Location = New System.Drawing.Point(19, 195)
        Me.chkAddressType.Name = "chkAddressType"
        Me.chkAddressType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAddressType.Size = New System.Drawing.Size(151, 21)
        Me.chkAddressType.TabIndex = 13
        Me.chkAddressType.Text = "Include Address &Type"
        Me.chkAddressType.UseVisualStyleBackColor = False
        '
        'cboAddress
        '
        Me.cboAddress.BackColor = System.Drawing.SystemColors.Window
        Me.cboAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAddress.Location = New System.Drawing.Point(12, 151)
        Me.cboAddress.Name = "cboAddress"
        Me.cboAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAddress.Size = New System.Drawing.Size(185, 25)
        Me.cboAddress.TabIndex = 12
        '
        'chkDate
        '
        Me.chkDate.AutoSize = True
        Me.chkDate.BackColor = System.Drawing.Color.Transparent
        Me.chkDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDate.Location = New System.Drawing.Point(19, 58)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDate.Size = New System.Drawing.Size(201, 21)
        Me.chkDate.TabIndex = 9
        Me.chkDate.Text = "Insert Today's &Date at the Top"
        Me.chkDate.UseVisualStyleBackColor = False
        '
        'cboNameFormat
        '
        Me.cboNameFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboNameFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNameFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNameFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNameFormat.Location = New System.Drawing.Point(12, 103)
        Me.cboNameFormat.Name = "cboNameFormat"
        Me.cboNameFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNameFormat.Size = New System.Drawing.Size(185, 25)
        Me.cboNameFormat.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(9, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(211, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Select the values you want to copy."
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(432, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 24
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(432, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.pageContact)
        Me.TabControl1.Controls.Add(Me.pageSettings)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(417, 406)
        Me.TabControl1.TabIndex = 27
        '
        'pageContact
        '
        Me.pageContact.Controls.Add(Me.radAllContacts)
        Me.pageContact.Controls.Add(Me.Label2)
        Me.pageContact.Controls.Add(Me.radSingleContact)
        Me.pageContact.Location = New System.Drawing.Point(4, 26)
        Me.pageContact.Name = "pageContact"
        Me.pageContact.Size = New System.Drawing.Size(409, 376)
        Me.pageContact.TabIndex = 3
        Me.pageContact.Text = "Contacts"
        Me.pageContact.UseVisualStyleBackColor = True
        '
        'radAllContacts
        '
        Me.radAllContacts.AutoSize = True
        Me.radAllContacts.Location = New System.Drawing.Point(76, 113)
        Me.radAllContacts.Name = "radAllContacts"
        Me.radAllContacts.Size = New System.Drawing.Size(141, 21)
        Me.radAllContacts.TabIndex = 3
        Me.radAllContacts.TabStop = True
        Me.radAllContacts.Text = "Entire Search Result"
        Me.radAllContacts.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "What contacts do you want to copy?"
        '
        'radSingleContact
        '
        Me.radSingleContact.AutoSize = True
        Me.radSingleContact.Checked = True
        Me.radSingleContact.Location = New System.Drawing.Point(76, 66)
        Me.radSingleContact.Name = "radSingleContact"
        Me.radSingleContact.Size = New System.Drawing.Size(153, 21)
        Me.radSingleContact.TabIndex = 0
        Me.radSingleContact.TabStop = True
        Me.radSingleContact.Text = "Selected Contact Only"
        Me.radSingleContact.UseVisualStyleBackColor = True
        '
        'pageSettings
        '
        Me.pageSettings.Controls.Add(Me.Frame1)
        Me.pageSettings.Controls.Add(Me.cboWeb)
        Me.pageSettings.Controls.Add(Me.Label1)
        Me.pageSettings.Controls.Add(Me.cboEmail)
        Me.pageSettings.Controls.Add(Me.cboNameFormat)
        Me.pageSettings.Controls.Add(Me.cboPhone)
        Me.pageSettings.Controls.Add(Me.chkDate)
        Me.pageSettings.Controls.Add(Me.chkAddressType)
        Me.pageSettings.Controls.Add(Me.cboAddress)
        Me.pageSettings.Location = New System.Drawing.Point(4, 26)
        Me.pageSettings.Name = "pageSettings"
        Me.pageSettings.Size = New System.Drawing.Size(409, 376)
        Me.pageSettings.TabIndex = 2
        Me.pageSettings.Text = "Settings"
        Me.pageSettings.UseVisualStyleBackColor = True
        '
        'frmCopyToClipboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(519, 423)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(85, 42)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(525, 462)
        Me.Name = "frmCopyToClipboard"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy to Clipboard"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.pageContact.ResumeLayout(False)
        Me.pageContact.PerformLayout()
        Me.pageSettings.ResumeLayout(False)
        Me.pageSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents chkFolders As System.Windows.Forms.CheckBox
    Private WithEvents chkPrivateNotes As System.Windows.Forms.CheckBox
    Private WithEvents chkPublicNotes As System.Windows.Forms.CheckBox
    Private WithEvents chkCats As System.Windows.Forms.CheckBox
    Private WithEvents chkCustom As System.Windows.Forms.CheckBox
    Private WithEvents Frame1 As System.Windows.Forms.GroupBox
    Private WithEvents cboWeb As System.Windows.Forms.ComboBox
    Private WithEvents cboEmail As System.Windows.Forms.ComboBox
    Private WithEvents cboPhone As System.Windows.Forms.ComboBox
    Private WithEvents chkAddressType As System.Windows.Forms.CheckBox
    Private WithEvents cboAddress As System.Windows.Forms.ComboBox
    Private WithEvents chkDate As System.Windows.Forms.CheckBox
    Private WithEvents cboNameFormat As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents pageSettings As System.Windows.Forms.TabPage
    Friend WithEvents pageContact As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radSingleContact As System.Windows.Forms.RadioButton
    Friend WithEvents radAllContacts As System.Windows.Forms.RadioButton
End Class
End Namespace
