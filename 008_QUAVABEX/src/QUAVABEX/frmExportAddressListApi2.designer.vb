Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportAddressListApi2
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private WithEvents cboExportFormat As System.Windows.Forms.ComboBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdStart As System.Windows.Forms.Button
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents tabAddress As System.Windows.Forms.TabPage
    Private WithEvents chkCounty As System.Windows.Forms.CheckBox
    Private WithEvents chkCountry As System.Windows.Forms.CheckBox
    Private WithEvents chkZip As System.Windows.Forms.CheckBox
    Private WithEvents chkState As System.Windows.Forms.CheckBox
    Private WithEvents chkCity As System.Windows.Forms.CheckBox
    Private WithEvents chkCSZ As System.Windows.Forms.CheckBox
    Private WithEvents chkStreetB As System.Windows.Forms.CheckBox
    Private WithEvents chkStreetA As System.Windows.Forms.CheckBox
    Private WithEvents chkDept As System.Windows.Forms.CheckBox
    Private WithEvents chkCompany As System.Windows.Forms.CheckBox
    Private WithEvents chkPosition As System.Windows.Forms.CheckBox
    Private WithEvents chkDataType As System.Windows.Forms.CheckBox
    Private WithEvents tabOther As System.Windows.Forms.TabPage
    Private WithEvents chkMyNotes As System.Windows.Forms.CheckBox
    Private WithEvents chkNotes As System.Windows.Forms.CheckBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents tabCustom As System.Windows.Forms.TabPage
    Private WithEvents cmdSelectAll As System.Windows.Forms.Button
    Private WithEvents cmdClearAll As System.Windows.Forms.Button
    Private WithEvents lstCustom As System.Windows.Forms.CheckedListBox
    Private WithEvents lblCustom As System.Windows.Forms.Label
    Private WithEvents sptCats As System.Windows.Forms.NumericUpDown
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents sptWeb As System.Windows.Forms.NumericUpDown
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents sptEmail As System.Windows.Forms.NumericUpDown
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents sptPhone As System.Windows.Forms.NumericUpDown
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents sptAddress As System.Windows.Forms.NumericUpDown
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkConvertState As System.Windows.Forms.CheckBox
    Private WithEvents chkStreetAB As System.Windows.Forms.CheckBox
    Friend WithEvents tabName As System.Windows.Forms.TabPage
    Private WithEvents chkNameFull As System.Windows.Forms.CheckBox
    Private WithEvents chkNameLastFirst As System.Windows.Forms.CheckBox
    Private WithEvents chkNameFirstLast As System.Windows.Forms.CheckBox
    Private WithEvents chkNameCompany As System.Windows.Forms.CheckBox
    Private WithEvents chkNameNick As System.Windows.Forms.CheckBox
    Private WithEvents chkNamePost As System.Windows.Forms.CheckBox
    Private WithEvents chkNameLast As System.Windows.Forms.CheckBox
    Private WithEvents chkNameMiddle As System.Windows.Forms.CheckBox
    Private WithEvents chkNameFirst As System.Windows.Forms.CheckBox
    Private WithEvents chkNameTitle As System.Windows.Forms.CheckBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents tabLogs As System.Windows.Forms.TabPage
    Friend WithEvents btnCopyLog As System.Windows.Forms.Button
    Friend WithEvents txtLogDetail As System.Windows.Forms.TextBox
    Friend WithEvents cboLogs As System.Windows.Forms.ComboBox
    Friend WithEvents chkGetAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnGet As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboExportFormat = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabName = New System.Windows.Forms.TabPage()
        Me.chkNameFull = New System.Windows.Forms.CheckBox()
        Me.chkNameLastFirst = New System.Windows.Forms.CheckBox()
        Me.chkNameFirstLast = New System.Windows.Forms.CheckBox()
        Me.chkNameCompany = New System.Windows.Forms.CheckBox()
        Me.chkNameNick = New System.Windows.Forms.CheckBox()
        Me.chkNamePost = New System.Windows.Forms.CheckBox()
        Me.chkNameLast = New System.Windows.Forms.CheckBox()
        Me.chkNameMiddle = New System.Windows.Forms.CheckBox()
        Me.chkNameFirst = New System.Windows.Forms.CheckBox()
        Me.chkNameTitle = New System.Windows.Forms.CheckBox()
        Me.tabAddress = New System.Windows.Forms.TabPage()
        Me.chkStreetAB = New System.Windows.Forms.CheckBox()
        Me.chkConvertState = New System.Windows.Forms.CheckBox()
        Me.sptAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkCounty = New System.Windows.Forms.CheckBox()
        Me.chkCountry = New System.Windows.Forms.CheckBox()
        Me.chkZip = New System.Windows.Forms.CheckBox()
        Me.chkState = New System.Windows.Forms.CheckBox()
        Me.chkCity = New System.Windows.Forms.CheckBox()
        Me.chkCSZ = New System.Windows.Forms.CheckBox()
        Me.chkStreetB = New System.Windows.Forms.CheckBox()
        Me.chkStreetA = New System.Windows.Forms.CheckBox()
        Me.chkDept = New System.Windows.Forms.CheckBox()
        Me.chkCompany = New System.Windows.Forms.CheckBox()
        Me.chkPosition = New System.Windows.Forms.CheckBox()
        Me.chkDataType = New System.Windows.Forms.CheckBox()
        Me.tabOther = New System.Windows.Forms.TabPage()
        Me.sptCats = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.sptWeb = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.sptEmail = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.sptPhone = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkMyNotes = New System.Windows.Forms.CheckBox()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabCustom = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstCustom = New System.Windows.Forms.CheckedListBox()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdClearAll = New System.Windows.Forms.Button()
        Me.lblCustom = New System.Windows.Forms.Label()
        Me.tabLogs = New System.Windows.Forms.TabPage()
        Me.btnCopyLog = New System.Windows.Forms.Button()
        Me.txtLogDetail = New System.Windows.Forms.TextBox()
        Me.cboLogs = New System.Windows.Forms.ComboBox()
        Me.chkGetAll = New System.Windows.Forms.CheckBox()
        Me.btnGet = New System.Windows.Forms.Button()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tabName.SuspendLayout()
        Me.tabAddress.SuspendLayout()
        CType(Me.sptAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOther.SuspendLayout()
        CType(Me.sptCats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCustom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabLogs.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboExportFormat
        '
        Me.cboExportFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboExportFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboExportFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboExportFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExportFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboExportFormat.Location = New System.Drawing.Point(97, 53)
        Me.cboExportFormat.Name = "cboExportFormat"
        Me.cboExportFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboExportFormat.Size = New System.Drawing.Size(402, 25)
        Me.cboExportFormat.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(523, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 31
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(523, 8)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(89, 33)
        Me.cmdStart.TabIndex = 30
        Me.cmdStart.Text = "&Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(72, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "&File Format"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabName)
        Me.TabControl1.Controls.Add(Me.tabAddress)
        Me.TabControl1.Controls.Add(Me.tabOther)
        Me.TabControl1.Controls.Add(Me.tabCustom)
        Me.TabControl1.Controls.Add(Me.tabLogs)
        Me.TabControl1.Location = New System.Drawing.Point(5, 87)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(611, 415)
        Me.TabControl1.TabIndex = 34
        '
        'tabName
        '
        Me.tabName.Controls.Add(Me.chkNameFull)
        Me.tabName.Controls.Add(Me.chkNameLastFirst)
        Me.tabName.Controls.Add(Me.chkNameFirstLast)
        Me.tabName.Controls.Add(Me.chkNameCompany)
        Me.tabName.Controls.Add(Me.chkNameNick)
        Me.tabName.Controls.Add(Me.chkNamePost)
        Me.tabName.Controls.Add(Me.chkNameLast)
        Me.tabName.Controls.Add(Me.chkNameMiddle)
        Me.tabName.Controls.Add(Me.chkNameFirst)
        Me.tabName.Controls.Add(Me.chkNameTitle)
        Me.tabName.Location = New System.Drawing.Point(4, 26)
        Me.tabName.Name = "tabName"
        Me.tabName.Padding = New System.Windows.Forms.Padding(3)
        Me.tabName.Size = New System.Drawing.Size(603, 385)
        Me.tabName.TabIndex = 3
        Me.tabName.Text = "Name"
        Me.tabName.UseVisualStyleBackColor = True
        '
        'chkNameFull
        '
        Me.chkNameFull.AutoSize = True
        Me.chkNameFull.BackColor = System.Drawing.Color.Transparent
        Me.chkNameFull.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameFull.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameFull.Location = New System.Drawing.Point(59, 271)
        Me.chkNameFull.Name = "chkNameFull"
        Me.chkNameFull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameFull.Size = New System.Drawing.Size(180, 21)
        Me.chkNameFull.TabIndex = 33
        Me.chkNameFull.Text = "Title First Middle Last Post"
        Me.chkNameFull.UseVisualStyleBackColor = False
        '
        'chkNameLastFirst
        '
        Me.chkNameLastFirst.AutoSize = True
        Me.chkNameLastFirst.BackColor = System.Drawing.Color.Transparent
        Me.chkNameLastFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameLastFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameLastFirst.Location = New System.Drawing.Point(59, 244)
        Me.chkNameLastFirst.Name = "chkNameLastFirst"
        Me.chkNameLastFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameLastFirst.Size = New System.Drawing.Size(81, 21)
        Me.chkNameLastFirst.TabIndex = 32
        Me.chkNameLastFirst.Text = "Last, First"
        Me.chkNameLastFirst.UseVisualStyleBackColor = False
        '
        'chkNameFirstLast
        '
        Me.chkNameFirstLast.AutoSize = True
        Me.chkNameFirstLast.BackColor = System.Drawing.Color.Transparent
        Me.chkNameFirstLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameFirstLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameFirstLast.Location = New System.Drawing.Point(59, 217)
        Me.chkNameFirstLast.Name = "chkNameFirstLast"
        Me.chkNameFirstLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameFirstLast.Size = New System.Drawing.Size(78, 21)
        Me.chkNameFirstLast.TabIndex = 30
        Me.chkNameFirstLast.Text = "First Last"
        Me.chkNameFirstLast.UseVisualStyleBackColor = False
        '
        'chkNameCompany
        '
        Me.chkNameCompany.AutoSize = True
        Me.chkNameCompany.BackColor = System.Drawing.Color.Transparent
        Me.chkNameCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameCompany.Location = New System.Drawing.Point(59, 190)
        Me.chkNameCompany.Name = "chkNameCompany"
        Me.chkNameCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameCompany.Size = New System.Drawing.Size(123, 21)
        Me.chkNameCompany.TabIndex = 29
        Me.chkNameCompany.Text = "Company Listing"
        Me.chkNameCompany.UseVisualStyleBackColor = False
        '
        'chkNameNick
        '
        Me.chkNameNick.AutoSize = True
        Me.chkNameNick.BackColor = System.Drawing.Color.Transparent
        Me.chkNameNick.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameNick.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameNick.Location = New System.Drawing.Point(59, 163)
        Me.chkNameNick.Name = "chkNameNick"
        Me.chkNameNick.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameNick.Size = New System.Drawing.Size(84, 21)
        Me.chkNameNick.TabIndex = 28
        Me.chkNameNick.Text = "Nickname"
        Me.chkNameNick.UseVisualStyleBackColor = False
        '
        'chkNamePost
        '
        Me.chkNamePost.AutoSize = True
        Me.chkNamePost.BackColor = System.Drawing.Color.Transparent
        Me.chkNamePost.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNamePost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNamePost.Location = New System.Drawing.Point(59, 136)
        Me.chkNamePost.Name = "chkNamePost"
        Me.chkNamePost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNamePost.Size = New System.Drawing.Size(118, 21)
        Me.chkNamePost.TabIndex = 27
        Me.chkNamePost.Text = "Post (e.g. Ph.D.)"
        Me.chkNamePost.UseVisualStyleBackColor = False
        '
        'chkNameLast
        '
        Me.chkNameLast.AutoSize = True
        Me.chkNameLast.BackColor = System.Drawing.Color.Transparent
        Me.chkNameLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameLast.Location = New System.Drawing.Point(59, 109)
        Me.chkNameLast.Name = "chkNameLast"
        Me.chkNameLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameLast.Size = New System.Drawing.Size(50, 21)
        Me.chkNameLast.TabIndex = 26
        Me.chkNameLast.Text = "Last"
        Me.chkNameLast.UseVisualStyleBackColor = False
        '
        'chkNameMiddle
        '
        Me.chkNameMiddle.AutoSize = True
        Me.chkNameMiddle.BackColor = System.Drawing.Color.Transparent
        Me.chkNameMiddle.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameMiddle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameMiddle.Location = New System.Drawing.Point(59, 82)
        Me.chkNameMiddle.Name = "chkNameMiddle"
        Me.chkNameMiddle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameMiddle.Size = New System.Drawing.Size(68, 21)
        Me.chkNameMiddle.TabIndex = 25
        Me.chkNameMiddle.Text = "Middle"
        Me.chkNameMiddle.UseVisualStyleBackColor = False
        '
        'chkNameFirst
        '
        Me.chkNameFirst.AutoSize = True
        Me.chkNameFirst.BackColor = System.Drawing.Color.Transparent
        Me.chkNameFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameFirst.Location = New System.Drawing.Point(59, 55)
        Me.chkNameFirst.Name = "chkNameFirst"
        Me.chkNameFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameFirst.Size = New System.Drawing.Size(51, 21)
        Me.chkNameFirst.TabIndex = 24
        Me.chkNameFirst.Text = "First"
        Me.chkNameFirst.UseVisualStyleBackColor = False
        '
        'chkNameTitle
        '
        Me.chkNameTitle.AutoSize = True
        Me.chkNameTitle.BackColor = System.Drawing.Color.Transparent
        Me.chkNameTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNameTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNameTitle.Location = New System.Drawing.Point(59, 28)
        Me.chkNameTitle.Name = "chkNameTitle"
        Me.chkNameTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNameTitle.Size = New System.Drawing.Size(141, 21)
        Me.chkNameTitle.TabIndex = 23
        Me.chkNameTitle.Text = "Title (e.g. Mr., Mrs.)"
        Me.chkNameTitle.UseVisualStyleBackColor = False
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.chkStreetAB)
        Me.tabAddress.Controls.Add(Me.chkConvertState)
        Me.tabAddress.Controls.Add(Me.sptAddress)
        Me.tabAddress.Controls.Add(Me.Label13)
        Me.tabAddress.Controls.Add(Me.chkCounty)
        Me.tabAddress.Controls.Add(Me.chkCountry)
        Me.tabAddress.Controls.Add(Me.chkZip)
        Me.tabAddress.Controls.Add(Me.chkState)
        Me.tabAddress.Controls.Add(Me.chkCity)
        Me.tabAddress.Controls.Add(Me.chkCSZ)
        Me.tabAddress.Controls.Add(Me.chkStreetB)
        Me.tabAddress.Controls.Add(Me.chkStreetA)
        Me.tabAddress.Controls.Add(Me.chkDept)
        Me.tabAddress.Controls.Add(Me.chkCompany)
        Me.tabAddress.Controls.Add(Me.chkPosition)
        Me.tabAddress.Controls.Add(Me.chkDataType)
        Me.tabAddress.Location = New System.Drawing.Point(4, 26)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAddress.Size = New System.Drawing.Size(603, 385)
        Me.tabAddress.TabIndex = 0
        Me.tabAddress.Text = "Address"
        Me.tabAddress.UseVisualStyleBackColor = True
        '
        'chkStreetAB
        '
        Me.chkStreetAB.AutoSize = True
        Me.chkStreetAB.BackColor = System.Drawing.Color.Transparent
        Me.chkStreetAB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStreetAB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStreetAB.Location = New System.Drawing.Point(48, 188)
        Me.chkStreetAB.Name = "chkStreetAB"
        Me.chkStreetAB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStreetAB.Size = New System.Drawing.Size(134, 21)
        Me.chkStreetAB.TabIndex = 57
        Me.chkStreetAB.Text = "Street 1 + Street 2"
        Me.chkStreetAB.UseVisualStyleBackColor = False
        '
        'chkConvertState
        '
        Me.chkConvertState.AutoSize = True
        Me.chkConvertState.Location = New System.Drawing.Point(218, 190)
        Me.chkConvertState.Name = "chkConvertState"
        Me.chkConvertState.Size = New System.Drawing.Size(215, 55)
        Me.chkConvertState.TabIndex = 56
        Me.chkConvertState.Text = "When exporting 'State' convert " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 letter states to full state name " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(e.g. 'ID' to ""Idaho')"
        Me.chkConvertState.UseVisualStyleBackColor = True
        '
        'sptAddress
        '
        Me.sptAddress.Location = New System.Drawing.Point(293, 9)
        Me.sptAddress.Name = "sptAddress"
        Me.sptAddress.Size = New System.Drawing.Size(64, 25)
        Me.sptAddress.TabIndex = 21
        Me.sptAddress.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(73, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(195, 17)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Number of Addresses to Export"
        '
        'chkCounty
        '
        Me.chkCounty.AutoSize = True
        Me.chkCounty.BackColor = System.Drawing.Color.Transparent
        Me.chkCounty.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCounty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCounty.Location = New System.Drawing.Point(248, 164)
        Me.chkCounty.Name = "chkCounty"
        Me.chkCounty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCounty.Size = New System.Drawing.Size(67, 21)
        Me.chkCounty.TabIndex = 33
        Me.chkCounty.Text = "County"
        Me.chkCounty.UseVisualStyleBackColor = False
        '
        'chkCountry
        '
        Me.chkCountry.AutoSize = True
        Me.chkCountry.BackColor = System.Drawing.Color.Transparent
        Me.chkCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCountry.Location = New System.Drawing.Point(248, 140)
        Me.chkCountry.Name = "chkCountry"
        Me.chkCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCountry.Size = New System.Drawing.Size(72, 21)
        Me.chkCountry.TabIndex = 32
        Me.chkCountry.Text = "Country"
        Me.chkCountry.UseVisualStyleBackColor = False
        '
        'chkZip
        '
        Me.chkZip.AutoSize = True
        Me.chkZip.BackColor = System.Drawing.Color.Transparent
        Me.chkZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZip.Location = New System.Drawing.Point(248, 116)
        Me.chkZip.Name = "chkZip"
        Me.chkZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZip.Size = New System.Drawing.Size(45, 21)
        Me.chkZip.TabIndex = 31
        Me.chkZip.Text = "Zip"
        Me.chkZip.UseVisualStyleBackColor = False
        '
        'chkState
        '
        Me.chkState.AutoSize = True
        Me.chkState.BackColor = System.Drawing.Color.Transparent
        Me.chkState.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkState.Location = New System.Drawing.Point(248, 92)
        Me.chkState.Name = "chkState"
        Me.chkState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkState.Size = New System.Drawing.Size(56, 21)
        Me.chkState.TabIndex = 30
        Me.chkState.Text = "State"
        Me.chkState.UseVisualStyleBackColor = False
        '
        'chkCity
        '
        Me.chkCity.AutoSize = True
        Me.chkCity.BackColor = System.Drawing.Color.Transparent
        Me.chkCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCity.Location = New System.Drawing.Point(248, 68)
        Me.chkCity.Name = "chkCity"
        Me.chkCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCity.Size = New System.Drawing.Size(48, 21)
        Me.chkCity.TabIndex = 29
        Me.chkCity.Text = "City"
        Me.chkCity.UseVisualStyleBackColor = False
        '
        'chkCSZ
        '
        Me.chkCSZ.AutoSize = True
        Me.chkCSZ.BackColor = System.Drawing.Color.Transparent
        Me.chkCSZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCSZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCSZ.Location = New System.Drawing.Point(248, 44)
        Me.chkCSZ.Name = "chkCSZ"
        Me.chkCSZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCSZ.Size = New System.Drawing.Size(112, 21)
        Me.chkCSZ.TabIndex = 28
        Me.chkCSZ.Text = "'City, State Zip'"
        Me.chkCSZ.UseVisualStyleBackColor = False
        '
        'chkStreetB
        '
        Me.chkStreetB.AutoSize = True
        Me.chkStreetB.BackColor = System.Drawing.Color.Transparent
        Me.chkStreetB.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStreetB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStreetB.Location = New System.Drawing.Point(48, 164)
        Me.chkStreetB.Name = "chkStreetB"
        Me.chkStreetB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStreetB.Size = New System.Drawing.Size(72, 21)
        Me.chkStreetB.TabIndex = 27
        Me.chkStreetB.Text = "Street 2"
        Me.chkStreetB.UseVisualStyleBackColor = False
        '
        'chkStreetA
        '
        Me.chkStreetA.AutoSize = True
        Me.chkStreetA.BackColor = System.Drawing.Color.Transparent
        Me.chkStreetA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStreetA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStreetA.Location = New System.Drawing.Point(48, 140)
        Me.chkStreetA.Name = "chkStreetA"
        Me.chkStreetA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkStreetA.Size = New System.Drawing.Size(72, 21)
        Me.chkStreetA.TabIndex = 26
        Me.chkStreetA.Text = "Street 1"
        Me.chkStreetA.UseVisualStyleBackColor = False
        '
        'chkDept
        '
        Me.chkDept.AutoSize = True
        Me.chkDept.BackColor = System.Drawing.Color.Transparent
        Me.chkDept.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDept.Location = New System.Drawing.Point(48, 116)
        Me.chkDept.Name = "chkDept"
        Me.chkDept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDept.Size = New System.Drawing.Size(96, 21)
        Me.chkDept.TabIndex = 25
        Me.chkDept.Text = "Department"
        Me.chkDept.UseVisualStyleBackColor = False
        '
        'chkCompany
        '
        Me.chkCompany.AutoSize = True
        Me.chkCompany.BackColor = System.Drawing.Color.Transparent
        Me.chkCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCompany.Location = New System.Drawing.Point(48, 92)
        Me.chkCompany.Name = "chkCompany"
        Me.chkCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCompany.Size = New System.Drawing.Size(82, 21)
        Me.chkCompany.TabIndex = 24
        Me.chkCompany.Text = "Company"
        Me.chkCompany.UseVisualStyleBackColor = False
        '
        'chkPosition
        '
        Me.chkPosition.AutoSize = True
        Me.chkPosition.BackColor = System.Drawing.Color.Transparent
        Me.chkPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPosition.Location = New System.Drawing.Point(48, 68)
        Me.chkPosition.Name = "chkPosition"
        Me.chkPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPosition.Size = New System.Drawing.Size(73, 21)
        Me.chkPosition.TabIndex = 23
        Me.chkPosition.Text = "Position"
        Me.chkPosition.UseVisualStyleBackColor = False
        '
        'chkDataType
        '
        Me.chkDataType.AutoSize = True
        Me.chkDataType.BackColor = System.Drawing.Color.Transparent
        Me.chkDataType.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDataType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDataType.Location = New System.Drawing.Point(48, 44)
        Me.chkDataType.Name = "chkDataType"
        Me.chkDataType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDataType.Size = New System.Drawing.Size(106, 21)
        Me.chkDataType.TabIndex = 22
        Me.chkDataType.Text = "Address Type"
        Me.chkDataType.UseVisualStyleBackColor = False
        '
        'tabOther
        '
        Me.tabOther.Controls.Add(Me.sptCats)
        Me.tabOther.Controls.Add(Me.Label11)
        Me.tabOther.Controls.Add(Me.sptWeb)
        Me.tabOther.Controls.Add(Me.Label10)
        Me.tabOther.Controls.Add(Me.sptEmail)
        Me.tabOther.Controls.Add(Me.Label9)
        Me.tabOther.Controls.Add(Me.sptPhone)
        Me.tabOther.Controls.Add(Me.Label6)
        Me.tabOther.Controls.Add(Me.chkMyNotes)
        Me.tabOther.Controls.Add(Me.chkNotes)
        Me.tabOther.Controls.Add(Me.Label4)
        Me.tabOther.Location = New System.Drawing.Point(4, 26)
        Me.tabOther.Name = "tabOther"
        Me.tabOther.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOther.Size = New System.Drawing.Size(603, 385)
        Me.tabOther.TabIndex = 1
        Me.tabOther.Text = "Other Fields"
        Me.tabOther.UseVisualStyleBackColor = True
        '
        'sptCats
        '
        Me.sptCats.Location = New System.Drawing.Point(157, 148)
        Me.sptCats.Name = "sptCats"
        Me.sptCats.Size = New System.Drawing.Size(64, 25)
        Me.sptCats.TabIndex = 46
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 17)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "Categories"
        '
        'sptWeb
        '
        Me.sptWeb.Location = New System.Drawing.Point(157, 117)
        Me.sptWeb.Name = "sptWeb"
        Me.sptWeb.Size = New System.Drawing.Size(64, 25)
        Me.sptWeb.TabIndex = 45
        Me.sptWeb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 119)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 17)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Web Addresses"
        '
        'sptEmail
        '
        Me.sptEmail.Location = New System.Drawing.Point(157, 86)
        Me.sptEmail.Name = "sptEmail"
        Me.sptEmail.Size = New System.Drawing.Size(64, 25)
        Me.sptEmail.TabIndex = 44
        Me.sptEmail.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 17)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Email Addresses"
        '
        'sptPhone
        '
        Me.sptPhone.Location = New System.Drawing.Point(157, 55)
        Me.sptPhone.Name = "sptPhone"
        Me.sptPhone.Size = New System.Drawing.Size(64, 25)
        Me.sptPhone.TabIndex = 41
        Me.sptPhone.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 17)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Phone Numbers"
        '
        'chkMyNotes
        '
        Me.chkMyNotes.AutoSize = True
        Me.chkMyNotes.BackColor = System.Drawing.Color.Transparent
        Me.chkMyNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMyNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMyNotes.Location = New System.Drawing.Point(266, 90)
        Me.chkMyNotes.Name = "chkMyNotes"
        Me.chkMyNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMyNotes.Size = New System.Drawing.Size(127, 21)
        Me.chkMyNotes.TabIndex = 51
        Me.chkMyNotes.Text = "My Private Notes"
        Me.chkMyNotes.UseVisualStyleBackColor = True
        '
        'chkNotes
        '
        Me.chkNotes.AutoSize = True
        Me.chkNotes.BackColor = System.Drawing.Color.Transparent
        Me.chkNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNotes.Location = New System.Drawing.Point(266, 59)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNotes.Size = New System.Drawing.Size(100, 21)
        Me.chkNotes.TabIndex = 50
        Me.chkNotes.Text = "Public Notes"
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(20, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(320, 17)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Select the maximum number of these items to export."
        '
        'tabCustom
        '
        Me.tabCustom.Controls.Add(Me.Panel1)
        Me.tabCustom.Controls.Add(Me.cmdSelectAll)
        Me.tabCustom.Controls.Add(Me.cmdClearAll)
        Me.tabCustom.Controls.Add(Me.lblCustom)
        Me.tabCustom.Location = New System.Drawing.Point(4, 26)
        Me.tabCustom.Name = "tabCustom"
        Me.tabCustom.Size = New System.Drawing.Size(603, 385)
        Me.tabCustom.TabIndex = 2
        Me.tabCustom.Text = "Custom Fields"
        Me.tabCustom.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lstCustom)
        Me.Panel1.Location = New System.Drawing.Point(15, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(485, 339)
        Me.Panel1.TabIndex = 42
        '
        'lstCustom
        '
        Me.lstCustom.BackColor = System.Drawing.SystemColors.Window
        Me.lstCustom.CheckOnClick = True
        Me.lstCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCustom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCustom.Location = New System.Drawing.Point(0, 0)
        Me.lstCustom.Name = "lstCustom"
        Me.lstCustom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCustom.Size = New System.Drawing.Size(485, 339)
        Me.lstCustom.TabIndex = 39
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(514, 40)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(81, 33)
        Me.cmdSelectAll.TabIndex = 41
        Me.cmdSelectAll.Text = "Select All"
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClearAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAll.Location = New System.Drawing.Point(514, 79)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearAll.Size = New System.Drawing.Size(81, 33)
        Me.cmdClearAll.TabIndex = 40
        Me.cmdClearAll.Text = "Clear All"
        Me.cmdClearAll.UseVisualStyleBackColor = True
        '
        'lblCustom
        '
        Me.lblCustom.AutoSize = True
        Me.lblCustom.BackColor = System.Drawing.Color.Transparent
        Me.lblCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustom.Location = New System.Drawing.Point(12, 12)
        Me.lblCustom.Name = "lblCustom"
        Me.lblCustom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustom.Size = New System.Drawing.Size(207, 17)
        Me.lblCustom.TabIndex = 38
        Me.lblCustom.Text = "Select the Custom Fields to Export"
        '
        'tabLogs
        '
        Me.tabLogs.Controls.Add(Me.btnCopyLog)
        Me.tabLogs.Controls.Add(Me.txtLogDetail)
        Me.tabLogs.Controls.Add(Me.cboLogs)
        Me.tabLogs.Controls.Add(Me.chkGetAll)
        Me.tabLogs.Controls.Add(Me.btnGet)
        Me.tabLogs.Location = New System.Drawing.Point(4, 26)
        Me.tabLogs.Name = "tabLogs"
        Me.tabLogs.Size = New System.Drawing.Size(603, 385)
        Me.tabLogs.TabIndex = 5
        Me.tabLogs.Text = "Export Logs"
        Me.tabLogs.UseVisualStyleBackColor = True
        '
        'btnCopyLog
        '
        Me.btnCopyLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyLog.Location = New System.Drawing.Point(521, 52)
        Me.btnCopyLog.Name = "btnCopyLog"
        Me.btnCopyLog.Size = New System.Drawing.Size(75, 27)
        Me.btnCopyLog.TabIndex = 9
        Me.btnCopyLog.Tag = "Copy the details to the clipboard"
        Me.btnCopyLog.Text = "Copy"
        Me.btnCopyLog.UseVisualStyleBackColor = True
        '
        'txtLogDetail
        '
        Me.txtLogDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogDetail.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogDetail.Location = New System.Drawing.Point(6, 83)
        Me.txtLogDetail.Multiline = True
        Me.txtLogDetail.Name = "txtLogDetail"
        Me.txtLogDetail.ReadOnly = True
        Me.txtLogDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLogDetail.Size = New System.Drawing.Size(589, 299)
        Me.txtLogDetail.TabIndex = 8
        '
        'cboLogs
        '
        Me.cboLogs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLogs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogs.FormattingEnabled = True
        Me.cboLogs.Location = New System.Drawing.Point(6, 53)
        Me.cboLogs.Name = "cboLogs"
        Me.cboLogs.Size = New System.Drawing.Size(509, 25)
        Me.cboLogs.TabIndex = 7
        '
        'chkGetAll
        '
        Me.chkGetAll.AutoSize = True
        Me.chkGetAll.Location = New System.Drawing.Point(154, 14)
        Me.chkGetAll.Name = "chkGetAll"
        Me.chkGetAll.Size = New System.Drawing.Size(300, 21)
        Me.chkGetAll.TabIndex = 6
        Me.chkGetAll.Text = "Get Logs for All Users (option for admins only)"
        Me.chkGetAll.UseVisualStyleBackColor = True
        '
        'btnGet
        '
        Me.btnGet.Location = New System.Drawing.Point(6, 8)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(130, 31)
        Me.btnGet.TabIndex = 5
        Me.btnGet.Text = "Get Export Logs"
        Me.btnGet.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Location = New System.Drawing.Point(303, 8)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(140, 33)
        Me.btnDefault.TabIndex = 35
        Me.btnDefault.Text = "Restore Defaults"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(197, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Export the Current Search Result"
        '
        'frmExportAddressListApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(620, 504)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cboExportFormat)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(636, 400)
        Me.Name = "frmExportAddressListApi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Address List"
        Me.TabControl1.ResumeLayout(False)
        Me.tabName.ResumeLayout(False)
        Me.tabName.PerformLayout()
        Me.tabAddress.ResumeLayout(False)
        Me.tabAddress.PerformLayout()
        CType(Me.sptAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOther.ResumeLayout(False)
        Me.tabOther.PerformLayout()
        CType(Me.sptCats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPhone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCustom.ResumeLayout(False)
        Me.tabCustom.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tabLogs.ResumeLayout(False)
        Me.tabLogs.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
