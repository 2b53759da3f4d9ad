Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMWebsiteEditApi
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
        Me.btnBack = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageName = New System.Windows.Forms.TabPage()
        Me.TabPageCompany = New System.Windows.Forms.TabPage()
        Me.TabPageText = New System.Windows.Forms.TabPage()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.txtHeader = New System.Windows.Forms.TextBox()
        Me.lblSubheader1 = New System.Windows.Forms.Label()
        Me.txtSubheader1 = New System.Windows.Forms.TextBox()
        Me.lblSubheader2 = New System.Windows.Forms.Label()
        Me.txtSubheader2 = New System.Windows.Forms.TextBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblWebsiteUrl = New System.Windows.Forms.Label()
        Me.txtWebsiteUrl = New System.Windows.Forms.TextBox()
        Me.lblStreet1 = New System.Windows.Forms.Label()
        Me.txtStreet1 = New System.Windows.Forms.TextBox()
        Me.lblStreet2 = New System.Windows.Forms.Label()
        Me.txtStreet2 = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.lblTimeZone = New System.Windows.Forms.Label()
        Me.cboTimeZone = New System.Windows.Forms.ComboBox()
        Me.lblPrivacyPolicy = New System.Windows.Forms.Label()
        Me.txtPrivacyPolicy = New System.Windows.Forms.TextBox()
        Me.lblAboutUs = New System.Windows.Forms.Label()
        Me.txtAboutUs = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPageName.SuspendLayout()
        Me.TabPageCompany.SuspendLayout()
        Me.TabPageText.SuspendLayout()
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
        'btnBack
        '
        Me.btnBack.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(447, 97)
        Me.btnBack.Size = New System.Drawing.Size(79, 34)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Name = "btnBack"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 406)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Controls.Add(Me.TabPageName)
        Me.TabControl1.Controls.Add(Me.TabPageCompany)
        Me.TabControl1.Controls.Add(Me.TabPageText)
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
        Me.TabPageName.Controls.Add(Me.lblHeader)
        Me.TabPageName.Controls.Add(Me.txtHeader)
        Me.TabPageName.Controls.Add(Me.lblSubheader1)
        Me.TabPageName.Controls.Add(Me.txtSubheader1)
        Me.TabPageName.Controls.Add(Me.lblSubheader2)
        Me.TabPageName.Controls.Add(Me.txtSubheader2)
        Me.TabPageName.Name = "TabPageName"
        '
        'TabPageCompany
        '
        Me.TabPageCompany.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCompany.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCompany.Size = New System.Drawing.Size(423, 376)
        Me.TabPageCompany.TabIndex = 1
        Me.TabPageCompany.Text = "Company"
        Me.TabPageCompany.UseVisualStyleBackColor = True
        Me.TabPageCompany.Controls.Add(Me.lblCompany)
        Me.TabPageCompany.Controls.Add(Me.txtCompany)
        Me.TabPageCompany.Controls.Add(Me.lblWebsiteUrl)
        Me.TabPageCompany.Controls.Add(Me.txtWebsiteUrl)
        Me.TabPageCompany.Controls.Add(Me.lblStreet1)
        Me.TabPageCompany.Controls.Add(Me.txtStreet1)
        Me.TabPageCompany.Controls.Add(Me.lblStreet2)
        Me.TabPageCompany.Controls.Add(Me.txtStreet2)
        Me.TabPageCompany.Controls.Add(Me.lblCity)
        Me.TabPageCompany.Controls.Add(Me.txtCity)
        Me.TabPageCompany.Controls.Add(Me.lblState)
        Me.TabPageCompany.Controls.Add(Me.txtState)
        Me.TabPageCompany.Controls.Add(Me.lblZip)
        Me.TabPageCompany.Controls.Add(Me.txtZip)
        Me.TabPageCompany.Controls.Add(Me.lblCountry)
        Me.TabPageCompany.Controls.Add(Me.txtCountry)
        Me.TabPageCompany.Controls.Add(Me.lblTimeZone)
        Me.TabPageCompany.Controls.Add(Me.cboTimeZone)
        Me.TabPageCompany.Name = "TabPageCompany"
        '
        'TabPageText
        '
        Me.TabPageText.Location = New System.Drawing.Point(4, 26)
        Me.TabPageText.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageText.Size = New System.Drawing.Size(423, 376)
        Me.TabPageText.TabIndex = 2
        Me.TabPageText.Text = "Privacy and About Us"
        Me.TabPageText.UseVisualStyleBackColor = True
        Me.TabPageText.Controls.Add(Me.lblPrivacyPolicy)
        Me.TabPageText.Controls.Add(Me.txtPrivacyPolicy)
        Me.TabPageText.Controls.Add(Me.lblAboutUs)
        Me.TabPageText.Controls.Add(Me.txtAboutUs)
        Me.TabPageText.Name = "TabPageText"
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
        Me.txtName.TabIndex = 7
        Me.txtName.Name = "txtName"
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Location = New System.Drawing.Point(8, 66)
        Me.lblHeader.Text = "Page Header"
        Me.lblHeader.Name = "lblHeader"
        '
        'txtHeader
        '
        Me.txtHeader.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtHeader.Location = New System.Drawing.Point(8, 86)
        Me.txtHeader.Size = New System.Drawing.Size(404, 25)
        Me.txtHeader.TabIndex = 9
        Me.txtHeader.Name = "txtHeader"
        '
        'lblSubheader1
        '
        Me.lblSubheader1.AutoSize = True
        Me.lblSubheader1.Location = New System.Drawing.Point(8, 122)
        Me.lblSubheader1.Text = "Subheader 1"
        Me.lblSubheader1.Name = "lblSubheader1"
        '
        'txtSubheader1
        '
        Me.txtSubheader1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSubheader1.Location = New System.Drawing.Point(8, 142)
        Me.txtSubheader1.Size = New System.Drawing.Size(404, 25)
        Me.txtSubheader1.TabIndex = 11
        Me.txtSubheader1.Name = "txtSubheader1"
        '
        'lblSubheader2
        '
        Me.lblSubheader2.AutoSize = True
        Me.lblSubheader2.Location = New System.Drawing.Point(8, 178)
        Me.lblSubheader2.Text = "Subheader 2"
        Me.lblSubheader2.Name = "lblSubheader2"
        '
        'txtSubheader2
        '
        Me.txtSubheader2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSubheader2.Location = New System.Drawing.Point(8, 198)
        Me.txtSubheader2.Size = New System.Drawing.Size(404, 25)
        Me.txtSubheader2.TabIndex = 13
        Me.txtSubheader2.Name = "txtSubheader2"
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Location = New System.Drawing.Point(8, 8)
        Me.lblCompany.Text = "Company"
        Me.lblCompany.Name = "lblCompany"
        '
        'txtCompany
        '
        Me.txtCompany.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCompany.Location = New System.Drawing.Point(110, 8)
        Me.txtCompany.Size = New System.Drawing.Size(302, 25)
        Me.txtCompany.TabIndex = 15
        Me.txtCompany.Name = "txtCompany"
        '
        'lblWebsiteUrl
        '
        Me.lblWebsiteUrl.AutoSize = True
        Me.lblWebsiteUrl.Location = New System.Drawing.Point(8, 42)
        Me.lblWebsiteUrl.Text = "Company Website"
        Me.lblWebsiteUrl.Name = "lblWebsiteUrl"
        '
        'txtWebsiteUrl
        '
        Me.txtWebsiteUrl.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtWebsiteUrl.Location = New System.Drawing.Point(110, 42)
        Me.txtWebsiteUrl.Size = New System.Drawing.Size(302, 25)
        Me.txtWebsiteUrl.TabIndex = 17
        Me.txtWebsiteUrl.Name = "txtWebsiteUrl"
        '
        'lblStreet1
        '
        Me.lblStreet1.AutoSize = True
        Me.lblStreet1.Location = New System.Drawing.Point(8, 76)
        Me.lblStreet1.Text = "Street"
        Me.lblStreet1.Name = "lblStreet1"
        '
        'txtStreet1
        '
        Me.txtStreet1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtStreet1.Location = New System.Drawing.Point(110, 76)
        Me.txtStreet1.Size = New System.Drawing.Size(302, 25)
        Me.txtStreet1.TabIndex = 19
        Me.txtStreet1.Name = "txtStreet1"
        '
        'lblStreet2
        '
        Me.lblStreet2.AutoSize = True
        Me.lblStreet2.Location = New System.Drawing.Point(8, 110)
        Me.lblStreet2.Text = "Street 2"
        Me.lblStreet2.Name = "lblStreet2"
        '
        'txtStreet2
        '
        Me.txtStreet2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtStreet2.Location = New System.Drawing.Point(110, 110)
        Me.txtStreet2.Size = New System.Drawing.Size(302, 25)
        Me.txtStreet2.TabIndex = 21
        Me.txtStreet2.Name = "txtStreet2"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(8, 144)
        Me.lblCity.Text = "City"
        Me.lblCity.Name = "lblCity"
        '
        'txtCity
        '
        Me.txtCity.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCity.Location = New System.Drawing.Point(110, 144)
        Me.txtCity.Size = New System.Drawing.Size(302, 25)
        Me.txtCity.TabIndex = 23
        Me.txtCity.Name = "txtCity"
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(8, 178)
        Me.lblState.Text = "State"
        Me.lblState.Name = "lblState"
        '
        'txtState
        '
        Me.txtState.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.txtState.Location = New System.Drawing.Point(110, 178)
        Me.txtState.Size = New System.Drawing.Size(90, 25)
        Me.txtState.TabIndex = 25
        Me.txtState.Name = "txtState"
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.Location = New System.Drawing.Point(220, 178)
        Me.lblZip.Text = "Zip"
        Me.lblZip.Name = "lblZip"
        '
        'txtZip
        '
        Me.txtZip.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtZip.Location = New System.Drawing.Point(262, 178)
        Me.txtZip.Size = New System.Drawing.Size(150, 25)
        Me.txtZip.TabIndex = 25
        Me.txtZip.Name = "txtZip"
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Location = New System.Drawing.Point(8, 212)
        Me.lblCountry.Text = "Country"
        Me.lblCountry.Name = "lblCountry"
        '
        'txtCountry
        '
        Me.txtCountry.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCountry.Location = New System.Drawing.Point(110, 212)
        Me.txtCountry.Size = New System.Drawing.Size(302, 25)
        Me.txtCountry.TabIndex = 29
        Me.txtCountry.Name = "txtCountry"
        '
        'lblTimeZone
        '
        Me.lblTimeZone.AutoSize = True
        Me.lblTimeZone.Location = New System.Drawing.Point(8, 246)
        Me.lblTimeZone.Text = "Time Zone"
        Me.lblTimeZone.Name = "lblTimeZone"
        '
        'cboTimeZone
        '
        Me.cboTimeZone.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeZone.FormattingEnabled = True
        Me.cboTimeZone.Location = New System.Drawing.Point(110, 246)
        Me.cboTimeZone.Size = New System.Drawing.Size(302, 25)
        Me.cboTimeZone.TabIndex = 31
        Me.cboTimeZone.Name = "cboTimeZone"
        '
        'lblPrivacyPolicy
        '
        Me.lblPrivacyPolicy.AutoSize = True
        Me.lblPrivacyPolicy.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivacyPolicy.Location = New System.Drawing.Point(8, 8)
        Me.lblPrivacyPolicy.Text = "Privacy Policy"
        Me.lblPrivacyPolicy.Name = "lblPrivacyPolicy"
        '
        'txtPrivacyPolicy
        '
        Me.txtPrivacyPolicy.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtPrivacyPolicy.Location = New System.Drawing.Point(8, 28)
        Me.txtPrivacyPolicy.Multiline = True
        Me.txtPrivacyPolicy.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrivacyPolicy.Size = New System.Drawing.Size(404, 150)
        Me.txtPrivacyPolicy.TabIndex = 1
        Me.txtPrivacyPolicy.Name = "txtPrivacyPolicy"
        '
        'lblAboutUs
        '
        Me.lblAboutUs.AutoSize = True
        Me.lblAboutUs.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutUs.Location = New System.Drawing.Point(8, 186)
        Me.lblAboutUs.Text = "About Us"
        Me.lblAboutUs.Name = "lblAboutUs"
        '
        'txtAboutUs
        '
        Me.txtAboutUs.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAboutUs.Location = New System.Drawing.Point(8, 206)
        Me.txtAboutUs.Multiline = True
        Me.txtAboutUs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAboutUs.Size = New System.Drawing.Size(404, 160)
        Me.txtAboutUs.TabIndex = 2
        Me.txtAboutUs.Name = "txtAboutUs"
        '
        'frmEMWebsiteEditApi
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 422)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 461)
        Me.Name = "frmEMWebsiteEditApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Marketing Website Editor"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageName.ResumeLayout(False)
        Me.TabPageName.PerformLayout()
        Me.TabPageCompany.ResumeLayout(False)
        Me.TabPageCompany.PerformLayout()
        Me.TabPageText.ResumeLayout(False)
        Me.TabPageText.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnSave As Button
    Private WithEvents btnCancel As Button
    Private WithEvents btnBack As Button
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPageName As TabPage
    Private WithEvents TabPageCompany As TabPage
    Private WithEvents TabPageText As TabPage
    Private WithEvents lblName As Label
    Private WithEvents txtName As TextBox
    Private WithEvents lblHeader As Label
    Private WithEvents txtHeader As TextBox
    Private WithEvents lblSubheader1 As Label
    Private WithEvents txtSubheader1 As TextBox
    Private WithEvents lblSubheader2 As Label
    Private WithEvents txtSubheader2 As TextBox
    Private WithEvents lblCompany As Label
    Private WithEvents txtCompany As TextBox
    Private WithEvents lblWebsiteUrl As Label
    Private WithEvents txtWebsiteUrl As TextBox
    Private WithEvents lblStreet1 As Label
    Private WithEvents txtStreet1 As TextBox
    Private WithEvents lblStreet2 As Label
    Private WithEvents txtStreet2 As TextBox
    Private WithEvents lblCity As Label
    Private WithEvents txtCity As TextBox
    Private WithEvents lblState As Label
    Private WithEvents txtState As TextBox
    Private WithEvents lblZip As Label
    Private WithEvents txtZip As TextBox
    Private WithEvents lblCountry As Label
    Private WithEvents txtCountry As TextBox
    Private WithEvents lblTimeZone As Label
    Private WithEvents cboTimeZone As ComboBox
    Private WithEvents lblPrivacyPolicy As Label
    Private WithEvents txtPrivacyPolicy As TextBox
    Private WithEvents lblAboutUs As Label
    Private WithEvents txtAboutUs As TextBox
End Class
End Namespace
