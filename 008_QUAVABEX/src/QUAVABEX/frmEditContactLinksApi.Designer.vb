Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditContactLinksApi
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
        Me.cmdCreateNew = New System.Windows.Forms.Button()
        Me.cmdEditContact = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.rbGrid1 = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdCreateNew
        '
        Me.cmdCreateNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreateNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreateNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreateNew.Location = New System.Drawing.Point(724, 79)
        Me.cmdCreateNew.Name = "cmdCreateNew"
        Me.cmdCreateNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreateNew.Size = New System.Drawing.Size(89, 33)
        Me.cmdCreateNew.TabIndex = 2
        Me.cmdCreateNew.Text = "Add &New"
        Me.cmdCreateNew.UseVisualStyleBackColor = True
        '
        'cmdEditContact
        '
        Me.cmdEditContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditContact.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditContact.Location = New System.Drawing.Point(723, 290)
        Me.cmdEditContact.Name = "cmdEditContact"
        Me.cmdEditContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditContact.Size = New System.Drawing.Size(89, 58)
        Me.cmdEditContact.TabIndex = 10
        Me.cmdEditContact.Text = "Close and Edit Contact"
        Me.cmdEditContact.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(724, 16)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 33)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMessage.Location = New System.Drawing.Point(16, 34)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(693, 41)
        Me.lblMessage.TabIndex = 5
        Me.lblMessage.Text = "These are direct links to other contacts in OA."
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeading.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeading.Size = New System.Drawing.Size(96, 20)
        Me.lblHeading.TabIndex = 4
        Me.lblHeading.Text = "Contact Links"
        Me.lblHeading.UseMnemonic = False
        '
        'rbGrid1
        '
        Me.rbGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbGrid1.FullRowSelect = True
        Me.rbGrid1.HideSelection = False
        Me.rbGrid1.Location = New System.Drawing.Point(8, 77)
        Me.rbGrid1.MinimumSize = New System.Drawing.Size(393, 320)
        Me.rbGrid1.MultiSelect = False
        Me.rbGrid1.Name = "rbGrid1"
        Me.rbGrid1.Size = New System.Drawing.Size(701, 409)
        Me.rbGrid1.SortingEnabled = True
        Me.rbGrid1.TabIndex = 0
        Me.rbGrid1.UseCompatibleStateImageBehavior = False
        Me.rbGrid1.View = System.Windows.Forms.View.Details
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(724, 125)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(89, 33)
        Me.cmdDelete.TabIndex = 3
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'frmEditContactLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(824, 495)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.rbGrid1)
        Me.Controls.Add(Me.cmdCreateNew)
        Me.Controls.Add(Me.cmdEditContact)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblHeading)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmEditContactLinks"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contact Links"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdCreateNew As System.Windows.Forms.Button
    Private WithEvents cmdEditContact As System.Windows.Forms.Button
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents lblMessage As System.Windows.Forms.Label
    Private WithEvents lblHeading As System.Windows.Forms.Label
    Private WithEvents cmdDelete As System.Windows.Forms.Button
    Private WithEvents rbGrid1 As CYVEVEXControls.cyvevexListView
End Class
End Namespace
