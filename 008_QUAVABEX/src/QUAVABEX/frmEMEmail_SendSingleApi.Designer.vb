Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMEmail_SendSingleApi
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
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSendTo = New System.Windows.Forms.Label()
        Me.txtSendTo = New System.Windows.Forms.TextBox()
        Me.lblDocName = New System.Windows.Forms.Label()
        Me.txtDocName = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblWebsites = New System.Windows.Forms.Label()
        Me.cboWebsites = New System.Windows.Forms.ComboBox()
        Me.lblVerifiedEmails = New System.Windows.Forms.Label()
        Me.cboVerifiedEmails = New System.Windows.Forms.ComboBox()
        Me.RbWebBrowser1 = New QUAVABEX.rbWebBrowser()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(697, 11)
        Me.btnSend.Size = New System.Drawing.Size(79, 34)
        Me.btnSend.TabIndex = 5
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        Me.btnSend.Name = "btnSend"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(697, 54)
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'lblSendTo
        '
        Me.lblSendTo.AutoSize = True
        Me.lblSendTo.Location = New System.Drawing.Point(12, 15)
        Me.lblSendTo.Text = "To"
        Me.lblSendTo.Name = "lblSendTo"
        '
        'txtSendTo
        '
        Me.txtSendTo.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSendTo.Location = New System.Drawing.Point(100, 12)
        Me.txtSendTo.Size = New System.Drawing.Size(585, 25)
        Me.txtSendTo.TabIndex = 3
        Me.txtSendTo.ReadOnly = True
        Me.txtSendTo.Name = "txtSendTo"
        '
        'lblDocName
        '
        Me.lblDocName.AutoSize = True
        Me.lblDocName.Location = New System.Drawing.Point(12, 47)
        Me.lblDocName.Text = "Document"
        Me.lblDocName.Name = "lblDocName"
        '
        'txtDocName
        '
        Me.txtDocName.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDocName.Location = New System.Drawing.Point(100, 44)
        Me.txtDocName.Size = New System.Drawing.Size(585, 25)
        Me.txtDocName.TabIndex = 5
        Me.txtDocName.ReadOnly = True
        Me.txtDocName.Name = "txtDocName"
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(12, 79)
        Me.lblSubject.Text = "Subject"
        Me.lblSubject.Name = "lblSubject"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(100, 76)
        Me.txtSubject.Size = New System.Drawing.Size(585, 25)
        Me.txtSubject.TabIndex = 7
        Me.txtSubject.ReadOnly = True
        Me.txtSubject.Name = "txtSubject"
        '
        'lblWebsites
        '
        Me.lblWebsites.AutoSize = True
        Me.lblWebsites.Location = New System.Drawing.Point(12, 111)
        Me.lblWebsites.Text = "Website"
        Me.lblWebsites.Name = "lblWebsites"
        '
        'cboWebsites
        '
        Me.cboWebsites.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboWebsites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebsites.FormattingEnabled = True
        Me.cboWebsites.Location = New System.Drawing.Point(100, 108)
        Me.cboWebsites.Size = New System.Drawing.Size(585, 25)
        Me.cboWebsites.TabIndex = 9
        Me.cboWebsites.Name = "cboWebsites"
        '
        'lblVerifiedEmails
        '
        Me.lblVerifiedEmails.AutoSize = True
        Me.lblVerifiedEmails.Location = New System.Drawing.Point(12, 143)
        Me.lblVerifiedEmails.Text = "From"
        Me.lblVerifiedEmails.Name = "lblVerifiedEmails"
        '
        'cboVerifiedEmails
        '
        Me.cboVerifiedEmails.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboVerifiedEmails.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerifiedEmails.FormattingEnabled = True
        Me.cboVerifiedEmails.Location = New System.Drawing.Point(100, 140)
        Me.cboVerifiedEmails.Size = New System.Drawing.Size(585, 25)
        Me.cboVerifiedEmails.TabIndex = 11
        Me.cboVerifiedEmails.Name = "cboVerifiedEmails"
        '
        'RbWebBrowser1
        '
        Me.RbWebBrowser1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RbWebBrowser1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RbWebBrowser1.Location = New System.Drawing.Point(12, 176)
        Me.RbWebBrowser1.Size = New System.Drawing.Size(760, 372)
        Me.RbWebBrowser1.TabIndex = 7
        Me.RbWebBrowser1.Name = "RbWebBrowser1"
        '
        'frmEMEmail_SendSingleApi
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(784, 560)
        Me.Controls.Add(Me.RbWebBrowser1)
        Me.Controls.Add(Me.cboVerifiedEmails)
        Me.Controls.Add(Me.lblVerifiedEmails)
        Me.Controls.Add(Me.cboWebsites)
        Me.Controls.Add(Me.lblWebsites)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.txtDocName)
        Me.Controls.Add(Me.lblDocName)
        Me.Controls.Add(Me.txtSendTo)
        Me.Controls.Add(Me.lblSendTo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSend)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 450)
        Me.Name = "frmEMEmail_SendSingleApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Email"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnSend As Button
    Private WithEvents btnCancel As Button
    Private WithEvents lblSendTo As Label
    Private WithEvents txtSendTo As TextBox
    Private WithEvents lblDocName As Label
    Private WithEvents txtDocName As TextBox
    Private WithEvents lblSubject As Label
    Private WithEvents txtSubject As TextBox
    Private WithEvents lblWebsites As Label
    Private WithEvents cboWebsites As ComboBox
    Private WithEvents lblVerifiedEmails As Label
    Private WithEvents cboVerifiedEmails As ComboBox
    Private WithEvents RbWebBrowser1 As QUAVABEX.rbWebBrowser
End Class
End Namespace
