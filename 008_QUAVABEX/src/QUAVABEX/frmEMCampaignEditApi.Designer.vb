Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMCampaignEditApi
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
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageName = New System.Windows.Forms.TabPage()
        Me.TabPageEmail = New System.Windows.Forms.TabPage()
        Me.TabPageExpire = New System.Windows.Forms.TabPage()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblGoal = New System.Windows.Forms.Label()
        Me.txtGoal = New System.Windows.Forms.TextBox()
        Me.lblNextAction = New System.Windows.Forms.Label()
        Me.txtNextAction = New System.Windows.Forms.TextBox()
        Me.chkClosed = New System.Windows.Forms.CheckBox()
        Me.lblEmailDoc = New System.Windows.Forms.Label()
        Me.lblEmailDocValue = New System.Windows.Forms.Label()
        Me.btnSelectDoc = New System.Windows.Forms.Button()
        Me.lblVerifiedEmail = New System.Windows.Forms.Label()
        Me.cboVerifiedEmail = New System.Windows.Forms.ComboBox()
        Me.lblWebsite = New System.Windows.Forms.Label()
        Me.cboWebsite = New System.Windows.Forms.ComboBox()
        Me.lblContactNameFormat = New System.Windows.Forms.Label()
        Me.cboContactNameFormat = New System.Windows.Forms.ComboBox()
        Me.lblExpireDays = New System.Windows.Forms.Label()
        Me.nudExpireDays = New System.Windows.Forms.NumericUpDown()
        Me.chkExpireDate = New System.Windows.Forms.CheckBox()
        Me.dtpExpireDate = New System.Windows.Forms.DateTimePicker()
        Me.TabControl1.SuspendLayout()
        Me.TabPageName.SuspendLayout()
        Me.TabPageEmail.SuspendLayout()
        Me.TabPageExpire.SuspendLayout()
        CType(Me.nudExpireDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(447, 11)
        Me.btnSave.Size = New System.Drawing.Size(79, 34)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Name = "btnSave"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(447, 54)
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 406)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Controls.Add(Me.TabPageName)
        Me.TabControl1.Controls.Add(Me.TabPageEmail)
        Me.TabControl1.Controls.Add(Me.TabPageExpire)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPageName
        '
        Me.TabPageName.Location = New System.Drawing.Point(4, 26)
        Me.TabPageName.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageName.Size = New System.Drawing.Size(423, 376)
        Me.TabPageName.TabIndex = 0
        Me.TabPageName.Text = "Name"
        Me.TabPageName.UseVisualStyleBackColor = True
        Me.TabPageName.Controls.Add(Me.lblName)
        Me.TabPageName.Controls.Add(Me.txtName)
        Me.TabPageName.Controls.Add(Me.lblDescription)
        Me.TabPageName.Controls.Add(Me.txtDescription)
        Me.TabPageName.Controls.Add(Me.lblGoal)
        Me.TabPageName.Controls.Add(Me.txtGoal)
        Me.TabPageName.Controls.Add(Me.lblNextAction)
        Me.TabPageName.Controls.Add(Me.txtNextAction)
        Me.TabPageName.Controls.Add(Me.chkClosed)
        Me.TabPageName.Name = "TabPageName"
        '
        'TabPageEmail
        '
        Me.TabPageEmail.Location = New System.Drawing.Point(4, 26)
        Me.TabPageEmail.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEmail.Size = New System.Drawing.Size(423, 376)
        Me.TabPageEmail.TabIndex = 1
        Me.TabPageEmail.Text = "Email"
        Me.TabPageEmail.UseVisualStyleBackColor = True
        Me.TabPageEmail.Controls.Add(Me.lblEmailDoc)
        Me.TabPageEmail.Controls.Add(Me.lblEmailDocValue)
        Me.TabPageEmail.Controls.Add(Me.btnSelectDoc)
        Me.TabPageEmail.Controls.Add(Me.lblVerifiedEmail)
        Me.TabPageEmail.Controls.Add(Me.cboVerifiedEmail)
        Me.TabPageEmail.Controls.Add(Me.lblWebsite)
        Me.TabPageEmail.Controls.Add(Me.cboWebsite)
        Me.TabPageEmail.Controls.Add(Me.lblContactNameFormat)
        Me.TabPageEmail.Controls.Add(Me.cboContactNameFormat)
        Me.TabPageEmail.Name = "TabPageEmail"
        '
        'TabPageExpire
        '
        Me.TabPageExpire.Location = New System.Drawing.Point(4, 26)
        Me.TabPageExpire.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageExpire.Size = New System.Drawing.Size(423, 376)
        Me.TabPageExpire.TabIndex = 2
        Me.TabPageExpire.Text = "Expire"
        Me.TabPageExpire.UseVisualStyleBackColor = True
        Me.TabPageExpire.Controls.Add(Me.lblExpireDays)
        Me.TabPageExpire.Controls.Add(Me.nudExpireDays)
        Me.TabPageExpire.Controls.Add(Me.chkExpireDate)
        Me.TabPageExpire.Controls.Add(Me.dtpExpireDate)
        Me.TabPageExpire.Name = "TabPageExpire"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(8, 10)
        Me.lblName.Text = "Name (required)"
        Me.lblName.Name = "lblName"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(8, 30)
        Me.txtName.Size = New System.Drawing.Size(404, 25)
        Me.txtName.TabIndex = 6
        Me.txtName.Name = "txtName"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(8, 66)
        Me.lblDescription.Text = "Description"
        Me.lblDescription.Name = "lblDescription"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(8, 86)
        Me.txtDescription.Size = New System.Drawing.Size(404, 25)
        Me.txtDescription.TabIndex = 8
        Me.txtDescription.Name = "txtDescription"
        '
        'lblGoal
        '
        Me.lblGoal.AutoSize = True
        Me.lblGoal.Location = New System.Drawing.Point(8, 122)
        Me.lblGoal.Text = "Goal"
        Me.lblGoal.Name = "lblGoal"
        '
        'txtGoal
        '
        Me.txtGoal.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtGoal.Location = New System.Drawing.Point(8, 142)
        Me.txtGoal.Size = New System.Drawing.Size(404, 25)
        Me.txtGoal.TabIndex = 10
        Me.txtGoal.Name = "txtGoal"
        '
        'lblNextAction
        '
        Me.lblNextAction.AutoSize = True
        Me.lblNextAction.Location = New System.Drawing.Point(8, 178)
        Me.lblNextAction.Text = "Next Action"
        Me.lblNextAction.Name = "lblNextAction"
        '
        'txtNextAction
        '
        Me.txtNextAction.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNextAction.Location = New System.Drawing.Point(8, 198)
        Me.txtNextAction.Size = New System.Drawing.Size(404, 25)
        Me.txtNextAction.TabIndex = 12
        Me.txtNextAction.Name = "txtNextAction"
        '
        'chkClosed
        '
        Me.chkClosed.AutoSize = True
        Me.chkClosed.Location = New System.Drawing.Point(10, 238)
        Me.chkClosed.TabIndex = 14
        Me.chkClosed.Text = "This campaign is closed"
        Me.chkClosed.UseVisualStyleBackColor = True
        Me.chkClosed.Name = "chkClosed"
        '
        'lblEmailDoc
        '
        Me.lblEmailDoc.AutoSize = True
        Me.lblEmailDoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailDoc.Location = New System.Drawing.Point(8, 10)
        Me.lblEmailDoc.Text = "Email Document"
        Me.lblEmailDoc.Name = "lblEmailDoc"
        '
        'lblEmailDocValue
        '
        Me.lblEmailDocValue.Location = New System.Drawing.Point(8, 34)
        Me.lblEmailDocValue.Size = New System.Drawing.Size(310, 17)
        Me.lblEmailDocValue.AutoEllipsis = True
        Me.lblEmailDocValue.Text = ""
        Me.lblEmailDocValue.Name = "lblEmailDocValue"
        '
        'btnSelectDoc
        '
        Me.btnSelectDoc.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnSelectDoc.Location = New System.Drawing.Point(333, 26)
        Me.btnSelectDoc.Size = New System.Drawing.Size(79, 30)
        Me.btnSelectDoc.TabIndex = 1
        Me.btnSelectDoc.Text = "Select..."
        Me.btnSelectDoc.UseVisualStyleBackColor = True
        Me.btnSelectDoc.Name = "btnSelectDoc"
        '
        'lblVerifiedEmail
        '
        Me.lblVerifiedEmail.AutoSize = True
        Me.lblVerifiedEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerifiedEmail.Location = New System.Drawing.Point(8, 76)
        Me.lblVerifiedEmail.Text = "Send From (Verified Email)"
        Me.lblVerifiedEmail.Name = "lblVerifiedEmail"
        '
        'cboVerifiedEmail
        '
        Me.cboVerifiedEmail.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboVerifiedEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerifiedEmail.FormattingEnabled = True
        Me.cboVerifiedEmail.Location = New System.Drawing.Point(8, 98)
        Me.cboVerifiedEmail.Size = New System.Drawing.Size(404, 25)
        Me.cboVerifiedEmail.TabIndex = 2
        Me.cboVerifiedEmail.Name = "cboVerifiedEmail"
        '
        'lblWebsite
        '
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.Location = New System.Drawing.Point(8, 140)
        Me.lblWebsite.Text = "Marketing Website"
        Me.lblWebsite.Name = "lblWebsite"
        '
        'cboWebsite
        '
        Me.cboWebsite.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboWebsite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebsite.FormattingEnabled = True
        Me.cboWebsite.Location = New System.Drawing.Point(8, 162)
        Me.cboWebsite.Size = New System.Drawing.Size(404, 25)
        Me.cboWebsite.TabIndex = 3
        Me.cboWebsite.Name = "cboWebsite"
        '
        'lblContactNameFormat
        '
        Me.lblContactNameFormat.AutoSize = True
        Me.lblContactNameFormat.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactNameFormat.Location = New System.Drawing.Point(8, 204)
        Me.lblContactNameFormat.Text = "Contact Name Format"
        Me.lblContactNameFormat.Name = "lblContactNameFormat"
        '
        'cboContactNameFormat
        '
        Me.cboContactNameFormat.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboContactNameFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactNameFormat.FormattingEnabled = True
        Me.cboContactNameFormat.Location = New System.Drawing.Point(8, 226)
        Me.cboContactNameFormat.Size = New System.Drawing.Size(404, 25)
        Me.cboContactNameFormat.TabIndex = 4
        Me.cboContactNameFormat.Name = "cboContactNameFormat"
        '
        'lblExpireDays
        '
        Me.lblExpireDays.AutoSize = True
        Me.lblExpireDays.Location = New System.Drawing.Point(8, 12)
        Me.lblExpireDays.Text = "Days until a sent email expires (0 = never)"
        Me.lblExpireDays.Name = "lblExpireDays"
        '
        'nudExpireDays
        '
        Me.nudExpireDays.Location = New System.Drawing.Point(8, 36)
        Me.nudExpireDays.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudExpireDays.Size = New System.Drawing.Size(100, 25)
        Me.nudExpireDays.TabIndex = 1
        Me.nudExpireDays.Name = "nudExpireDays"
        '
        'chkExpireDate
        '
        Me.chkExpireDate.AutoSize = True
        Me.chkExpireDate.Location = New System.Drawing.Point(10, 80)
        Me.chkExpireDate.TabIndex = 2
        Me.chkExpireDate.Text = "Expire all sent emails on"
        Me.chkExpireDate.UseVisualStyleBackColor = True
        Me.chkExpireDate.Name = "chkExpireDate"
        '
        'dtpExpireDate
        '
        Me.dtpExpireDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpExpireDate.Location = New System.Drawing.Point(8, 108)
        Me.dtpExpireDate.Size = New System.Drawing.Size(150, 25)
        Me.dtpExpireDate.TabIndex = 3
        Me.dtpExpireDate.Name = "dtpExpireDate"
        '
        'frmEMCampaignEditApi
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 422)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 461)
        Me.Name = "frmEMCampaignEditApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Marketing Campaign Editor"
        CType(Me.nudExpireDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageName.ResumeLayout(False)
        Me.TabPageName.PerformLayout()
        Me.TabPageEmail.ResumeLayout(False)
        Me.TabPageEmail.PerformLayout()
        Me.TabPageExpire.ResumeLayout(False)
        Me.TabPageExpire.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnSave As Button
    Private WithEvents btnCancel As Button
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPageName As TabPage
    Private WithEvents TabPageEmail As TabPage
    Private WithEvents TabPageExpire As TabPage
    Private WithEvents lblName As Label
    Private WithEvents txtName As TextBox
    Private WithEvents lblDescription As Label
    Private WithEvents txtDescription As TextBox
    Private WithEvents lblGoal As Label
    Private WithEvents txtGoal As TextBox
    Private WithEvents lblNextAction As Label
    Private WithEvents txtNextAction As TextBox
    Private WithEvents chkClosed As CheckBox
    Private WithEvents lblEmailDoc As Label
    Private WithEvents lblEmailDocValue As Label
    Private WithEvents btnSelectDoc As Button
    Private WithEvents lblVerifiedEmail As Label
    Private WithEvents cboVerifiedEmail As ComboBox
    Private WithEvents lblWebsite As Label
    Private WithEvents cboWebsite As ComboBox
    Private WithEvents lblContactNameFormat As Label
    Private WithEvents cboContactNameFormat As ComboBox
    Private WithEvents lblExpireDays As Label
    Private WithEvents nudExpireDays As NumericUpDown
    Private WithEvents chkExpireDate As CheckBox
    Private WithEvents dtpExpireDate As DateTimePicker
End Class
End Namespace
