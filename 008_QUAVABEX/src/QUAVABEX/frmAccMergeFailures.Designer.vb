Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccMergeFailures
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
        cmdCancel = New System.Windows.Forms.Button()
        cmdCont = New System.Windows.Forms.Button()
        txtMsg = New System.Windows.Forms.TextBox()
        Label1 = New System.Windows.Forms.Label()
        Panel1 = New System.Windows.Forms.Panel()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' cmdCancel
        ' 
        cmdCancel.BackColor = System.Drawing.SystemColors.Control
        cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        cmdCancel.Location = New System.Drawing.Point(106, 424)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdCancel.Size = New System.Drawing.Size(315, 33)
        cmdCancel.TabIndex = 2
        cmdCancel.Text = "Cancel Document Creation"
        cmdCancel.UseVisualStyleBackColor = True
        ' 
        ' cmdCont
        ' 
        cmdCont.BackColor = System.Drawing.SystemColors.Control
        cmdCont.Cursor = System.Windows.Forms.Cursors.Default
        cmdCont.ForeColor = System.Drawing.SystemColors.ControlText
        cmdCont.Location = New System.Drawing.Point(106, 384)
        cmdCont.Name = "cmdCont"
        cmdCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdCont.Size = New System.Drawing.Size(315, 33)
        cmdCont.TabIndex = 1
        cmdCont.Text = "&Create Documents for the Other Contacts"
        cmdCont.UseVisualStyleBackColor = True
        ' 
        ' txtMsg
        ' 
        txtMsg.AcceptsReturn = True
        txtMsg.BackColor = System.Drawing.SystemColors.Window
        txtMsg.Cursor = System.Windows.Forms.Cursors.IBeam
        txtMsg.Dock = System.Windows.Forms.DockStyle.Fill
        txtMsg.ForeColor = System.Drawing.SystemColors.WindowText
        txtMsg.Location = New System.Drawing.Point(0, 0)
        txtMsg.MaxLength = 0
        txtMsg.Multiline = True
        txtMsg.Name = "txtMsg"
        txtMsg.ReadOnly = True
        txtMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        txtMsg.Size = New System.Drawing.Size(513, 337)
        txtMsg.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.SystemColors.Control
        Label1.Cursor = System.Windows.Forms.Cursors.Default
        Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Label1.Location = New System.Drawing.Point(8, 8)
        Label1.Name = "Label1"
        Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label1.Size = New System.Drawing.Size(202, 17)
        Label1.TabIndex = 3
        Label1.Text = "All contacts could not be merged"
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(txtMsg)
        Panel1.Location = New System.Drawing.Point(8, 32)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(513, 337)
        Panel1.TabIndex = 4
        ' 
        ' frmAccMergeFailures
        ' 
        AcceptButton = cmdCont
        AutoScaleDimensions = New System.Drawing.SizeF(96.0F, 96.0F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        BackColor = System.Drawing.SystemColors.Control
        CancelButton = cmdCancel
        ClientSize = New System.Drawing.Size(531, 469)
        Controls.Add(Panel1)
        Controls.Add(cmdCancel)
        Controls.Add(cmdCont)
        Controls.Add(Label1)
        Cursor = System.Windows.Forms.Cursors.Default
        Font = New System.Drawing.Font("Segoe UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        [Location] = New System.Drawing.Point(3, 22)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmAccMergeFailures"
        RightToLeft = System.Windows.Forms.RightToLeft.No
        ShowInTaskbar = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Text = "Contacts Not Merged"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdCont As System.Windows.Forms.Button
    Private WithEvents txtMsg As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
