Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMSetupWizardApi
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
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageWebsite = New System.Windows.Forms.TabPage()
        Me.TabPageEmail = New System.Windows.Forms.TabPage()
        Me.TabPageFinish = New System.Windows.Forms.TabPage()
        Me.rbWebsiteExisting = New System.Windows.Forms.RadioButton()
        Me.cboWebsite = New System.Windows.Forms.ComboBox()
        Me.rbWebsiteNew = New System.Windows.Forms.RadioButton()
        Me.pnlWebsiteNew = New System.Windows.Forms.Panel()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.lblCompanyWebsite = New System.Windows.Forms.Label()
        Me.txtCompanyWebsite = New System.Windows.Forms.TextBox()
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
        Me.chkAllUsersWebsite = New System.Windows.Forms.CheckBox()
        Me.rbEmailExisting = New System.Windows.Forms.RadioButton()
        Me.cboVerifiedEmail = New System.Windows.Forms.ComboBox()
        Me.rbEmailNew = New System.Windows.Forms.RadioButton()
        Me.pnlEmailNew = New System.Windows.Forms.Panel()
        Me.lblEmailName = New System.Windows.Forms.Label()
        Me.txtEmailName = New System.Windows.Forms.TextBox()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.lblVerifyNote = New System.Windows.Forms.Label()
        Me.chkAllUsersEmail = New System.Windows.Forms.CheckBox()
        Me.lblFinish = New System.Windows.Forms.Label()
        Me.chkOpenConsole = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPageWebsite.SuspendLayout()
        Me.TabPageEmail.SuspendLayout()
        Me.TabPageFinish.SuspendLayout()
        Me.pnlWebsiteNew.SuspendLayout()
        Me.pnlEmailNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(447, 11)
        Me.btnNext.Size = New System.Drawing.Size(79, 34)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        Me.btnNext.Name = "btnNext"
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(447, 54)
        Me.btnBack.Size = New System.Drawing.Size(79, 34)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Name = "btnBack"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(447, 97)
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 486)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Controls.Add(Me.TabPageWebsite)
        Me.TabControl1.Controls.Add(Me.TabPageEmail)
        Me.TabControl1.Controls.Add(Me.TabPageFinish)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPageWebsite
        '
        Me.TabPageWebsite.Location = New System.Drawing.Point(4, 26)
        Me.TabPageWebsite.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageWebsite.Size = New System.Drawing.Size(423, 456)
        Me.TabPageWebsite.TabIndex = 0
        Me.TabPageWebsite.Text = "1. Website"
        Me.TabPageWebsite.UseVisualStyleBackColor = True
        Me.TabPageWebsite.Controls.Add(Me.rbWebsiteExisting)
        Me.TabPageWebsite.Controls.Add(Me.cboWebsite)
        Me.TabPageWebsite.Controls.Add(Me.rbWebsiteNew)
        Me.TabPageWebsite.Controls.Add(Me.pnlWebsiteNew)
        Me.TabPageWebsite.Name = "TabPageWebsite"
        '
        'TabPageEmail
        '
        Me.TabPageEmail.Location = New System.Drawing.Point(4, 26)
        Me.TabPageEmail.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEmail.Size = New System.Drawing.Size(423, 456)
        Me.TabPageEmail.TabIndex = 1
        Me.TabPageEmail.Text = "2. Sender"
        Me.TabPageEmail.UseVisualStyleBackColor = True
        Me.TabPageEmail.Controls.Add(Me.rbEmailExisting)
        Me.TabPageEmail.Controls.Add(Me.cboVerifiedEmail)
        Me.TabPageEmail.Controls.Add(Me.rbEmailNew)
        Me.TabPageEmail.Controls.Add(Me.pnlEmailNew)
        Me.TabPageEmail.Name = "TabPageEmail"
        '
        'TabPageFinish
        '
        Me.TabPageFinish.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFinish.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFinish.Size = New System.Drawing.Size(423, 456)
        Me.TabPageFinish.TabIndex = 2
        Me.TabPageFinish.Text = "3. Finish"
        Me.TabPageFinish.UseVisualStyleBackColor = True
        Me.TabPageFinish.Controls.Add(Me.lblFinish)
        Me.TabPageFinish.Controls.Add(Me.chkOpenConsole)
        Me.TabPageFinish.Name = "TabPageFinish"
        '
        'rbWebsiteExisting
        '
        Me.rbWebsiteExisting.AutoSize = True
        Me.rbWebsiteExisting.Location = New System.Drawing.Point(8, 8)
        Me.rbWebsiteExisting.TabIndex = 0
        Me.rbWebsiteExisting.Text = "Use this marketing website"
        Me.rbWebsiteExisting.UseVisualStyleBackColor = True
        Me.rbWebsiteExisting.Name = "rbWebsiteExisting"
        '
        'cboWebsite
        '
        Me.cboWebsite.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboWebsite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebsite.FormattingEnabled = True
        Me.cboWebsite.Location = New System.Drawing.Point(26, 34)
        Me.cboWebsite.Size = New System.Drawing.Size(386, 25)
        Me.cboWebsite.TabIndex = 1
        Me.cboWebsite.Name = "cboWebsite"
        '
        'rbWebsiteNew
        '
        Me.rbWebsiteNew.AutoSize = True
        Me.rbWebsiteNew.Location = New System.Drawing.Point(8, 70)
        Me.rbWebsiteNew.TabIndex = 2
        Me.rbWebsiteNew.Text = "Create a marketing website for my company"
        Me.rbWebsiteNew.UseVisualStyleBackColor = True
        Me.rbWebsiteNew.Name = "rbWebsiteNew"
        '
        'pnlWebsiteNew
        '
        Me.pnlWebsiteNew.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlWebsiteNew.Location = New System.Drawing.Point(20, 94)
        Me.pnlWebsiteNew.Size = New System.Drawing.Size(400, 360)
        Me.pnlWebsiteNew.TabIndex = 3
        Me.pnlWebsiteNew.Controls.Add(Me.lblCompanyName)
        Me.pnlWebsiteNew.Controls.Add(Me.txtCompanyName)
        Me.pnlWebsiteNew.Controls.Add(Me.lblCompanyWebsite)
        Me.pnlWebsiteNew.Controls.Add(Me.txtCompanyWebsite)
        Me.pnlWebsiteNew.Controls.Add(Me.lblStreet1)
        Me.pnlWebsiteNew.Controls.Add(Me.txtStreet1)
        Me.pnlWebsiteNew.Controls.Add(Me.lblStreet2)
        Me.pnlWebsiteNew.Controls.Add(Me.txtStreet2)
        Me.pnlWebsiteNew.Controls.Add(Me.lblCity)
        Me.pnlWebsiteNew.Controls.Add(Me.txtCity)
        Me.pnlWebsiteNew.Controls.Add(Me.lblState)
        Me.pnlWebsiteNew.Controls.Add(Me.txtState)
        Me.pnlWebsiteNew.Controls.Add(Me.lblZip)
        Me.pnlWebsiteNew.Controls.Add(Me.txtZip)
        Me.pnlWebsiteNew.Controls.Add(Me.lblCountry)
        Me.pnlWebsiteNew.Controls.Add(Me.txtCountry)
        Me.pnlWebsiteNew.Controls.Add(Me.lblTimeZone)
        Me.pnlWebsiteNew.Controls.Add(Me.cboTimeZone)
        Me.pnlWebsiteNew.Controls.Add(Me.lblPrivacyPolicy)
        Me.pnlWebsiteNew.Controls.Add(Me.txtPrivacyPolicy)
        Me.pnlWebsiteNew.Controls.Add(Me.chkAllUsersWebsite)
        Me.pnlWebsiteNew.Name = "pnlWebsiteNew"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.Location = New System.Drawing.Point(4, 5)
        Me.lblCompanyName.Text = "Company Name"
        Me.lblCompanyName.Name = "lblCompanyName"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCompanyName.Location = New System.Drawing.Point(130, 2)
        Me.txtCompanyName.Size = New System.Drawing.Size(262, 25)
        Me.txtCompanyName.TabIndex = 11
        Me.txtCompanyName.Name = "txtCompanyName"
        '
        'lblCompanyWebsite
        '
        Me.lblCompanyWebsite.AutoSize = True
        Me.lblCompanyWebsite.Location = New System.Drawing.Point(4, 35)
        Me.lblCompanyWebsite.Text = "Company Website"
        Me.lblCompanyWebsite.Name = "lblCompanyWebsite"
        '
        'txtCompanyWebsite
        '
        Me.txtCompanyWebsite.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCompanyWebsite.Location = New System.Drawing.Point(130, 32)
        Me.txtCompanyWebsite.Size = New System.Drawing.Size(262, 25)
        Me.txtCompanyWebsite.TabIndex = 13
        Me.txtCompanyWebsite.Name = "txtCompanyWebsite"
        '
        'lblStreet1
        '
        Me.lblStreet1.AutoSize = True
        Me.lblStreet1.Location = New System.Drawing.Point(4, 65)
        Me.lblStreet1.Text = "Street"
        Me.lblStreet1.Name = "lblStreet1"
        '
        'txtStreet1
        '
        Me.txtStreet1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtStreet1.Location = New System.Drawing.Point(130, 62)
        Me.txtStreet1.Size = New System.Drawing.Size(262, 25)
        Me.txtStreet1.TabIndex = 15
        Me.txtStreet1.Name = "txtStreet1"
        '
        'lblStreet2
        '
        Me.lblStreet2.AutoSize = True
        Me.lblStreet2.Location = New System.Drawing.Point(4, 95)
        Me.lblStreet2.Text = "Street 2"
        Me.lblStreet2.Name = "lblStreet2"
        '
        'txtStreet2
        '
        Me.txtStreet2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtStreet2.Location = New System.Drawing.Point(130, 92)
        Me.txtStreet2.Size = New System.Drawing.Size(262, 25)
        Me.txtStreet2.TabIndex = 17
        Me.txtStreet2.Name = "txtStreet2"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(4, 125)
        Me.lblCity.Text = "City"
        Me.lblCity.Name = "lblCity"
        '
        'txtCity
        '
        Me.txtCity.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCity.Location = New System.Drawing.Point(130, 122)
        Me.txtCity.Size = New System.Drawing.Size(262, 25)
        Me.txtCity.TabIndex = 19
        Me.txtCity.Name = "txtCity"
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(4, 155)
        Me.lblState.Text = "State"
        Me.lblState.Name = "lblState"
        '
        'txtState
        '
        Me.txtState.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtState.Location = New System.Drawing.Point(130, 152)
        Me.txtState.Size = New System.Drawing.Size(262, 25)
        Me.txtState.TabIndex = 21
        Me.txtState.Name = "txtState"
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.Location = New System.Drawing.Point(4, 185)
        Me.lblZip.Text = "Zip"
        Me.lblZip.Name = "lblZip"
        '
        'txtZip
        '
        Me.txtZip.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtZip.Location = New System.Drawing.Point(130, 182)
        Me.txtZip.Size = New System.Drawing.Size(262, 25)
        Me.txtZip.TabIndex = 23
        Me.txtZip.Name = "txtZip"
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Location = New System.Drawing.Point(4, 215)
        Me.lblCountry.Text = "Country"
        Me.lblCountry.Name = "lblCountry"
        '
        'txtCountry
        '
        Me.txtCountry.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtCountry.Location = New System.Drawing.Point(130, 212)
        Me.txtCountry.Size = New System.Drawing.Size(262, 25)
        Me.txtCountry.TabIndex = 25
        Me.txtCountry.Name = "txtCountry"
        '
        'lblTimeZone
        '
        Me.lblTimeZone.AutoSize = True
        Me.lblTimeZone.Location = New System.Drawing.Point(4, 245)
        Me.lblTimeZone.Text = "Time Zone"
        Me.lblTimeZone.Name = "lblTimeZone"
        '
        'cboTimeZone
        '
        Me.cboTimeZone.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeZone.FormattingEnabled = True
        Me.cboTimeZone.Location = New System.Drawing.Point(130, 242)
        Me.cboTimeZone.Size = New System.Drawing.Size(262, 25)
        Me.cboTimeZone.TabIndex = 27
        Me.cboTimeZone.Name = "cboTimeZone"
        '
        'lblPrivacyPolicy
        '
        Me.lblPrivacyPolicy.AutoSize = True
        Me.lblPrivacyPolicy.Location = New System.Drawing.Point(4, 275)
        Me.lblPrivacyPolicy.Text = "Privacy Policy"
        Me.lblPrivacyPolicy.Name = "lblPrivacyPolicy"
        '
        'txtPrivacyPolicy
        '
        Me.txtPrivacyPolicy.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtPrivacyPolicy.Location = New System.Drawing.Point(130, 272)
        Me.txtPrivacyPolicy.Multiline = True
        Me.txtPrivacyPolicy.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrivacyPolicy.Size = New System.Drawing.Size(262, 40)
        Me.txtPrivacyPolicy.TabIndex = 29
        Me.txtPrivacyPolicy.Name = "txtPrivacyPolicy"
        '
        'chkAllUsersWebsite
        '
        Me.chkAllUsersWebsite.AutoSize = True
        Me.chkAllUsersWebsite.Location = New System.Drawing.Point(6, 318)
        Me.chkAllUsersWebsite.TabIndex = 31
        Me.chkAllUsersWebsite.Text = "All users may use this website"
        Me.chkAllUsersWebsite.UseVisualStyleBackColor = True
        Me.chkAllUsersWebsite.Name = "chkAllUsersWebsite"
        '
        'rbEmailExisting
        '
        Me.rbEmailExisting.AutoSize = True
        Me.rbEmailExisting.Location = New System.Drawing.Point(8, 8)
        Me.rbEmailExisting.TabIndex = 0
        Me.rbEmailExisting.Text = "Send from this verified email"
        Me.rbEmailExisting.UseVisualStyleBackColor = True
        Me.rbEmailExisting.Name = "rbEmailExisting"
        '
        'cboVerifiedEmail
        '
        Me.cboVerifiedEmail.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cboVerifiedEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerifiedEmail.FormattingEnabled = True
        Me.cboVerifiedEmail.Location = New System.Drawing.Point(26, 34)
        Me.cboVerifiedEmail.Size = New System.Drawing.Size(386, 25)
        Me.cboVerifiedEmail.TabIndex = 1
        Me.cboVerifiedEmail.Name = "cboVerifiedEmail"
        '
        'rbEmailNew
        '
        Me.rbEmailNew.AutoSize = True
        Me.rbEmailNew.Location = New System.Drawing.Point(8, 70)
        Me.rbEmailNew.TabIndex = 2
        Me.rbEmailNew.Text = "Add my email address as a sender"
        Me.rbEmailNew.UseVisualStyleBackColor = True
        Me.rbEmailNew.Name = "rbEmailNew"
        '
        'pnlEmailNew
        '
        Me.pnlEmailNew.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlEmailNew.Location = New System.Drawing.Point(20, 94)
        Me.pnlEmailNew.Size = New System.Drawing.Size(400, 140)
        Me.pnlEmailNew.TabIndex = 3
        Me.pnlEmailNew.Controls.Add(Me.lblEmailName)
        Me.pnlEmailNew.Controls.Add(Me.txtEmailName)
        Me.pnlEmailNew.Controls.Add(Me.lblEmailAddress)
        Me.pnlEmailNew.Controls.Add(Me.txtEmailAddress)
        Me.pnlEmailNew.Controls.Add(Me.lblVerifyNote)
        Me.pnlEmailNew.Controls.Add(Me.chkAllUsersEmail)
        Me.pnlEmailNew.Name = "pnlEmailNew"
        '
        'lblEmailName
        '
        Me.lblEmailName.AutoSize = True
        Me.lblEmailName.Location = New System.Drawing.Point(4, 5)
        Me.lblEmailName.Text = "Name"
        Me.lblEmailName.Name = "lblEmailName"
        '
        'txtEmailName
        '
        Me.txtEmailName.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtEmailName.Location = New System.Drawing.Point(120, 2)
        Me.txtEmailName.Size = New System.Drawing.Size(272, 25)
        Me.txtEmailName.TabIndex = 0
        Me.txtEmailName.Name = "txtEmailName"
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.AutoSize = True
        Me.lblEmailAddress.Location = New System.Drawing.Point(4, 35)
        Me.lblEmailAddress.Text = "Email Address"
        Me.lblEmailAddress.Name = "lblEmailAddress"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtEmailAddress.Location = New System.Drawing.Point(120, 32)
        Me.txtEmailAddress.Size = New System.Drawing.Size(272, 25)
        Me.txtEmailAddress.TabIndex = 1
        Me.txtEmailAddress.Name = "txtEmailAddress"
        '
        'lblVerifyNote
        '
        Me.lblVerifyNote.AutoSize = True
        Me.lblVerifyNote.Location = New System.Drawing.Point(4, 64)
        Me.lblVerifyNote.Text = "A new address is sent an email to verify it."
        Me.lblVerifyNote.Name = "lblVerifyNote"
        '
        'chkAllUsersEmail
        '
        Me.chkAllUsersEmail.AutoSize = True
        Me.chkAllUsersEmail.Location = New System.Drawing.Point(6, 90)
        Me.chkAllUsersEmail.TabIndex = 2
        Me.chkAllUsersEmail.Text = "All users may send from this address"
        Me.chkAllUsersEmail.UseVisualStyleBackColor = True
        Me.chkAllUsersEmail.Name = "chkAllUsersEmail"
        '
        'lblFinish
        '
        Me.lblFinish.AutoSize = True
        Me.lblFinish.Location = New System.Drawing.Point(8, 12)
        Me.lblFinish.Text = "Select Finish to save the website and the sender."
        Me.lblFinish.Name = "lblFinish"
        '
        'chkOpenConsole
        '
        Me.chkOpenConsole.AutoSize = True
        Me.chkOpenConsole.Location = New System.Drawing.Point(10, 44)
        Me.chkOpenConsole.TabIndex = 0
        Me.chkOpenConsole.Text = "Open the email marketing console now"
        Me.chkOpenConsole.UseVisualStyleBackColor = True
        Me.chkOpenConsole.Name = "chkOpenConsole"
        '
        'frmEMSetupWizardApi
        '
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 502)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnNext)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 541)
        Me.Name = "frmEMSetupWizardApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Marketing Setup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageWebsite.ResumeLayout(False)
        Me.TabPageWebsite.PerformLayout()
        Me.TabPageEmail.ResumeLayout(False)
        Me.TabPageEmail.PerformLayout()
        Me.TabPageFinish.ResumeLayout(False)
        Me.TabPageFinish.PerformLayout()
        Me.pnlWebsiteNew.ResumeLayout(False)
        Me.pnlWebsiteNew.PerformLayout()
        Me.pnlEmailNew.ResumeLayout(False)
        Me.pnlEmailNew.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnNext As Button
    Private WithEvents btnBack As Button
    Private WithEvents btnCancel As Button
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPageWebsite As TabPage
    Private WithEvents TabPageEmail As TabPage
    Private WithEvents TabPageFinish As TabPage
    Private WithEvents rbWebsiteExisting As RadioButton
    Private WithEvents cboWebsite As ComboBox
    Private WithEvents rbWebsiteNew As RadioButton
    Private WithEvents pnlWebsiteNew As Panel
    Private WithEvents lblCompanyName As Label
    Private WithEvents txtCompanyName As TextBox
    Private WithEvents lblCompanyWebsite As Label
    Private WithEvents txtCompanyWebsite As TextBox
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
    Private WithEvents chkAllUsersWebsite As CheckBox
    Private WithEvents rbEmailExisting As RadioButton
    Private WithEvents cboVerifiedEmail As ComboBox
    Private WithEvents rbEmailNew As RadioButton
    Private WithEvents pnlEmailNew As Panel
    Private WithEvents lblEmailName As Label
    Private WithEvents txtEmailName As TextBox
    Private WithEvents lblEmailAddress As Label
    Private WithEvents txtEmailAddress As TextBox
    Private WithEvents lblVerifyNote As Label
    Private WithEvents chkAllUsersEmail As CheckBox
    Private WithEvents lblFinish As Label
    Private WithEvents chkOpenConsole As CheckBox
End Class
End Namespace
