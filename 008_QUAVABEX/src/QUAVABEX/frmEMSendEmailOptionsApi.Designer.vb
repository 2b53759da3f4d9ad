Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMSendEmailOptionsApi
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.chkConfirmSend = New System.Windows.Forms.CheckBox()
        Me.chkPromptSent = New System.Windows.Forms.CheckBox()
        Me.lblExpireDays = New System.Windows.Forms.Label()
        Me.nudExpireDays = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudExpireDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(377, 11)
        Me.btnOK.Size = New System.Drawing.Size(79, 34)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(377, 54)
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 14)
        Me.lblTitle.Text = "Sending a single email"
        Me.lblTitle.Name = "lblTitle"
        '
        'chkConfirmSend
        '
        Me.chkConfirmSend.AutoSize = True
        Me.chkConfirmSend.Location = New System.Drawing.Point(15, 44)
        Me.chkConfirmSend.TabIndex = 1
        Me.chkConfirmSend.Text = "Ask me to confirm before an email is sent"
        Me.chkConfirmSend.UseVisualStyleBackColor = True
        Me.chkConfirmSend.Name = "chkConfirmSend"
        '
        'chkPromptSent
        '
        Me.chkPromptSent.AutoSize = True
        Me.chkPromptSent.Location = New System.Drawing.Point(15, 74)
        Me.chkPromptSent.TabIndex = 2
        Me.chkPromptSent.Text = "Tell me when the email has been sent"
        Me.chkPromptSent.UseVisualStyleBackColor = True
        Me.chkPromptSent.Name = "chkPromptSent"
        '
        'lblExpireDays
        '
        Me.lblExpireDays.AutoSize = True
        Me.lblExpireDays.Location = New System.Drawing.Point(12, 112)
        Me.lblExpireDays.Text = "Days until a sent email expires (0 = never)"
        Me.lblExpireDays.Name = "lblExpireDays"
        '
        'nudExpireDays
        '
        Me.nudExpireDays.Location = New System.Drawing.Point(15, 136)
        Me.nudExpireDays.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudExpireDays.Size = New System.Drawing.Size(100, 25)
        Me.nudExpireDays.TabIndex = 3
        Me.nudExpireDays.Name = "nudExpireDays"
        '
        'frmEMSendEmailOptionsApi
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(464, 180)
        Me.Controls.Add(Me.nudExpireDays)
        Me.Controls.Add(Me.lblExpireDays)
        Me.Controls.Add(Me.chkPromptSent)
        Me.Controls.Add(Me.chkConfirmSend)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.Name = "frmEMSendEmailOptionsApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Email Options"
        CType(Me.nudExpireDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnOK As Button
    Private WithEvents btnCancel As Button
    Private WithEvents lblTitle As Label
    Private WithEvents chkConfirmSend As CheckBox
    Private WithEvents chkPromptSent As CheckBox
    Private WithEvents lblExpireDays As Label
    Private WithEvents nudExpireDays As NumericUpDown
End Class
End Namespace
