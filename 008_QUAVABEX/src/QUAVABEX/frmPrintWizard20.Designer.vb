Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintWizard20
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkUseBlankPhones = New System.Windows.Forms.CheckBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.FormatPic = New System.Windows.Forms.PictureBox()
        Me.cmdFinish = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.picContactData = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstContactData = New System.Windows.Forms.CheckedListBox()
        Me.AFrame = New System.Windows.Forms.GroupBox()
        Me.cboAddress = New System.Windows.Forms.ComboBox()
        Me.chkACounty = New System.Windows.Forms.CheckBox()
        Me.ATypeChk = New System.Windows.Forms.CheckBox()
        Me.PFrame = New System.Windows.Forms.GroupBox()
        Me.cboPhoneNumber = New System.Windows.Forms.ComboBox()
        Me.lblOtherData = New System.Windows.Forms.Label()
        Me.lblAlwaysName = New System.Windows.Forms.Label()
        Me.lblDataOpt = New System.Windows.Forms.Label()
        Me.fraContactOptions = New System.Windows.Forms.GroupBox()
        Me.LinesChk = New System.Windows.Forms.CheckBox()
        Me.PhoneRightChk = New System.Windows.Forms.CheckBox()
        Me.AlphaPageChk = New System.Windows.Forms.CheckBox()
        Me.BoldNameChk = New System.Windows.Forms.CheckBox()
        Me.PerPageChk = New System.Windows.Forms.CheckBox()
        Me.AlphaHeadChk = New System.Windows.Forms.CheckBox()
        Me.KeepChk = New System.Windows.Forms.CheckBox()
        Me.fraListingOptions = New System.Windows.Forms.GroupBox()
        Me.NumChk = New System.Windows.Forms.CheckBox()
        Me.SRBoldChk = New System.Windows.Forms.CheckBox()
        Me.BlankChk = New System.Windows.Forms.CheckBox()
        Me.fraPrinter = New System.Windows.Forms.GroupBox()
        Me.sptNumCopies = New System.Windows.Forms.NumericUpDown()
        Me.lblNumCopies = New System.Windows.Forms.Label()
        Me.chkIsPrintPreview = New System.Windows.Forms.CheckBox()
        Me.cmdPrinter = New System.Windows.Forms.Button()
        Me.PrnLab = New System.Windows.Forms.Label()
        Me.picPaperFormat = New System.Windows.Forms.Panel()
        Me.cmdDeleteFormat = New System.Windows.Forms.Button()
        Me.CatCom = New System.Windows.Forms.ComboBox()
        Me.cmdEditFormat = New System.Windows.Forms.Button()
        Me.cmdNewFormat = New System.Windows.Forms.Button()
        Me.FormatCom = New System.Windows.Forms.ComboBox()
        Me.lblPaperFormat = New System.Windows.Forms.Label()
        Me.LabelFormatLab = New System.Windows.Forms.Label()
        Me.LabelCatLab = New System.Windows.Forms.Label()
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.DateChk = New System.Windows.Forms.CheckBox()
        Me.PageChk = New System.Windows.Forms.CheckBox()
        Me.HeaderText = New System.Windows.Forms.TextBox()
        Me.HeaderLab = New System.Windows.Forms.Label()
        Me.picFolderData = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lstFolderData = New System.Windows.Forms.CheckedListBox()
        Me.cmdFoldersNone = New System.Windows.Forms.Button()
        Me.cmdFoldersAll = New System.Windows.Forms.Button()
        Me.chkFolderLists = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFormatTitle2 = New System.Windows.Forms.Label()
        Me.lblFormatTitle1 = New System.Windows.Forms.Label()
        CType(Me.FormatPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picContactData.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.AFrame.SuspendLayout()
        Me.PFrame.SuspendLayout()
        Me.fraContactOptions.SuspendLayout()
        Me.fraListingOptions.SuspendLayout()
        Me.fraPrinter.SuspendLayout()
        CType(Me.sptNumCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picPaperFormat.SuspendLayout()
        Me.fraHeader.SuspendLayout()
        Me.picFolderData.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkUseBlankPhones
        '
        Me.chkUseBlankPhones.AutoSize = True
        Me.chkUseBlankPhones.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseBlankPhones.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseBlankPhones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseBlankPhones.Location = New System.Drawing.Point(8, 64)
        Me.chkUseBlankPhones.Name = "chkUseBlankPhones"
        Me.chkUseBlankPhones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseBlankPhones.Size = New System.Drawing.Size(148, 21)
        Me.chkUseBlankPhones.TabIndex = 40
        Me.chkUseBlankPhones.Text = "Include Blank Phones"
        Me.ToolTip1.SetToolTip(Me.chkUseBlankPhones, "A 'blank' phone number is one that only has the 'Type' filled in.")
        Me.chkUseBlankPhones.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(424, 368)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(81, 31)
        Me.cmdNext.TabIndex = 15
        Me.cmdNext.Text = "&Next >>"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'FormatPic
        '
        Me.FormatPic.BackColor = System.Drawing.Color.White
        Me.FormatPic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FormatPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatPic.ForeColor = System.Drawing.Color.Black
        Me.FormatPic.Location = New System.Drawing.Point(8, 72)
        Me.FormatPic.Name = "FormatPic"
        Me.FormatPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatPic.Size = New System.Drawing.Size(191, 247)
        Me.FormatPic.TabIndex = 18
        Me.FormatPic.TabStop = False
        '
        'cmdFinish
        '
        Me.cmdFinish.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFinish.Location = New System.Drawing.Point(520, 368)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFinish.Size = New System.Drawing.Size(81, 31)
        Me.cmdFinish.TabIndex = 14
        Me.cmdFinish.Text = "&Finish"
        Me.cmdFinish.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(248, 368)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 31)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBack.Location = New System.Drawing.Point(344, 368)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBack.Size = New System.Drawing.Size(81, 31)
        Me.cmdBack.TabIndex = 16
        Me.cmdBack.Text = "<< &Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'picContactData
        '
        Me.picContactData.BackColor = System.Drawing.SystemColors.Control
        Me.picContactData.Controls.Add(Me.Panel1)
        Me.picContactData.Controls.Add(Me.AFrame)
        Me.picContactData.Controls.Add(Me.PFrame)
        Me.picContactData.Controls.Add(Me.lblOtherData)
        Me.picContactData.Controls.Add(Me.lblAlwaysName)
        Me.picContactData.Controls.Add(Me.lblDataOpt)
        Me.picContactData.Cursor = System.Windows.Forms.Cursors.Default
        Me.picContactData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picContactData.Location = New System.Drawing.Point(208, 32)
        Me.picContactData.Name = "picContactData"
        Me.picContactData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picContactData.Size = New System.Drawing.Size(393, 321)
        Me.picContactData.TabIndex = 34
        Me.picContactData.TabStop = True
        Me.picContactData.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstContactData)
        Me.Panel1.Location = New System.Drawing.Point(200, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(193, 260)
        Me.Panel1.TabIndex = 68
        '
        'lstContactData
        '
        Me.lstContactData.BackColor = System.Drawing.SystemColors.Window
        Me.lstContactData.CheckOnClick = True
        Me.lstContactData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstContactData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstContactData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstContactData.Location = New System.Drawing.Point(0, 0)
        Me.lstContactData.Name = "lstContactData"
        Me.lstContactData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstContactData.Size = New System.Drawing.Size(193, 260)
        Me.lstContactData.TabIndex = 42
        '
        'AFrame
        '
        Me.AFrame.BackColor = System.Drawing.SystemColors.Control
        Me.AFrame.Controls.Add(Me.cboAddress)
        Me.AFrame.Controls.Add(Me.chkACounty)
        Me.AFrame.Controls.Add(Me.ATypeChk)
        Me.AFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AFrame.Location = New System.Drawing.Point(0, 32)
        Me.AFrame.Name = "AFrame"
        Me.AFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.AFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AFrame.Size = New System.Drawing.Size(193, 145)
        Me.AFrame.TabIndex = 35
        Me.AFrame.TabStop = False
        Me.AFrame.Text = "&Addresses"
        '
        'cboAddress
        '
        Me.cboAddress.BackColor = System.Drawing.SystemColors.Window
        Me.cboAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAddress.Location = New System.Drawing.Point(8, 24)
        Me.cboAddress.Name = "cboAddress"
        Me.cboAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAddress.Size = New System.Drawing.Size(177, 25)
        Me.cboAddress.TabIndex = 36
        '
        'chkACounty
        '
        Me.chkACounty.AutoSize = True
        Me.chkACounty.BackColor = System.Drawing.SystemColors.Control
        Me.chkACounty.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkACounty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkACounty.Location = New System.Drawing.Point(8, 96)
        Me.chkACounty.Name = "chkACounty"
        Me.chkACounty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkACounty.Size = New System.Drawing.Size(112, 21)
        Me.chkACounty.TabIndex = 68
        Me.chkACounty.Text = "Include County"
        Me.chkACounty.UseVisualStyleBackColor = True
        '
        'ATypeChk
        '
        Me.ATypeChk.AutoSize = True
        Me.ATypeChk.BackColor = System.Drawing.SystemColors.Control
        Me.ATypeChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.ATypeChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ATypeChk.Location = New System.Drawing.Point(8, 64)
        Me.ATypeChk.Name = "ATypeChk"
        Me.ATypeChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ATypeChk.Size = New System.Drawing.Size(151, 21)
        Me.ATypeChk.TabIndex = 37
        Me.ATypeChk.Text = "Include Address Type"
        Me.ATypeChk.UseVisualStyleBackColor = True
        '
        'PFrame
        '
        Me.PFrame.BackColor = System.Drawing.SystemColors.Control
        Me.PFrame.Controls.Add(Me.chkUseBlankPhones)
        Me.PFrame.Controls.Add(Me.cboPhoneNumber)
        Me.PFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PFrame.Location = New System.Drawing.Point(0, 184)
        Me.PFrame.Name = "PFrame"
        Me.PFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.PFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PFrame.Size = New System.Drawing.Size(193, 129)
        Me.PFrame.TabIndex = 38
        Me.PFrame.TabStop = False
        Me.PFrame.Text = "&Phone Numbers"
        '
        'cboPhoneNumber
        '
        Me.cboPhoneNumber.BackColor = System.Drawing.SystemColors.Window
        Me.cboPhoneNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPhoneNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhoneNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPhoneNumber.Location = New System.Drawing.Point(8, 24)
        Me.cboPhoneNumber.Name = "cboPhoneNumber"
        Me.cboPhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhoneNumber.Size = New System.Drawing.Size(177, 25)
        Me.cboPhoneNumber.TabIndex = 39
        '
        'lblOtherData
        '
        Me.lblOtherData.AutoSize = True
        Me.lblOtherData.BackColor = System.Drawing.Color.Transparent
        Me.lblOtherData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOtherData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOtherData.Location = New System.Drawing.Point(200, 24)
        Me.lblOtherData.Name = "lblOtherData"
        Me.lblOtherData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOtherData.Size = New System.Drawing.Size(120, 17)
        Me.lblOtherData.TabIndex = 41
        Me.lblOtherData.Text = "Other Contact &Data"
        '
        'lblAlwaysName
        '
        Me.lblAlwaysName.AutoSize = True
        Me.lblAlwaysName.BackColor = System.Drawing.Color.Transparent
        Me.lblAlwaysName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlwaysName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAlwaysName.Location = New System.Drawing.Point(200, 1)
        Me.lblAlwaysName.Name = "lblAlwaysName"
        Me.lblAlwaysName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlwaysName.Size = New System.Drawing.Size(152, 17)
        Me.lblAlwaysName.TabIndex = 67
        Me.lblAlwaysName.Text = "(Name is always printed)"
        '
        'lblDataOpt
        '
        Me.lblDataOpt.AutoSize = True
        Me.lblDataOpt.BackColor = System.Drawing.Color.Transparent
        Me.lblDataOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataOpt.Location = New System.Drawing.Point(8, 0)
        Me.lblDataOpt.Name = "lblDataOpt"
        Me.lblDataOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataOpt.Size = New System.Drawing.Size(133, 17)
        Me.lblDataOpt.TabIndex = 43
        Me.lblDataOpt.Text = "Contact Data Options"
        '
        'fraContactOptions
        '
        Me.fraContactOptions.BackColor = System.Drawing.SystemColors.Control
        Me.fraContactOptions.Controls.Add(Me.LinesChk)
        Me.fraContactOptions.Controls.Add(Me.PhoneRightChk)
        Me.fraContactOptions.Controls.Add(Me.AlphaPageChk)
        Me.fraContactOptions.Controls.Add(Me.BoldNameChk)
        Me.fraContactOptions.Controls.Add(Me.PerPageChk)
        Me.fraContactOptions.Controls.Add(Me.AlphaHeadChk)
        Me.fraContactOptions.Controls.Add(Me.KeepChk)
        Me.fraContactOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContactOptions.Location = New System.Drawing.Point(208, 32)
        Me.fraContactOptions.Name = "fraContactOptions"
        Me.fraContactOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.fraContactOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraContactOptions.Size = New System.Drawing.Size(393, 321)
        Me.fraContactOptions.TabIndex = 6
        Me.fraContactOptions.TabStop = False
        Me.fraContactOptions.Text = "&Print Formatting Options"
        Me.fraContactOptions.Visible = False
        '
        'LinesChk
        '
        Me.LinesChk.AutoSize = True
        Me.LinesChk.BackColor = System.Drawing.SystemColors.Control
        Me.LinesChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinesChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinesChk.Location = New System.Drawing.Point(16, 96)
        Me.LinesChk.Name = "LinesChk"
        Me.LinesChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LinesChk.Size = New System.Drawing.Size(193, 21)
        Me.LinesChk.TabIndex = 10
        Me.LinesChk.Text = "Print Lines between Contacts"
        Me.LinesChk.UseVisualStyleBackColor = True
        '
        'PhoneRightChk
        '
        Me.PhoneRightChk.AutoSize = True
        Me.PhoneRightChk.BackColor = System.Drawing.SystemColors.Control
        Me.PhoneRightChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PhoneRightChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PhoneRightChk.Location = New System.Drawing.Point(16, 64)
        Me.PhoneRightChk.Name = "PhoneRightChk"
        Me.PhoneRightChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PhoneRightChk.Size = New System.Drawing.Size(326, 21)
        Me.PhoneRightChk.TabIndex = 9
        Me.PhoneRightChk.Text = "Print Phone Numbers on the Right Side of the Page"
        Me.PhoneRightChk.UseVisualStyleBackColor = True
        '
        'AlphaPageChk
        '
        Me.AlphaPageChk.AutoSize = True
        Me.AlphaPageChk.BackColor = System.Drawing.SystemColors.Control
        Me.AlphaPageChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.AlphaPageChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AlphaPageChk.Location = New System.Drawing.Point(16, 224)
        Me.AlphaPageChk.Name = "AlphaPageChk"
        Me.AlphaPageChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AlphaPageChk.Size = New System.Drawing.Size(312, 21)
        Me.AlphaPageChk.TabIndex = 12
        Me.AlphaPageChk.Text = "Begin each new Alphabetic Letter on a New Page"
        Me.AlphaPageChk.UseVisualStyleBackColor = True
        '
        'BoldNameChk
        '
        Me.BoldNameChk.AutoSize = True
        Me.BoldNameChk.BackColor = System.Drawing.SystemColors.Control
        Me.BoldNameChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.BoldNameChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BoldNameChk.Location = New System.Drawing.Point(16, 32)
        Me.BoldNameChk.Name = "BoldNameChk"
        Me.BoldNameChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BoldNameChk.Size = New System.Drawing.Size(142, 21)
        Me.BoldNameChk.TabIndex = 7
        Me.BoldNameChk.Text = "Print Names in Bold"
        Me.BoldNameChk.UseVisualStyleBackColor = True
        '
        'PerPageChk
        '
        Me.PerPageChk.AutoSize = True
        Me.PerPageChk.BackColor = System.Drawing.SystemColors.Control
        Me.PerPageChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PerPageChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PerPageChk.Location = New System.Drawing.Point(16, 144)
        Me.PerPageChk.Name = "PerPageChk"
        Me.PerPageChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PerPageChk.Size = New System.Drawing.Size(185, 21)
        Me.PerPageChk.TabIndex = 8
        Me.PerPageChk.Text = "Print One Contact Per Page"
        Me.PerPageChk.UseVisualStyleBackColor = True
        '
        'AlphaHeadChk
        '
        Me.AlphaHeadChk.AutoSize = True
        Me.AlphaHeadChk.BackColor = System.Drawing.SystemColors.Control
        Me.AlphaHeadChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.AlphaHeadChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AlphaHeadChk.Location = New System.Drawing.Point(16, 256)
        Me.AlphaHeadChk.Name = "AlphaHeadChk"
        Me.AlphaHeadChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AlphaHeadChk.Size = New System.Drawing.Size(326, 21)
        Me.AlphaHeadChk.TabIndex = 13
        Me.AlphaHeadChk.Text = "Insert a Heading before each new Alphabetic Letter"
        Me.AlphaHeadChk.UseVisualStyleBackColor = True
        '
        'KeepChk
        '
        Me.KeepChk.AutoSize = True
        Me.KeepChk.BackColor = System.Drawing.SystemColors.Control
        Me.KeepChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeepChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeepChk.Location = New System.Drawing.Point(16, 176)
        Me.KeepChk.Name = "KeepChk"
        Me.KeepChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.KeepChk.Size = New System.Drawing.Size(303, 21)
        Me.KeepChk.TabIndex = 11
        Me.KeepChk.Text = "Keep all contact info on the same page/column"
        Me.KeepChk.UseVisualStyleBackColor = True
        '
        'fraListingOptions
        '
        Me.fraListingOptions.BackColor = System.Drawing.SystemColors.Control
        Me.fraListingOptions.Controls.Add(Me.NumChk)
        Me.fraListingOptions.Controls.Add(Me.SRBoldChk)
        Me.fraListingOptions.Controls.Add(Me.BlankChk)
        Me.fraListingOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraListingOptions.Location = New System.Drawing.Point(208, 32)
        Me.fraListingOptions.Name = "fraListingOptions"
        Me.fraListingOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.fraListingOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraListingOptions.Size = New System.Drawing.Size(393, 321)
        Me.fraListingOptions.TabIndex = 50
        Me.fraListingOptions.TabStop = False
        Me.fraListingOptions.Text = "&Print Formatting Options"
        Me.fraListingOptions.Visible = False
        '
        'NumChk
        '
        Me.NumChk.AutoSize = True
        Me.NumChk.BackColor = System.Drawing.SystemColors.Control
        Me.NumChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.NumChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NumChk.Location = New System.Drawing.Point(16, 32)
        Me.NumChk.Name = "NumChk"
        Me.NumChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumChk.Size = New System.Drawing.Size(196, 21)
        Me.NumChk.TabIndex = 53
        Me.NumChk.Text = "Number the &Items on the List"
        Me.NumChk.UseVisualStyleBackColor = True
        '
        'SRBoldChk
        '
        Me.SRBoldChk.AutoSize = True
        Me.SRBoldChk.BackColor = System.Drawing.SystemColors.Control
        Me.SRBoldChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.SRBoldChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SRBoldChk.Location = New System.Drawing.Point(16, 96)
        Me.SRBoldChk.Name = "SRBoldChk"
        Me.SRBoldChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SRBoldChk.Size = New System.Drawing.Size(198, 21)
        Me.SRBoldChk.TabIndex = 52
        Me.SRBoldChk.Text = "&Print Every Other Item in Bold"
        Me.SRBoldChk.UseVisualStyleBackColor = True
        '
        'BlankChk
        '
        Me.BlankChk.AutoSize = True
        Me.BlankChk.BackColor = System.Drawing.SystemColors.Control
        Me.BlankChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.BlankChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BlankChk.Location = New System.Drawing.Point(16, 64)
        Me.BlankChk.Name = "BlankChk"
        Me.BlankChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BlankChk.Size = New System.Drawing.Size(250, 21)
        Me.BlankChk.TabIndex = 51
        Me.BlankChk.Text = "Insert a Blank &Line after every 10 Items"
        Me.BlankChk.UseVisualStyleBackColor = True
        '
        'fraPrinter
        '
        Me.fraPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.fraPrinter.Controls.Add(Me.sptNumCopies)
        Me.fraPrinter.Controls.Add(Me.lblNumCopies)
        Me.fraPrinter.Controls.Add(Me.chkIsPrintPreview)
        Me.fraPrinter.Controls.Add(Me.cmdPrinter)
        Me.fraPrinter.Controls.Add(Me.PrnLab)
        Me.fraPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPrinter.Location = New System.Drawing.Point(208, 128)
        Me.fraPrinter.Name = "fraPrinter"
        Me.fraPrinter.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPrinter.Size = New System.Drawing.Size(393, 225)
        Me.fraPrinter.TabIndex = 44
        Me.fraPrinter.TabStop = False
        Me.fraPrinter.Text = "&Printer"
        Me.fraPrinter.Visible = False
        '
        'sptNumCopies
        '
        Me.sptNumCopies.Location = New System.Drawing.Point(212, 172)
        Me.sptNumCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumCopies.Name = "sptNumCopies"
        Me.sptNumCopies.Size = New System.Drawing.Size(56, 25)
        Me.sptNumCopies.TabIndex = 52
        Me.sptNumCopies.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptNumCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNumCopies
        '
        Me.lblNumCopies.AutoSize = True
        Me.lblNumCopies.Location = New System.Drawing.Point(83, 174)
        Me.lblNumCopies.Name = "lblNumCopies"
        Me.lblNumCopies.Size = New System.Drawing.Size(116, 17)
        Me.lblNumCopies.TabIndex = 51
        Me.lblNumCopies.Text = "Number of Copies"
        '
        'chkIsPrintPreview
        '
        Me.chkIsPrintPreview.AutoSize = True
        Me.chkIsPrintPreview.Location = New System.Drawing.Point(143, 29)
        Me.chkIsPrintPreview.Name = "chkIsPrintPreview"
        Me.chkIsPrintPreview.Size = New System.Drawing.Size(192, 21)
        Me.chkIsPrintPreview.TabIndex = 50
        Me.chkIsPrintPreview.Text = "Print Preview before Printing"
        Me.chkIsPrintPreview.UseVisualStyleBackColor = True
        '
        'cmdPrinter
        '
        Me.cmdPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrinter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrinter.Location = New System.Drawing.Point(16, 24)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrinter.Size = New System.Drawing.Size(105, 31)
        Me.cmdPrinter.TabIndex = 48
        Me.cmdPrinter.Text = "&Select Printer"
        Me.cmdPrinter.UseVisualStyleBackColor = True
        '
        'PrnLab
        '
        Me.PrnLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrnLab.BackColor = System.Drawing.Color.Transparent
        Me.PrnLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrnLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PrnLab.Location = New System.Drawing.Point(16, 64)
        Me.PrnLab.Name = "PrnLab"
        Me.PrnLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrnLab.Size = New System.Drawing.Size(369, 65)
        Me.PrnLab.TabIndex = 49
        Me.PrnLab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picPaperFormat
        '
        Me.picPaperFormat.BackColor = System.Drawing.SystemColors.Control
        Me.picPaperFormat.Controls.Add(Me.cmdDeleteFormat)
        Me.picPaperFormat.Controls.Add(Me.CatCom)
        Me.picPaperFormat.Controls.Add(Me.cmdEditFormat)
        Me.picPaperFormat.Controls.Add(Me.cmdNewFormat)
        Me.picPaperFormat.Controls.Add(Me.FormatCom)
        Me.picPaperFormat.Controls.Add(Me.lblPaperFormat)
        Me.picPaperFormat.Controls.Add(Me.LabelFormatLab)
        Me.picPaperFormat.Controls.Add(Me.LabelCatLab)
        Me.picPaperFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPaperFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPaperFormat.Location = New System.Drawing.Point(208, 32)
        Me.picPaperFormat.Name = "picPaperFormat"
        Me.picPaperFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPaperFormat.Size = New System.Drawing.Size(401, 321)
        Me.picPaperFormat.TabIndex = 54
        Me.picPaperFormat.TabStop = True
        Me.picPaperFormat.Visible = False
        '
        'cmdDeleteFormat
        '
        Me.cmdDeleteFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteFormat.Location = New System.Drawing.Point(256, 128)
        Me.cmdDeleteFormat.Name = "cmdDeleteFormat"
        Me.cmdDeleteFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdDeleteFormat.TabIndex = 56
        Me.cmdDeleteFormat.Text = "&Delete"
        Me.cmdDeleteFormat.UseVisualStyleBackColor = True
        '
        'CatCom
        '
        Me.CatCom.BackColor = System.Drawing.SystemColors.Window
        Me.CatCom.Cursor = System.Windows.Forms.Cursors.Default
        Me.CatCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CatCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CatCom.Location = New System.Drawing.Point(80, 48)
        Me.CatCom.Name = "CatCom"
        Me.CatCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CatCom.Size = New System.Drawing.Size(305, 25)
        Me.CatCom.Sorted = True
        Me.CatCom.TabIndex = 59
        '
        'cmdEditFormat
        '
        Me.cmdEditFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditFormat.Location = New System.Drawing.Point(168, 128)
        Me.cmdEditFormat.Name = "cmdEditFormat"
        Me.cmdEditFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdEditFormat.TabIndex = 58
        Me.cmdEditFormat.Text = "&Edit"
        Me.cmdEditFormat.UseVisualStyleBackColor = True
        '
        'cmdNewFormat
        '
        Me.cmdNewFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewFormat.Location = New System.Drawing.Point(80, 128)
        Me.cmdNewFormat.Name = "cmdNewFormat"
        Me.cmdNewFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdNewFormat.TabIndex = 57
        Me.cmdNewFormat.Text = "Create Ne&w"
        Me.cmdNewFormat.UseVisualStyleBackColor = True
        '
        'FormatCom
        '
        Me.FormatCom.BackColor = System.Drawing.SystemColors.Window
        Me.FormatCom.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatCom.Location = New System.Drawing.Point(80, 88)
        Me.FormatCom.Name = "FormatCom"
        Me.FormatCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatCom.Size = New System.Drawing.Size(305, 25)
        Me.FormatCom.Sorted = True
        Me.FormatCom.TabIndex = 55
        '
        'lblPaperFormat
        '
        Me.lblPaperFormat.AutoSize = True
        Me.lblPaperFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblPaperFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPaperFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPaperFormat.Location = New System.Drawing.Point(8, 0)
        Me.lblPaperFormat.Name = "lblPaperFormat"
        Me.lblPaperFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPaperFormat.Size = New System.Drawing.Size(210, 17)
        Me.lblPaperFormat.TabIndex = 62
        Me.lblPaperFormat.Text = "Select the Paper Format to print to"
        '
        'LabelFormatLab
        '
        Me.LabelFormatLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelFormatLab.BackColor = System.Drawing.Color.Transparent
        Me.LabelFormatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFormatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelFormatLab.Location = New System.Drawing.Point(0, 90)
        Me.LabelFormatLab.Name = "LabelFormatLab"
        Me.LabelFormatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFormatLab.Size = New System.Drawing.Size(73, 17)
        Me.LabelFormatLab.TabIndex = 61
        Me.LabelFormatLab.Text = "F&ormat:"
        Me.LabelFormatLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelCatLab
        '
        Me.LabelCatLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCatLab.BackColor = System.Drawing.Color.Transparent
        Me.LabelCatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelCatLab.Location = New System.Drawing.Point(0, 50)
        Me.LabelCatLab.Name = "LabelCatLab"
        Me.LabelCatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCatLab.Size = New System.Drawing.Size(73, 17)
        Me.LabelCatLab.TabIndex = 60
        Me.LabelCatLab.Text = "&Category:"
        Me.LabelCatLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.SystemColors.Control
        Me.fraHeader.Controls.Add(Me.DateChk)
        Me.fraHeader.Controls.Add(Me.PageChk)
        Me.fraHeader.Controls.Add(Me.HeaderText)
        Me.fraHeader.Controls.Add(Me.HeaderLab)
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHeader.Location = New System.Drawing.Point(208, 32)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.Padding = New System.Windows.Forms.Padding(0)
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(393, 89)
        Me.fraHeader.TabIndex = 1
        Me.fraHeader.TabStop = False
        Me.fraHeader.Text = "&Header and Footer"
        Me.fraHeader.Visible = False
        '
        'DateChk
        '
        Me.DateChk.AutoSize = True
        Me.DateChk.BackColor = System.Drawing.SystemColors.Control
        Me.DateChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.DateChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DateChk.Location = New System.Drawing.Point(32, 56)
        Me.DateChk.Name = "DateChk"
        Me.DateChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateChk.Size = New System.Drawing.Size(99, 21)
        Me.DateChk.TabIndex = 4
        Me.DateChk.Text = "Include Date"
        Me.DateChk.UseVisualStyleBackColor = True
        '
        'PageChk
        '
        Me.PageChk.AutoSize = True
        Me.PageChk.BackColor = System.Drawing.SystemColors.Control
        Me.PageChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PageChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PageChk.Location = New System.Drawing.Point(168, 56)
        Me.PageChk.Name = "PageChk"
        Me.PageChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PageChk.Size = New System.Drawing.Size(159, 21)
        Me.PageChk.TabIndex = 5
        Me.PageChk.Text = "Include Page Numbers"
        Me.PageChk.UseVisualStyleBackColor = True
        '
        'HeaderText
        '
        Me.HeaderText.AcceptsReturn = True
        Me.HeaderText.BackColor = System.Drawing.SystemColors.Window
        Me.HeaderText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.HeaderText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HeaderText.Location = New System.Drawing.Point(104, 22)
        Me.HeaderText.MaxLength = 0
        Me.HeaderText.Name = "HeaderText"
        Me.HeaderText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderText.Size = New System.Drawing.Size(209, 25)
        Me.HeaderText.TabIndex = 3
        '
        'HeaderLab
        '
        Me.HeaderLab.AutoSize = True
        Me.HeaderLab.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HeaderLab.Location = New System.Drawing.Point(13, 25)
        Me.HeaderLab.Name = "HeaderLab"
        Me.HeaderLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLab.Size = New System.Drawing.Size(81, 17)
        Me.HeaderLab.TabIndex = 2
        Me.HeaderLab.Text = "Header Text:"
        '
        'picFolderData
        '
        Me.picFolderData.BackColor = System.Drawing.SystemColors.Control
        Me.picFolderData.Controls.Add(Me.Panel3)
        Me.picFolderData.Controls.Add(Me.cmdFoldersNone)
        Me.picFolderData.Controls.Add(Me.cmdFoldersAll)
        Me.picFolderData.Controls.Add(Me.chkFolderLists)
        Me.picFolderData.Controls.Add(Me.Label3)
        Me.picFolderData.Controls.Add(Me.Label1)
        Me.picFolderData.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFolderData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picFolderData.Location = New System.Drawing.Point(208, 32)
        Me.picFolderData.Name = "picFolderData"
        Me.picFolderData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFolderData.Size = New System.Drawing.Size(393, 321)
        Me.picFolderData.TabIndex = 69
        Me.picFolderData.TabStop = True
        Me.picFolderData.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lstFolderData)
        Me.Panel3.Location = New System.Drawing.Point(8, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(377, 224)
        Me.Panel3.TabIndex = 76
        '
        'lstFolderData
        '
        Me.lstFolderData.BackColor = System.Drawing.SystemColors.Window
        Me.lstFolderData.CheckOnClick = True
        Me.lstFolderData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFolderData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFolderData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFolderData.Items.AddRange(New Object() {"lstFolderData"})
        Me.lstFolderData.Location = New System.Drawing.Point(0, 0)
        Me.lstFolderData.Name = "lstFolderData"
        Me.lstFolderData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFolderData.Size = New System.Drawing.Size(377, 224)
        Me.lstFolderData.TabIndex = 70
        '
        'cmdFoldersNone
        '
        Me.cmdFoldersNone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFoldersNone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFoldersNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFoldersNone.Location = New System.Drawing.Point(313, 47)
        Me.cmdFoldersNone.Name = "cmdFoldersNone"
        Me.cmdFoldersNone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFoldersNone.Size = New System.Drawing.Size(49, 25)
        Me.cmdFoldersNone.TabIndex = 75
        Me.cmdFoldersNone.Text = "none"
        Me.cmdFoldersNone.UseVisualStyleBackColor = True
        '
        'cmdFoldersAll
        '
        Me.cmdFoldersAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFoldersAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFoldersAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFoldersAll.Location = New System.Drawing.Point(264, 47)
        Me.cmdFoldersAll.Name = "cmdFoldersAll"
        Me.cmdFoldersAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFoldersAll.Size = New System.Drawing.Size(49, 25)
        Me.cmdFoldersAll.TabIndex = 74
        Me.cmdFoldersAll.Text = "all"
        Me.cmdFoldersAll.UseVisualStyleBackColor = True
        '
        'chkFolderLists
        '
        Me.chkFolderLists.AutoSize = True
        Me.chkFolderLists.BackColor = System.Drawing.SystemColors.Control
        Me.chkFolderLists.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFolderLists.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFolderLists.Location = New System.Drawing.Point(32, 44)
        Me.chkFolderLists.Name = "chkFolderLists"
        Me.chkFolderLists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFolderLists.Size = New System.Drawing.Size(166, 21)
        Me.chkFolderLists.TabIndex = 73
        Me.chkFolderLists.Text = "Print Folder Sublists too"
        Me.chkFolderLists.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(126, 17)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Folder Data Options"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(336, 17)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "All subfolders for the selected folders below are printed"
        '
        'lblFormatTitle2
        '
        Me.lblFormatTitle2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFormatTitle2.BackColor = System.Drawing.Color.Transparent
        Me.lblFormatTitle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormatTitle2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFormatTitle2.Location = New System.Drawing.Point(16, 40)
        Me.lblFormatTitle2.Name = "lblFormatTitle2"
        Me.lblFormatTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormatTitle2.Size = New System.Drawing.Size(177, 25)
        Me.lblFormatTitle2.TabIndex = 19
        Me.lblFormatTitle2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFormatTitle1
        '
        Me.lblFormatTitle1.AutoSize = True
        Me.lblFormatTitle1.BackColor = System.Drawing.Color.Transparent
        Me.lblFormatTitle1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormatTitle1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFormatTitle1.Location = New System.Drawing.Point(8, 8)
        Me.lblFormatTitle1.Name = "lblFormatTitle1"
        Me.lblFormatTitle1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormatTitle1.Size = New System.Drawing.Size(0, 17)
        Me.lblFormatTitle1.TabIndex = 0
        '
        'frmPrintWizard20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(609, 408)
        Me.Controls.Add(Me.fraListingOptions)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.FormatPic)
        Me.Controls.Add(Me.cmdFinish)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.lblFormatTitle2)
        Me.Controls.Add(Me.lblFormatTitle1)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.picPaperFormat)
        Me.Controls.Add(Me.fraPrinter)
        Me.Controls.Add(Me.picContactData)
        Me.Controls.Add(Me.fraContactOptions)
        Me.Controls.Add(Me.picFolderData)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(43, 60)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintWizard20"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Phone Book Wizard"
        CType(Me.FormatPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picContactData.ResumeLayout(False)
        Me.picContactData.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.AFrame.ResumeLayout(False)
        Me.AFrame.PerformLayout()
        Me.PFrame.ResumeLayout(False)
        Me.PFrame.PerformLayout()
        Me.fraContactOptions.ResumeLayout(False)
        Me.fraContactOptions.PerformLayout()
        Me.fraListingOptions.ResumeLayout(False)
        Me.fraListingOptions.PerformLayout()
        Me.fraPrinter.ResumeLayout(False)
        Me.fraPrinter.PerformLayout()
        CType(Me.sptNumCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picPaperFormat.ResumeLayout(False)
        Me.picPaperFormat.PerformLayout()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.picFolderData.ResumeLayout(False)
        Me.picFolderData.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents cmdNext As System.Windows.Forms.Button
    Private WithEvents FormatPic As System.Windows.Forms.PictureBox
    Private WithEvents cmdFinish As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdBack As System.Windows.Forms.Button
    Private WithEvents cboAddress As System.Windows.Forms.ComboBox
    Private WithEvents chkACounty As System.Windows.Forms.CheckBox
    Private WithEvents ATypeChk As System.Windows.Forms.CheckBox
    Private WithEvents AFrame As System.Windows.Forms.GroupBox
    Private WithEvents lstContactData As System.Windows.Forms.CheckedListBox
    Private WithEvents chkUseBlankPhones As System.Windows.Forms.CheckBox
    Private WithEvents cboPhoneNumber As System.Windows.Forms.ComboBox
    Private WithEvents PFrame As System.Windows.Forms.GroupBox
    Private WithEvents lblOtherData As System.Windows.Forms.Label
    Private WithEvents lblAlwaysName As System.Windows.Forms.Label
    Private WithEvents lblDataOpt As System.Windows.Forms.Label
    Private WithEvents picContactData As System.Windows.Forms.Panel
    Private WithEvents LinesChk As System.Windows.Forms.CheckBox
    Private WithEvents PhoneRightChk As System.Windows.Forms.CheckBox
    Private WithEvents AlphaPageChk As System.Windows.Forms.CheckBox
    Private WithEvents BoldNameChk As System.Windows.Forms.CheckBox
    Private WithEvents PerPageChk As System.Windows.Forms.CheckBox
    Private WithEvents AlphaHeadChk As System.Windows.Forms.CheckBox
    Private WithEvents KeepChk As System.Windows.Forms.CheckBox
    Private WithEvents fraContactOptions As System.Windows.Forms.GroupBox
    Private WithEvents NumChk As System.Windows.Forms.CheckBox
    Private WithEvents SRBoldChk As System.Windows.Forms.CheckBox
    Private WithEvents BlankChk As System.Windows.Forms.CheckBox
    Private WithEvents fraListingOptions As System.Windows.Forms.GroupBox
    Private WithEvents cmdPrinter As System.Windows.Forms.Button
    Private WithEvents PrnLab As System.Windows.Forms.Label
    Private WithEvents fraPrinter As System.Windows.Forms.GroupBox
    Private WithEvents cmdDeleteFormat As System.Windows.Forms.Button
    Private WithEvents CatCom As System.Windows.Forms.ComboBox
    Private WithEvents cmdEditFormat As System.Windows.Forms.Button
    Private WithEvents cmdNewFormat As System.Windows.Forms.Button
    Private WithEvents FormatCom As System.Windows.Forms.ComboBox
    Private WithEvents lblPaperFormat As System.Windows.Forms.Label
    Private WithEvents LabelFormatLab As System.Windows.Forms.Label
    Private WithEvents LabelCatLab As System.Windows.Forms.Label
    Private WithEvents picPaperFormat As System.Windows.Forms.Panel
    Private WithEvents DateChk As System.Windows.Forms.CheckBox
    Private WithEvents PageChk As System.Windows.Forms.CheckBox
    Private WithEvents HeaderText As System.Windows.Forms.TextBox
    Private WithEvents HeaderLab As System.Windows.Forms.Label
    Private WithEvents fraHeader As System.Windows.Forms.GroupBox
    Private WithEvents cmdFoldersNone As System.Windows.Forms.Button
    Private WithEvents cmdFoldersAll As System.Windows.Forms.Button
    Private WithEvents chkFolderLists As System.Windows.Forms.CheckBox
    Private WithEvents lstFolderData As System.Windows.Forms.CheckedListBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents picFolderData As System.Windows.Forms.Panel
    Private WithEvents lblFormatTitle2 As System.Windows.Forms.Label
    Private WithEvents lblFormatTitle1 As System.Windows.Forms.Label
    Private WithEvents chkIsPrintPreview As System.Windows.Forms.CheckBox
    Private WithEvents sptNumCopies As System.Windows.Forms.NumericUpDown
    Private WithEvents lblNumCopies As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel3 As System.Windows.Forms.Panel
End Class
End Namespace
