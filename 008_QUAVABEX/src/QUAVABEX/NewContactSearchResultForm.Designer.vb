Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewContactSearchResultForm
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblNotHere = New System.Windows.Forms.Label()
        Me.btnNewContact = New System.Windows.Forms.Button()
        Me.btnNewCopyContact = New System.Windows.Forms.Button()
        Me.lblHere = New System.Windows.Forms.Label()
        Me.btnEditContact = New System.Windows.Forms.Button()
        Me.btnFindContact = New System.Windows.Forms.Button()
        Me.lstContacts = New System.Windows.Forms.ListBox()
        Me.btnDetails = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lstContacts, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDetails, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 33, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(764, 541)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 8, 3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Existing Contacts"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(8, 0, 6, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(451, 51)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "The contacts below match your input in some way." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you select an existing contact, yo" & _
    "u can add new phone numbers, etc. later."
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblNotHere)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnNewContact)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnNewCopyContact)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblHere)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnEditContact)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnFindContact)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(577, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel1, 4)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(184, 393)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.FlowLayoutPanel1.SetFlowBreak(Me.btnCancel, True)
        Me.btnCancel.Location = New System.Drawing.Point(3, 3)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 91)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(178, 33)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblNotHere
        '
        Me.lblNotHere.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.lblNotHere, True)
        Me.lblNotHere.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotHere.Location = New System.Drawing.Point(3, 127)
        Me.lblNotHere.Name = "lblNotHere"
        Me.lblNotHere.Size = New System.Drawing.Size(167, 20)
        Me.lblNotHere.TabIndex = 3
        Me.lblNotHere.Text = "My Contact is NOT Here"
        '
        'btnNewContact
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.btnNewContact, True)
        Me.btnNewContact.Location = New System.Drawing.Point(3, 150)
        Me.btnNewContact.Name = "btnNewContact"
        Me.btnNewContact.Size = New System.Drawing.Size(178, 33)
        Me.btnNewContact.TabIndex = 1
        Me.btnNewContact.Text = "Create a &New Contact"
        Me.btnNewContact.UseVisualStyleBackColor = True
        '
        'btnNewCopyContact
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.btnNewCopyContact, True)
        Me.btnNewCopyContact.Location = New System.Drawing.Point(3, 189)
        Me.btnNewCopyContact.Margin = New System.Windows.Forms.Padding(3, 3, 3, 28)
        Me.btnNewCopyContact.Name = "btnNewCopyContact"
        Me.btnNewCopyContact.Size = New System.Drawing.Size(178, 78)
        Me.btnNewCopyContact.TabIndex = 2
        Me.btnNewCopyContact.Text = "Create New Contact" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from the &Same company" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as the selected contact"
        Me.btnNewCopyContact.UseVisualStyleBackColor = True
        '
        'lblHere
        '
        Me.lblHere.AutoSize = True
        Me.lblHere.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHere.Location = New System.Drawing.Point(3, 295)
        Me.lblHere.Name = "lblHere"
        Me.lblHere.Size = New System.Drawing.Size(134, 20)
        Me.lblHere.TabIndex = 6
        Me.lblHere.Text = "My Contact is Here"
        '
        'btnEditContact
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.btnEditContact, True)
        Me.btnEditContact.Location = New System.Drawing.Point(3, 318)
        Me.btnEditContact.Name = "btnEditContact"
        Me.btnEditContact.Size = New System.Drawing.Size(178, 33)
        Me.btnEditContact.TabIndex = 3
        Me.btnEditContact.Text = "&Edit the Selected Contact"
        Me.btnEditContact.UseVisualStyleBackColor = True
        '
        'btnFindContact
        '
        Me.FlowLayoutPanel1.SetFlowBreak(Me.btnFindContact, True)
        Me.btnFindContact.Location = New System.Drawing.Point(3, 357)
        Me.btnFindContact.Name = "btnFindContact"
        Me.btnFindContact.Size = New System.Drawing.Size(178, 33)
        Me.btnFindContact.TabIndex = 4
        Me.btnFindContact.Text = "&Find the Selected Contact"
        Me.btnFindContact.UseVisualStyleBackColor = True
        '
        'lstContacts
        '
        Me.lstContacts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstContacts.FormattingEnabled = True
        Me.lstContacts.ItemHeight = 17
        Me.lstContacts.Location = New System.Drawing.Point(11, 133)
        Me.lstContacts.Margin = New System.Windows.Forms.Padding(11, 3, 3, 3)
        Me.lstContacts.Name = "lstContacts"
        Me.lstContacts.Size = New System.Drawing.Size(555, 405)
        Me.lstContacts.TabIndex = 2
        '
        'btnDetails
        '
        Me.btnDetails.AutoSize = True
        Me.btnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnDetails.Location = New System.Drawing.Point(11, 100)
        Me.btnDetails.Margin = New System.Windows.Forms.Padding(11, 3, 3, 3)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(555, 27)
        Me.btnDetails.TabIndex = 3
        Me.btnDetails.Text = "&View Contact Details"
        Me.btnDetails.UseVisualStyleBackColor = True
        '
        'NewContactSearchResultForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(764, 541)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 450)
        Me.Name = "NewContactSearchResultForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Existing Contacts"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnFindContact As System.Windows.Forms.Button
    Friend WithEvents btnNewContact As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lstContacts As System.Windows.Forms.ListBox
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents lblNotHere As System.Windows.Forms.Label
    Friend WithEvents btnEditContact As System.Windows.Forms.Button
    Friend WithEvents btnNewCopyContact As System.Windows.Forms.Button
    Friend WithEvents lblHere As System.Windows.Forms.Label
End Class
End Namespace
