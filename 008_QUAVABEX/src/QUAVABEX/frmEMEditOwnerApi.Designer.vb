Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMEditOwnerApi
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
        lstUsers = New ListBox()
        btnOK = New Button()
        btnCancel = New Button()
        chkDisabled = New CheckBox()
        Label1 = New Label()
        Panel1 = New Panel()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' lstUsers
        ' 
        lstUsers.Dock = DockStyle.Fill
        lstUsers.FormattingEnabled = True
        lstUsers.ItemHeight = 17
        lstUsers.Location = New Point(0, 0)
        lstUsers.Name = "lstUsers"
        lstUsers.Size = New Size(312, 191)
        lstUsers.Sorted = True
        lstUsers.TabIndex = 1
        ' 
        ' btnOK
        ' 
        btnOK.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnOK.Location = New Point(330, 10)
        btnOK.Name = "btnOK"
        btnOK.Size = New Size(79, 33)
        btnOK.TabIndex = 2
        btnOK.Text = "OK"
        btnOK.UseVisualStyleBackColor = True
        ' 
        ' btnCancel
        ' 
        btnCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.Location = New Point(330, 49)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New Size(79, 33)
        btnCancel.TabIndex = 3
        btnCancel.Text = "Cancel"
        btnCancel.UseVisualStyleBackColor = True
        ' 
        ' chkDisabled
        ' 
        chkDisabled.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        chkDisabled.AutoSize = True
        chkDisabled.Location = New Point(102, 304)
        chkDisabled.Name = "chkDisabled"
        chkDisabled.Size = New Size(113, 21)
        chkDisabled.TabIndex = 4
        chkDisabled.Text = "Show Disabled"
        chkDisabled.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Label1.Location = New Point(8, 7)
        Label1.Name = "Label1"
        Label1.Size = New Size(316, 75)
        Label1.TabIndex = 5
        Label1.Text = "Changing the owner may affect your ability to have access to this item. Make sure you still have sufficient user rights to access the item before saving."
        ' 
        ' Panel1
        ' 
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel1.Controls.Add(lstUsers)
        Panel1.Location = New Point(12, 96)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(312, 191)
        Panel1.TabIndex = 6
        ' 
        ' frmEMEditOwnerApi
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        CancelButton = btnCancel
        ClientSize = New Size(414, 335)
        Controls.Add(Panel1)
        Controls.Add(Label1)
        Controls.Add(chkDisabled)
        Controls.Add(btnCancel)
        Controls.Add(btnOK)
        Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Margin = New Padding(3, 4, 3, 4)
        MaximizeBox = False
        MinimizeBox = False
        MinimumSize = New Size(380, 323)
        Name = "frmEMEditOwnerApi"
        StartPosition = FormStartPosition.CenterParent
        Text = "Select Owner"
        Panel1.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Private WithEvents lstUsers As ListBox
    Private WithEvents btnOK As Button
    Private WithEvents btnCancel As Button
    Private WithEvents chkDisabled As CheckBox
    Private WithEvents Label1 As Label
    Private WithEvents Panel1 As Panel
End Class
End Namespace
