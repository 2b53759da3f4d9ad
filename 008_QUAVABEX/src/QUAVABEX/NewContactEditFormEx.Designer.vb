Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewContactEditFormEx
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.radATypeBusiness = New System.Windows.Forms.RadioButton()
        Me.radATypeHome = New System.Windows.Forms.RadioButton()
        Me.txtWebsite = New QUAVABEX.FieldTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtEmail = New QUAVABEX.FieldTextBox()
        Me.txtStreet1 = New QUAVABEX.FieldTextBox()
        Me.txtPosition = New QUAVABEX.FieldTextBox()
        Me.txtCountry = New QUAVABEX.FieldTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStreet2 = New QUAVABEX.FieldTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtZip = New QUAVABEX.FieldTextBox()
        Me.txtCounty = New QUAVABEX.FieldTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtDept = New QUAVABEX.FieldTextBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtState = New QUAVABEX.FieldTextBox()
        Me.txtCity = New QUAVABEX.FieldTextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLast = New QUAVABEX.FieldTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFirst = New QUAVABEX.FieldTextBox()
        Me.txtMiddle = New QUAVABEX.FieldTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTitle = New QUAVABEX.FieldTextBox()
        Me.txtPhoneMobile = New QUAVABEX.FieldTextBox()
        Me.txtPhoneBusiness = New QUAVABEX.FieldTextBox()
        Me.txtPhoneOther = New QUAVABEX.FieldTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtPhoneHome = New QUAVABEX.FieldTextBox()
        Me.txtCompany = New QUAVABEX.FieldTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPost = New QUAVABEX.FieldTextBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.chkAutoText = New System.Windows.Forms.CheckBox()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblSubHeading = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSaveAndFind = New System.Windows.Forms.Button()
        Me.btnSaveAndEdit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkMyPB = New System.Windows.Forms.CheckBox()
        Me.btnParse = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHeading, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSubHeading, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkMyPB, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 33, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 661)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 93)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(678, 565)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtWebsite, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.txtEmail, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtStreet1, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPosition, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtCountry, 1, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 0, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtStreet2, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel7, 1, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.txtDept, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel8, 1, 9)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(342, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 13
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(333, 362)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(3, 121)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(63, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Type"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(3, 64)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(63, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Website"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.radATypeBusiness, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.radATypeHome, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(72, 120)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(148, 27)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'radATypeBusiness
        '
        Me.radATypeBusiness.AutoSize = True
        Me.radATypeBusiness.Checked = True
        Me.radATypeBusiness.Location = New System.Drawing.Point(3, 3)
        Me.radATypeBusiness.Name = "radATypeBusiness"
        Me.radATypeBusiness.Size = New System.Drawing.Size(75, 21)
        Me.radATypeBusiness.TabIndex = 0
        Me.radATypeBusiness.TabStop = True
        Me.radATypeBusiness.Text = "Business"
        Me.radATypeBusiness.UseVisualStyleBackColor = True
        '
        'radATypeHome
        '
        Me.radATypeHome.AutoSize = True
        Me.radATypeHome.Location = New System.Drawing.Point(84, 3)
        Me.radATypeHome.Name = "radATypeHome"
        Me.radATypeHome.Size = New System.Drawing.Size(61, 21)
        Me.radATypeHome.TabIndex = 1
        Me.radATypeHome.Text = "Home"
        Me.radATypeHome.UseVisualStyleBackColor = True
        '
        'txtWebsite
        '
        Me.txtWebsite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWebsite.DisableAutoText = False
        Me.txtWebsite.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtWebsite.IsPhoneNumber = False
        Me.txtWebsite.ListItems = Nothing
        Me.txtWebsite.Location = New System.Drawing.Point(72, 63)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(260, 25)
        Me.txtWebsite.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Location = New System.Drawing.Point(3, 250)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(63, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Street 2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Location = New System.Drawing.Point(3, 30)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label15.Size = New System.Drawing.Size(63, 20)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Email"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(72, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label16.Size = New System.Drawing.Size(138, 26)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Email and Website"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Location = New System.Drawing.Point(3, 222)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label17.Size = New System.Drawing.Size(63, 20)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Street 1"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.Location = New System.Drawing.Point(3, 278)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label19.Size = New System.Drawing.Size(63, 20)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "City/State"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.DisableAutoText = False
        Me.txtEmail.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtEmail.IsPhoneNumber = False
        Me.txtEmail.ListItems = Nothing
        Me.txtEmail.Location = New System.Drawing.Point(72, 29)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(260, 25)
        Me.txtEmail.TabIndex = 0
        '
        'txtStreet1
        '
        Me.txtStreet1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStreet1.DisableAutoText = False
        Me.txtStreet1.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtStreet1.IsPhoneNumber = False
        Me.txtStreet1.ListItems = Nothing
        Me.txtStreet1.Location = New System.Drawing.Point(72, 221)
        Me.txtStreet1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtStreet1.Name = "txtStreet1"
        Me.txtStreet1.Size = New System.Drawing.Size(260, 25)
        Me.txtStreet1.TabIndex = 5
        '
        'txtPosition
        '
        Me.txtPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPosition.DisableAutoText = False
        Me.txtPosition.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtPosition.IsPhoneNumber = False
        Me.txtPosition.ListItems = Nothing
        Me.txtPosition.Location = New System.Drawing.Point(72, 153)
        Me.txtPosition.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(260, 25)
        Me.txtPosition.TabIndex = 3
        '
        'txtCountry
        '
        Me.txtCountry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCountry.DisableAutoText = False
        Me.txtCountry.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtCountry.IsPhoneNumber = False
        Me.txtCountry.ListItems = Nothing
        Me.txtCountry.Location = New System.Drawing.Point(72, 333)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(260, 25)
        Me.txtCountry.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.Location = New System.Drawing.Point(3, 334)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label22.Size = New System.Drawing.Size(63, 20)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Country"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(72, 91)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label18.Size = New System.Drawing.Size(66, 26)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Address"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(3, 154)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = " Job Title"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStreet2
        '
        Me.txtStreet2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStreet2.DisableAutoText = False
        Me.txtStreet2.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtStreet2.IsPhoneNumber = False
        Me.txtStreet2.ListItems = Nothing
        Me.txtStreet2.Location = New System.Drawing.Point(72, 249)
        Me.txtStreet2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtStreet2.Name = "txtStreet2"
        Me.txtStreet2.Size = New System.Drawing.Size(260, 25)
        Me.txtStreet2.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(3, 306)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(63, 20)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Zip"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.00001!))
        Me.TableLayoutPanel7.Controls.Add(Me.txtZip, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtCounty, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label27, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(69, 302)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(266, 28)
        Me.TableLayoutPanel7.TabIndex = 8
        '
        'txtZip
        '
        Me.txtZip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZip.DisableAutoText = False
        Me.txtZip.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtZip.IsPhoneNumber = False
        Me.txtZip.ListItems = Nothing
        Me.txtZip.Location = New System.Drawing.Point(3, 3)
        Me.txtZip.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(96, 25)
        Me.txtZip.TabIndex = 7
        '
        'txtCounty
        '
        Me.txtCounty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCounty.DisableAutoText = False
        Me.txtCounty.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtCounty.IsPhoneNumber = False
        Me.txtCounty.ListItems = Nothing
        Me.txtCounty.Location = New System.Drawing.Point(165, 3)
        Me.txtCounty.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Size = New System.Drawing.Size(98, 25)
        Me.txtCounty.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(105, 4)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Padding = New System.Windows.Forms.Padding(6, 3, 0, 0)
        Me.Label27.Size = New System.Drawing.Size(54, 20)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "County"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.Location = New System.Drawing.Point(3, 188)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label20.Size = New System.Drawing.Size(63, 20)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Dept"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDept
        '
        Me.txtDept.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDept.DisableAutoText = False
        Me.txtDept.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtDept.IsPhoneNumber = False
        Me.txtDept.ListItems = Nothing
        Me.txtDept.Location = New System.Drawing.Point(72, 187)
        Me.txtDept.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtDept.Name = "txtDept"
        Me.txtDept.Size = New System.Drawing.Size(260, 25)
        Me.txtDept.TabIndex = 4
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.txtState, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtCity, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(69, 274)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(266, 28)
        Me.TableLayoutPanel8.TabIndex = 7
        '
        'txtState
        '
        Me.txtState.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtState.DisableAutoText = False
        Me.txtState.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtState.IsPhoneNumber = False
        Me.txtState.ListItems = Nothing
        Me.txtState.Location = New System.Drawing.Point(136, 3)
        Me.txtState.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(127, 25)
        Me.txtState.TabIndex = 1
        '
        'txtCity
        '
        Me.txtCity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCity.DisableAutoText = False
        Me.txtCity.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtCity.IsPhoneNumber = False
        Me.txtCity.ListItems = Nothing
        Me.txtCity.Location = New System.Drawing.Point(3, 3)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(127, 25)
        Me.txtCity.TabIndex = 0
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.txtLast, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFirst, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtMiddle, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Label13, 1, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.Label14, 0, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.Label23, 0, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.Label24, 0, 10)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTitle, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPhoneMobile, 1, 8)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPhoneBusiness, 1, 9)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPhoneOther, 1, 11)
        Me.TableLayoutPanel5.Controls.Add(Me.Label25, 0, 11)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPhoneHome, 1, 10)
        Me.TableLayoutPanel5.Controls.Add(Me.txtCompany, 1, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPost, 1, 5)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 12
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(333, 362)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'txtLast
        '
        Me.txtLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLast.DisableAutoText = False
        Me.txtLast.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtLast.IsPhoneNumber = False
        Me.txtLast.ListItems = Nothing
        Me.txtLast.Location = New System.Drawing.Point(73, 113)
        Me.txtLast.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtLast.Name = "txtLast"
        Me.txtLast.Size = New System.Drawing.Size(257, 25)
        Me.txtLast.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(3, 114)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Last"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(3, 58)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "First"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirst
        '
        Me.txtFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirst.DisableAutoText = False
        Me.txtFirst.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtFirst.IsPhoneNumber = False
        Me.txtFirst.ListItems = Nothing
        Me.txtFirst.Location = New System.Drawing.Point(73, 57)
        Me.txtFirst.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(257, 25)
        Me.txtFirst.TabIndex = 1
        '
        'txtMiddle
        '
        Me.txtMiddle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMiddle.DisableAutoText = False
        Me.txtMiddle.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtMiddle.IsPhoneNumber = False
        Me.txtMiddle.ListItems = Nothing
        Me.txtMiddle.Location = New System.Drawing.Point(73, 85)
        Me.txtMiddle.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtMiddle.Name = "txtMiddle"
        Me.txtMiddle.Size = New System.Drawing.Size(257, 25)
        Me.txtMiddle.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Location = New System.Drawing.Point(3, 86)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(64, 20)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Middle"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Location = New System.Drawing.Point(3, 30)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(64, 20)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Title (Mr.)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(73, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(151, 26)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Name and Company"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Location = New System.Drawing.Point(3, 142)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(64, 20)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Post (Jr.)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(73, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(122, 26)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Phone Numbers"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Location = New System.Drawing.Point(3, 233)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label14.Size = New System.Drawing.Size(64, 20)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Mobile"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label23.Location = New System.Drawing.Point(3, 267)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label23.Size = New System.Drawing.Size(64, 20)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "Business"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Location = New System.Drawing.Point(3, 301)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label24.Size = New System.Drawing.Size(64, 20)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Home"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitle.DisableAutoText = False
        Me.txtTitle.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtTitle.IsPhoneNumber = False
        Me.txtTitle.ListItems = Nothing
        Me.txtTitle.Location = New System.Drawing.Point(73, 29)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(257, 25)
        Me.txtTitle.TabIndex = 0
        '
        'txtPhoneMobile
        '
        Me.txtPhoneMobile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneMobile.DisableAutoText = False
        Me.txtPhoneMobile.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtPhoneMobile.IsPhoneNumber = False
        Me.txtPhoneMobile.ListItems = Nothing
        Me.txtPhoneMobile.Location = New System.Drawing.Point(73, 232)
        Me.txtPhoneMobile.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtPhoneMobile.Name = "txtPhoneMobile"
        Me.txtPhoneMobile.Size = New System.Drawing.Size(257, 25)
        Me.txtPhoneMobile.TabIndex = 6
        '
        'txtPhoneBusiness
        '
        Me.txtPhoneBusiness.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneBusiness.DisableAutoText = False
        Me.txtPhoneBusiness.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtPhoneBusiness.IsPhoneNumber = False
        Me.txtPhoneBusiness.ListItems = Nothing
        Me.txtPhoneBusiness.Location = New System.Drawing.Point(73, 266)
        Me.txtPhoneBusiness.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtPhoneBusiness.Name = "txtPhoneBusiness"
        Me.txtPhoneBusiness.Size = New System.Drawing.Size(257, 25)
        Me.txtPhoneBusiness.TabIndex = 7
        '
        'txtPhoneOther
        '
        Me.txtPhoneOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneOther.DisableAutoText = False
        Me.txtPhoneOther.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtPhoneOther.IsPhoneNumber = False
        Me.txtPhoneOther.ListItems = Nothing
        Me.txtPhoneOther.Location = New System.Drawing.Point(73, 334)
        Me.txtPhoneOther.Name = "txtPhoneOther"
        Me.txtPhoneOther.Size = New System.Drawing.Size(257, 25)
        Me.txtPhoneOther.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.Location = New System.Drawing.Point(3, 335)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label25.Size = New System.Drawing.Size(64, 20)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Other"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPhoneHome
        '
        Me.txtPhoneHome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhoneHome.DisableAutoText = False
        Me.txtPhoneHome.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtPhoneHome.IsPhoneNumber = False
        Me.txtPhoneHome.ListItems = Nothing
        Me.txtPhoneHome.Location = New System.Drawing.Point(73, 300)
        Me.txtPhoneHome.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtPhoneHome.Name = "txtPhoneHome"
        Me.txtPhoneHome.Size = New System.Drawing.Size(257, 25)
        Me.txtPhoneHome.TabIndex = 8
        '
        'txtCompany
        '
        Me.txtCompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompany.DisableAutoText = False
        Me.txtCompany.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtCompany.IsPhoneNumber = False
        Me.txtCompany.ListItems = Nothing
        Me.txtCompany.Location = New System.Drawing.Point(73, 175)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(257, 25)
        Me.txtCompany.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(3, 176)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Company"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPost
        '
        Me.txtPost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPost.DisableAutoText = False
        Me.txtPost.FieldTextFormat = QUAVABEX.FieldBaseClass.FieldFormatEnum.none
        Me.txtPost.IsPhoneNumber = False
        Me.txtPost.ListItems = Nothing
        Me.txtPost.Location = New System.Drawing.Point(73, 141)
        Me.txtPost.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtPost.Name = "txtPost"
        Me.txtPost.Size = New System.Drawing.Size(257, 25)
        Me.txtPost.TabIndex = 4
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel2.SetColumnSpan(Me.TableLayoutPanel6, 2)
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chkAutoText, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 371)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(672, 191)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label26.Size = New System.Drawing.Size(51, 26)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Notes"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.txtNotes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 164)
        Me.Panel1.TabIndex = 18
        '
        'txtNotes
        '
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(672, 164)
        Me.txtNotes.TabIndex = 0
        '
        'chkAutoText
        '
        Me.chkAutoText.AutoSize = True
        Me.chkAutoText.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAutoText.Location = New System.Drawing.Point(449, 3)
        Me.chkAutoText.Name = "chkAutoText"
        Me.chkAutoText.Size = New System.Drawing.Size(220, 21)
        Me.chkAutoText.TabIndex = 19
        Me.chkAutoText.Text = "Disable Auto Text Formatting (F2)"
        Me.chkAutoText.UseVisualStyleBackColor = True
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Margin = New System.Windows.Forms.Padding(8, 8, 3, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(86, 17)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "New Contact"
        '
        'lblSubHeading
        '
        Me.lblSubHeading.AutoSize = True
        Me.lblSubHeading.Location = New System.Drawing.Point(8, 33)
        Me.lblSubHeading.Margin = New System.Windows.Forms.Padding(8, 0, 6, 13)
        Me.lblSubHeading.Name = "lblSubHeading"
        Me.lblSubHeading.Size = New System.Drawing.Size(628, 17)
        Me.lblSubHeading.TabIndex = 1
        Me.lblSubHeading.Text = "After saving, you can edit the contact to add more street addresses, emails, webs" & _
            "ites and phone numbers."
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOK)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSaveAndFind)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSaveAndEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnParse)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(692, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel1, 4)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(89, 323)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(3, 3)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 43)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnSaveAndFind
        '
        Me.btnSaveAndFind.Location = New System.Drawing.Point(3, 67)
        Me.btnSaveAndFind.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnSaveAndFind.Name = "btnSaveAndFind"
        Me.btnSaveAndFind.Size = New System.Drawing.Size(83, 53)
        Me.btnSaveAndFind.TabIndex = 1
        Me.btnSaveAndFind.Text = "Save and Find"
        Me.btnSaveAndFind.UseVisualStyleBackColor = True
        '
        'btnSaveAndEdit
        '
        Me.btnSaveAndEdit.Location = New System.Drawing.Point(3, 141)
        Me.btnSaveAndEdit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnSaveAndEdit.Name = "btnSaveAndEdit"
        Me.btnSaveAndEdit.Size = New System.Drawing.Size(83, 53)
        Me.btnSaveAndEdit.TabIndex = 2
        Me.btnSaveAndEdit.Text = "Save and Edit"
        Me.btnSaveAndEdit.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(3, 215)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(83, 33)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkMyPB
        '
        Me.chkMyPB.AutoSize = True
        Me.chkMyPB.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkMyPB.Location = New System.Drawing.Point(441, 66)
        Me.chkMyPB.Name = "chkMyPB"
        Me.chkMyPB.Size = New System.Drawing.Size(240, 21)
        Me.chkMyPB.TabIndex = 2
        Me.chkMyPB.Text = "Add New Contact to My Phone Book"
        Me.chkMyPB.UseVisualStyleBackColor = True
        '
        'btnParse
        '
        Me.btnParse.Location = New System.Drawing.Point(3, 269)
        Me.btnParse.Name = "btnParse"
        Me.btnParse.Size = New System.Drawing.Size(83, 51)
        Me.btnParse.TabIndex = 4
        Me.btnParse.Text = "Paste Options"
        Me.btnParse.UseVisualStyleBackColor = True
        '
        'NewContactEditFormEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(784, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "NewContactEditFormEx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Contact"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSubHeading As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As QUAVABEX.FieldTextBox
    Friend WithEvents txtStreet1 As QUAVABEX.FieldTextBox
    Friend WithEvents txtDept As QUAVABEX.FieldTextBox
    Friend WithEvents txtCountry As QUAVABEX.FieldTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtStreet2 As QUAVABEX.FieldTextBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtLast As QUAVABEX.FieldTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFirst As QUAVABEX.FieldTextBox
    Friend WithEvents txtMiddle As QUAVABEX.FieldTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As QUAVABEX.FieldTextBox
    Friend WithEvents txtPosition As QUAVABEX.FieldTextBox
    Friend WithEvents txtPhoneMobile As QUAVABEX.FieldTextBox
    Friend WithEvents txtPhoneBusiness As QUAVABEX.FieldTextBox
    Friend WithEvents txtPhoneOther As QUAVABEX.FieldTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneHome As QUAVABEX.FieldTextBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveAndEdit As System.Windows.Forms.Button
    Friend WithEvents btnSaveAndFind As System.Windows.Forms.Button
    Friend WithEvents txtCompany As QUAVABEX.FieldTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPost As QUAVABEX.FieldTextBox
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAutoText As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents radATypeBusiness As System.Windows.Forms.RadioButton
    Friend WithEvents radATypeHome As System.Windows.Forms.RadioButton
    Friend WithEvents txtWebsite As QUAVABEX.FieldTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtZip As QUAVABEX.FieldTextBox
    Friend WithEvents txtCounty As QUAVABEX.FieldTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtState As FieldTextBox
    Friend WithEvents txtCity As FieldTextBox
    Friend WithEvents chkMyPB As System.Windows.Forms.CheckBox
    Friend WithEvents btnParse As System.Windows.Forms.Button
End Class
End Namespace
