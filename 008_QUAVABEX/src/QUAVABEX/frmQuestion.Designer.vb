Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuestion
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
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.cmdChoice1 = New System.Windows.Forms.Button()
        Me.cmdChoice2 = New System.Windows.Forms.Button()
        Me.cmdChoice3 = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblQuestion
        '
        Me.lblQuestion.BackColor = System.Drawing.Color.Transparent
        Me.lblQuestion.Location = New System.Drawing.Point(12, 12)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(260, 140)
        Me.lblQuestion.TabIndex = 0
        Me.lblQuestion.UseMnemonic = False
        '
        'cmdChoice1
        '
        Me.cmdChoice1.Location = New System.Drawing.Point(284, 8)
        Me.cmdChoice1.Name = "cmdChoice1"
        Me.cmdChoice1.Size = New System.Drawing.Size(185, 33)
        Me.cmdChoice1.TabIndex = 1
        Me.cmdChoice1.UseVisualStyleBackColor = True
        '
        'cmdChoice2
        '
        Me.cmdChoice2.Location = New System.Drawing.Point(284, 47)
        Me.cmdChoice2.Name = "cmdChoice2"
        Me.cmdChoice2.Size = New System.Drawing.Size(185, 33)
        Me.cmdChoice2.TabIndex = 2
        Me.cmdChoice2.UseVisualStyleBackColor = True
        '
        'cmdChoice3
        '
        Me.cmdChoice3.Location = New System.Drawing.Point(284, 86)
        Me.cmdChoice3.Name = "cmdChoice3"
        Me.cmdChoice3.Size = New System.Drawing.Size(185, 33)
        Me.cmdChoice3.TabIndex = 3
        Me.cmdChoice3.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(284, 125)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(185, 33)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmQuestion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(481, 168)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.cmdChoice1)
        Me.Controls.Add(Me.cmdChoice2)
        Me.Controls.Add(Me.cmdChoice3)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuestion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Question"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblQuestion As System.Windows.Forms.Label
    Private WithEvents cmdChoice1 As System.Windows.Forms.Button
    Private WithEvents cmdChoice2 As System.Windows.Forms.Button
    Private WithEvents cmdChoice3 As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
End Class
End Namespace
