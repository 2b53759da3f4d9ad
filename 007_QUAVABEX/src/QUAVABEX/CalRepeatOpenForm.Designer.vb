Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalRepeatOpenForm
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.cmdEditEndDate = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdUndoRepeat = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 2)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(316, 38)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "This appointment repeats. What would you like to do?"
        '
        'cmdEditEndDate
        '
        Me.cmdEditEndDate.Location = New System.Drawing.Point(12, 40)
        Me.cmdEditEndDate.Name = "cmdEditEndDate"
        Me.cmdEditEndDate.Size = New System.Drawing.Size(316, 30)
        Me.cmdEditEndDate.TabIndex = 1
        Me.cmdEditEndDate.Text = "Change the &End of the Repeats"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(12, 76)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(316, 30)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.Text = "&Delete All the Repeats"
        '
        'cmdUndoRepeat
        '
        Me.cmdUndoRepeat.Location = New System.Drawing.Point(12, 112)
        Me.cmdUndoRepeat.Name = "cmdUndoRepeat"
        Me.cmdUndoRepeat.Size = New System.Drawing.Size(316, 30)
        Me.cmdUndoRepeat.TabIndex = 3
        Me.cmdUndoRepeat.Text = "&Undo the Repeat (keep this one)"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(244, 152)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 30)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'CalRepeatOpenForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(340, 190)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.cmdEditEndDate)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdUndoRepeat)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalRepeatOpenForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Repeating Appointment"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cmdEditEndDate As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdUndoRepeat As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
End Namespace
