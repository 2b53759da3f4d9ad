Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintLabelWizard21Api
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
        Me.picState1 = New System.Windows.Forms.Panel
        Me.fraLabelText = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtLabelText = New System.Windows.Forms.TextBox
        Me.fraContact = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.sptContactAddress = New System.Windows.Forms.NumericUpDown
        Me.chkUseContactField5 = New System.Windows.Forms.CheckBox
        Me.cmdContactNext = New System.Windows.Forms.Button
        Me.cmdContactPrev = New System.Windows.Forms.Button
        Me.chkUseContactField0 = New System.Windows.Forms.CheckBox
        Me.chkUseContactField1 = New System.Windows.Forms.CheckBox
        Me.chkUseContactField2 = New System.Windows.Forms.CheckBox
        Me.chkUseContactField3 = New System.Windows.Forms.CheckBox
        Me.chkUseContactField4 = New System.Windows.Forms.CheckBox
        Me.optContactAddress0 = New System.Windows.Forms.RadioButton
        Me.optContactAddress1 = New System.Windows.Forms.RadioButton
        Me.txtContactAddressType = New System.Windows.Forms.TextBox
        Me.chkPostalRegs = New System.Windows.Forms.CheckBox
        Me.chkBarcode = New System.Windows.Forms.CheckBox
        Me.lblNoTextOptions = New System.Windows.Forms.Label
        Me.fraReturnAddress = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtReturnAddress = New System.Windows.Forms.TextBox
        Me.cmdSelectReturnAddress = New System.Windows.Forms.Button
        Me.NextBut = New System.Windows.Forms.Button
        Me.FormatPic = New System.Windows.Forms.PictureBox
        Me.FinBut = New System.Windows.Forms.Button
        Me.CanBut = New System.Windows.Forms.Button
        Me.BackBut = New System.Windows.Forms.Button
        Me.picState0 = New System.Windows.Forms.Panel
        Me.cmdDeleteFormat = New System.Windows.Forms.Button
        Me.CatCom = New System.Windows.Forms.ComboBox
        Me.cmdEditFormat = New System.Windows.Forms.Button
        Me.cmdNewFormat = New System.Windows.Forms.Button
        Me.FormatCom = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelFormatLab = New System.Windows.Forms.Label
        Me.LabelCatLab = New System.Windows.Forms.Label
        Me.picState2 = New System.Windows.Forms.Panel
        Me.chkIsPrintPreview = New System.Windows.Forms.CheckBox
        Me.PrnBut = New System.Windows.Forms.Button
        Me.CopyFrame = New System.Windows.Forms.GroupBox
        Me.sptCopies = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.PrnOpt1 = New System.Windows.Forms.RadioButton
        Me.PrnOpt0 = New System.Windows.Forms.RadioButton
        Me.SelLab = New System.Windows.Forms.Label
        Me.RangeFrame = New System.Windows.Forms.GroupBox
        Me.sptEnd = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.sptStart = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.RangeOpt0 = New System.Windows.Forms.RadioButton
        Me.RangeOpt1 = New System.Windows.Forms.RadioButton
        Me.PrnLab = New System.Windows.Forms.Label
        Me.lblPaperSize = New System.Windows.Forms.Label
        Me.FormatLab = New System.Windows.Forms.Label
        Me.picState1.SuspendLayout()
        Me.fraLabelText.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.fraContact.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sptContactAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraReturnAddress.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.FormatPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picState0.SuspendLayout()
        Me.picState2.SuspendLayout()
        Me.CopyFrame.SuspendLayout()
        CType(Me.sptCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RangeFrame.SuspendLayout()
        CType(Me.sptEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picState1
        '
        Me.picState1.BackColor = System.Drawing.SystemColors.Control
        Me.picState1.Controls.Add(Me.fraLabelText)
        Me.picState1.Controls.Add(Me.fraContact)
        Me.picState1.Controls.Add(Me.chkPostalRegs)
        Me.picState1.Controls.Add(Me.chkBarcode)
        Me.picState1.Controls.Add(Me.lblNoTextOptions)
        Me.picState1.Controls.Add(Me.fraReturnAddress)
        Me.picState1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picState1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picState1.Location = New System.Drawing.Point(232, 32)
        Me.picState1.Name = "picState1"
        Me.picState1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picState1.Size = New System.Drawing.Size(385, 321)
        Me.picState1.TabIndex = 45
        Me.picState1.TabStop = True
        Me.picState1.Visible = False
        '
        'fraLabelText
        '
        Me.fraLabelText.BackColor = System.Drawing.SystemColors.Control
        Me.fraLabelText.Controls.Add(Me.Panel3)
        Me.fraLabelText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLabelText.Location = New System.Drawing.Point(0, 0)
        Me.fraLabelText.Name = "fraLabelText"
        Me.fraLabelText.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLabelText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLabelText.Size = New System.Drawing.Size(369, 137)
        Me.fraLabelText.TabIndex = 10
        Me.fraLabelText.TabStop = False
        Me.fraLabelText.Text = "Label Text"
        Me.fraLabelText.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtLabelText)
        Me.Panel3.Location = New System.Drawing.Point(8, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(353, 113)
        Me.Panel3.TabIndex = 12
        '
        'txtLabelText
        '
        Me.txtLabelText.AcceptsReturn = True
        Me.txtLabelText.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabelText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLabelText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLabelText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabelText.Location = New System.Drawing.Point(0, 0)
        Me.txtLabelText.MaxLength = 0
        Me.txtLabelText.Multiline = True
        Me.txtLabelText.Name = "txtLabelText"
        Me.txtLabelText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLabelText.Size = New System.Drawing.Size(353, 113)
        Me.txtLabelText.TabIndex = 11
        '
        'fraContact
        '
        Me.fraContact.BackColor = System.Drawing.SystemColors.Control
        Me.fraContact.Controls.Add(Me.Panel2)
        Me.fraContact.Controls.Add(Me.sptContactAddress)
        Me.fraContact.Controls.Add(Me.chkUseContactField5)
        Me.fraContact.Controls.Add(Me.cmdContactNext)
        Me.fraContact.Controls.Add(Me.cmdContactPrev)
        Me.fraContact.Controls.Add(Me.chkUseContactField0)
        Me.fraContact.Controls.Add(Me.chkUseContactField1)
        Me.fraContact.Controls.Add(Me.chkUseContactField2)
        Me.fraContact.Controls.Add(Me.chkUseContactField3)
        Me.fraContact.Controls.Add(Me.chkUseContactField4)
        Me.fraContact.Controls.Add(Me.optContactAddress0)
        Me.fraContact.Controls.Add(Me.optContactAddress1)
        Me.fraContact.Controls.Add(Me.txtContactAddressType)
        Me.fraContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContact.Location = New System.Drawing.Point(0, 112)
        Me.fraContact.Name = "fraContact"
        Me.fraContact.Padding = New System.Windows.Forms.Padding(0)
        Me.fraContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraContact.Size = New System.Drawing.Size(369, 165)
        Me.fraContact.TabIndex = 12
        Me.fraContact.TabStop = False
        Me.fraContact.Text = "Contact &Information"
        Me.fraContact.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtContact)
        Me.Panel2.Location = New System.Drawing.Point(8, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(193, 89)
        Me.Panel2.TabIndex = 52
        '
        'txtContact
        '
        Me.txtContact.AcceptsReturn = True
        Me.txtContact.BackColor = System.Drawing.SystemColors.Window
        Me.txtContact.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContact.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContact.Location = New System.Drawing.Point(0, 0)
        Me.txtContact.MaxLength = 0
        Me.txtContact.Multiline = True
        Me.txtContact.Name = "txtContact"
        Me.txtContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContact.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContact.Size = New System.Drawing.Size(193, 89)
        Me.txtContact.TabIndex = 13
        '
        'sptContactAddress
        '
        Me.sptContactAddress.Location = New System.Drawing.Point(232, 40)
        Me.sptContactAddress.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.sptContactAddress.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptContactAddress.Name = "sptContactAddress"
        Me.sptContactAddress.Size = New System.Drawing.Size(68, 25)
        Me.sptContactAddress.TabIndex = 17
        Me.sptContactAddress.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkUseContactField5
        '
        Me.chkUseContactField5.AutoSize = True
        Me.chkUseContactField5.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactField5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactField5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactField5.Location = New System.Drawing.Point(248, 140)
        Me.chkUseContactField5.Name = "chkUseContactField5"
        Me.chkUseContactField5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactField5.Size = New System.Drawing.Size(67, 21)
        Me.chkUseContactField5.TabIndex = 51
        Me.chkUseContactField5.Text = "County"
        Me.chkUseContactField5.UseVisualStyleBackColor = False
        '
        'cmdContactNext
        '
        Me.cmdContactNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContactNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContactNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContactNext.Location = New System.Drawing.Point(296, 16)
        Me.cmdContactNext.Name = "cmdContactNext"
        Me.cmdContactNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContactNext.Size = New System.Drawing.Size(65, 31)
        Me.cmdContactNext.TabIndex = 15
        Me.cmdContactNext.Text = "Ne&xt>"
        Me.cmdContactNext.UseVisualStyleBackColor = True
        '
        'cmdContactPrev
        '
        Me.cmdContactPrev.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContactPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContactPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContactPrev.Location = New System.Drawing.Point(232, 16)
        Me.cmdContactPrev.Name = "cmdContactPrev"
        Me.cmdContactPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContactPrev.Size = New System.Drawing.Size(65, 31)
        Me.cmdContactPrev.TabIndex = 14
        Me.cmdContactPrev.Text = "<Pre&v"
        Me.cmdContactPrev.UseVisualStyleBackColor = True
        '
        'chkUseContactField0
        '
        Me.chkUseContactField0.AutoSize = True
        Me.chkUseContactField0.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactField0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactField0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactField0.Location = New System.Drawing.Point(16, 117)
        Me.chkUseContactField0.Name = "chkUseContactField0"
        Me.chkUseContactField0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactField0.Size = New System.Drawing.Size(62, 21)
        Me.chkUseContactField0.TabIndex = 20
        Me.chkUseContactField0.Text = "Nam&e"
        Me.chkUseContactField0.UseVisualStyleBackColor = False
        '
        'chkUseContactField1
        '
        Me.chkUseContactField1.AutoSize = True
        Me.chkUseContactField1.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactField1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactField1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactField1.Location = New System.Drawing.Point(16, 140)
        Me.chkUseContactField1.Name = "chkUseContactField1"
        Me.chkUseContactField1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactField1.Size = New System.Drawing.Size(73, 21)
        Me.chkUseContactField1.TabIndex = 21
        Me.chkUseContactField1.Text = "&Position"
        Me.chkUseContactField1.UseVisualStyleBackColor = False
        '
        'chkUseContactField2
        '
        Me.chkUseContactField2.AutoSize = True
        Me.chkUseContactField2.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactField2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactField2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactField2.Location = New System.Drawing.Point(120, 117)
        Me.chkUseContactField2.Name = "chkUseContactField2"
        Me.chkUseContactField2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactField2.Size = New System.Drawing.Size(82, 21)
        Me.chkUseContactField2.TabIndex = 22
        Me.chkUseContactField2.Text = "&Company"
        Me.chkUseContactField2.UseVisualStyleBackColor = False
        '
        'chkUseContactField3
        '
        Me.chkUseContactField3.AutoSize = True
        Me.chkUseContactField3.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactField3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactField3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactField3.Location = New System.Drawing.Point(120, 140)
        Me.chkUseContactField3.Name = "chkUseContactField3"
        Me.chkUseContactField3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactField3.Size = New System.Drawing.Size(96, 21)
        Me.chkUseContactField3.TabIndex = 23
        Me.chkUseContactField3.Text = "&Department"
        Me.chkUseContactField3.UseVisualStyleBackColor = False
        '
        'chkUseContactField4
        '
        Me.chkUseContactField4.AutoSize = True
        Me.chkUseContactField4.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseContactField4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseContactField4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseContactField4.Location = New System.Drawing.Point(248, 117)
        Me.chkUseContactField4.Name = "chkUseContactField4"
        Me.chkUseContactField4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseContactField4.Size = New System.Drawing.Size(72, 21)
        Me.chkUseContactField4.TabIndex = 24
        Me.chkUseContactField4.Text = "Co&untry"
        Me.chkUseContactField4.UseVisualStyleBackColor = False
        '
        'optContactAddress0
        '
        Me.optContactAddress0.AutoSize = True
        Me.optContactAddress0.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAddress0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAddress0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAddress0.Location = New System.Drawing.Point(208, 17)
        Me.optContactAddress0.Name = "optContactAddress0"
        Me.optContactAddress0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAddress0.Size = New System.Drawing.Size(152, 21)
        Me.optContactAddress0.TabIndex = 16
        Me.optContactAddress0.TabStop = True
        Me.optContactAddress0.Text = "Use Address Nu&mber"
        Me.optContactAddress0.UseVisualStyleBackColor = False
        '
        'optContactAddress1
        '
        Me.optContactAddress1.AutoSize = True
        Me.optContactAddress1.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAddress1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAddress1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAddress1.Location = New System.Drawing.Point(208, 67)
        Me.optContactAddress1.Name = "optContactAddress1"
        Me.optContactAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAddress1.Size = New System.Drawing.Size(131, 21)
        Me.optContactAddress1.TabIndex = 18
        Me.optContactAddress1.TabStop = True
        Me.optContactAddress1.Text = "Use Address &Type"
        Me.optContactAddress1.UseVisualStyleBackColor = False
        '
        'txtContactAddressType
        '
        Me.txtContactAddressType.AcceptsReturn = True
        Me.txtContactAddressType.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactAddressType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactAddressType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactAddressType.Location = New System.Drawing.Point(229, 91)
        Me.txtContactAddressType.MaxLength = 0
        Me.txtContactAddressType.Name = "txtContactAddressType"
        Me.txtContactAddressType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactAddressType.Size = New System.Drawing.Size(113, 25)
        Me.txtContactAddressType.TabIndex = 19
        '
        'chkPostalRegs
        '
        Me.chkPostalRegs.AutoSize = True
        Me.chkPostalRegs.BackColor = System.Drawing.SystemColors.Control
        Me.chkPostalRegs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPostalRegs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPostalRegs.Location = New System.Drawing.Point(64, 280)
        Me.chkPostalRegs.Name = "chkPostalRegs"
        Me.chkPostalRegs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPostalRegs.Size = New System.Drawing.Size(203, 21)
        Me.chkPostalRegs.TabIndex = 25
        Me.chkPostalRegs.Text = "Format per Postal &Regulations"
        Me.chkPostalRegs.UseVisualStyleBackColor = False
        Me.chkPostalRegs.Visible = False
        '
        'chkBarcode
        '
        Me.chkBarcode.AutoSize = True
        Me.chkBarcode.BackColor = System.Drawing.SystemColors.Control
        Me.chkBarcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBarcode.Location = New System.Drawing.Point(64, 300)
        Me.chkBarcode.Name = "chkBarcode"
        Me.chkBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBarcode.Size = New System.Drawing.Size(179, 21)
        Me.chkBarcode.TabIndex = 26
        Me.chkBarcode.Text = "Include P&OSTNET Barcode"
        Me.chkBarcode.UseVisualStyleBackColor = False
        Me.chkBarcode.Visible = False
        '
        'lblNoTextOptions
        '
        Me.lblNoTextOptions.BackColor = System.Drawing.Color.Transparent
        Me.lblNoTextOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoTextOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoTextOptions.Location = New System.Drawing.Point(8, 8)
        Me.lblNoTextOptions.Name = "lblNoTextOptions"
        Me.lblNoTextOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoTextOptions.Size = New System.Drawing.Size(345, 41)
        Me.lblNoTextOptions.TabIndex = 50
        Me.lblNoTextOptions.Text = "No Text Options Available for the Selected  Format"
        Me.lblNoTextOptions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNoTextOptions.Visible = False
        '
        'fraReturnAddress
        '
        Me.fraReturnAddress.BackColor = System.Drawing.SystemColors.Control
        Me.fraReturnAddress.Controls.Add(Me.Panel1)
        Me.fraReturnAddress.Controls.Add(Me.cmdSelectReturnAddress)
        Me.fraReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraReturnAddress.Location = New System.Drawing.Point(0, 0)
        Me.fraReturnAddress.Name = "fraReturnAddress"
        Me.fraReturnAddress.Padding = New System.Windows.Forms.Padding(0)
        Me.fraReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReturnAddress.Size = New System.Drawing.Size(369, 105)
        Me.fraReturnAddress.TabIndex = 7
        Me.fraReturnAddress.TabStop = False
        Me.fraReturnAddress.Text = "Return Address"
        Me.fraReturnAddress.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtReturnAddress)
        Me.Panel1.Location = New System.Drawing.Point(8, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 81)
        Me.Panel1.TabIndex = 10
        '
        'txtReturnAddress
        '
        Me.txtReturnAddress.AcceptsReturn = True
        Me.txtReturnAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtReturnAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReturnAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtReturnAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReturnAddress.Location = New System.Drawing.Point(0, 0)
        Me.txtReturnAddress.MaxLength = 0
        Me.txtReturnAddress.Multiline = True
        Me.txtReturnAddress.Name = "txtReturnAddress"
        Me.txtReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReturnAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReturnAddress.Size = New System.Drawing.Size(281, 81)
        Me.txtReturnAddress.TabIndex = 8
        '
        'cmdSelectReturnAddress
        '
        Me.cmdSelectReturnAddress.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectReturnAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectReturnAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectReturnAddress.Location = New System.Drawing.Point(296, 16)
        Me.cmdSelectReturnAddress.Name = "cmdSelectReturnAddress"
        Me.cmdSelectReturnAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectReturnAddress.Size = New System.Drawing.Size(65, 31)
        Me.cmdSelectReturnAddress.TabIndex = 9
        Me.cmdSelectReturnAddress.Text = "&Select"
        Me.cmdSelectReturnAddress.UseVisualStyleBackColor = True
        '
        'NextBut
        '
        Me.NextBut.BackColor = System.Drawing.SystemColors.Control
        Me.NextBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.NextBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextBut.Location = New System.Drawing.Point(424, 368)
        Me.NextBut.Name = "NextBut"
        Me.NextBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextBut.Size = New System.Drawing.Size(81, 31)
        Me.NextBut.TabIndex = 39
        Me.NextBut.Text = "&Next>"
        Me.NextBut.UseVisualStyleBackColor = True
        '
        'FormatPic
        '
        Me.FormatPic.BackColor = System.Drawing.Color.White
        Me.FormatPic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FormatPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatPic.ForeColor = System.Drawing.Color.Black
        Me.FormatPic.Location = New System.Drawing.Point(8, 64)
        Me.FormatPic.Name = "FormatPic"
        Me.FormatPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatPic.Size = New System.Drawing.Size(208, 268)
        Me.FormatPic.TabIndex = 42
        Me.FormatPic.TabStop = False
        '
        'FinBut
        '
        Me.FinBut.BackColor = System.Drawing.SystemColors.Control
        Me.FinBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.FinBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FinBut.Location = New System.Drawing.Point(520, 368)
        Me.FinBut.Name = "FinBut"
        Me.FinBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FinBut.Size = New System.Drawing.Size(81, 31)
        Me.FinBut.TabIndex = 38
        Me.FinBut.Text = "&Finish"
        Me.FinBut.UseVisualStyleBackColor = True
        '
        'CanBut
        '
        Me.CanBut.BackColor = System.Drawing.SystemColors.Control
        Me.CanBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.CanBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CanBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CanBut.Location = New System.Drawing.Point(248, 368)
        Me.CanBut.Name = "CanBut"
        Me.CanBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CanBut.Size = New System.Drawing.Size(81, 31)
        Me.CanBut.TabIndex = 41
        Me.CanBut.Text = "Cancel"
        Me.CanBut.UseVisualStyleBackColor = True
        '
        'BackBut
        '
        Me.BackBut.BackColor = System.Drawing.SystemColors.Control
        Me.BackBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.BackBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BackBut.Location = New System.Drawing.Point(344, 368)
        Me.BackBut.Name = "BackBut"
        Me.BackBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackBut.Size = New System.Drawing.Size(81, 31)
        Me.BackBut.TabIndex = 40
        Me.BackBut.Text = "<&Back"
        Me.BackBut.UseVisualStyleBackColor = True
        '
        'picState0
        '
        Me.picState0.BackColor = System.Drawing.SystemColors.Control
        Me.picState0.Controls.Add(Me.cmdDeleteFormat)
        Me.picState0.Controls.Add(Me.CatCom)
        Me.picState0.Controls.Add(Me.cmdEditFormat)
        Me.picState0.Controls.Add(Me.cmdNewFormat)
        Me.picState0.Controls.Add(Me.FormatCom)
        Me.picState0.Controls.Add(Me.Label4)
        Me.picState0.Controls.Add(Me.LabelFormatLab)
        Me.picState0.Controls.Add(Me.LabelCatLab)
        Me.picState0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picState0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picState0.Location = New System.Drawing.Point(232, 32)
        Me.picState0.Name = "picState0"
        Me.picState0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picState0.Size = New System.Drawing.Size(385, 321)
        Me.picState0.TabIndex = 44
        Me.picState0.TabStop = True
        '
        'cmdDeleteFormat
        '
        Me.cmdDeleteFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteFormat.Location = New System.Drawing.Point(256, 152)
        Me.cmdDeleteFormat.Name = "cmdDeleteFormat"
        Me.cmdDeleteFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdDeleteFormat.TabIndex = 6
        Me.cmdDeleteFormat.Text = "&Delete"
        Me.cmdDeleteFormat.UseVisualStyleBackColor = True
        '
        'CatCom
        '
        Me.CatCom.BackColor = System.Drawing.SystemColors.Window
        Me.CatCom.Cursor = System.Windows.Forms.Cursors.Default
        Me.CatCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CatCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CatCom.Location = New System.Drawing.Point(80, 72)
        Me.CatCom.Name = "CatCom"
        Me.CatCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CatCom.Size = New System.Drawing.Size(281, 25)
        Me.CatCom.Sorted = True
        Me.CatCom.TabIndex = 1
        '
        'cmdEditFormat
        '
        Me.cmdEditFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditFormat.Location = New System.Drawing.Point(168, 152)
        Me.cmdEditFormat.Name = "cmdEditFormat"
        Me.cmdEditFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdEditFormat.TabIndex = 5
        Me.cmdEditFormat.Text = "&Edit"
        Me.cmdEditFormat.UseVisualStyleBackColor = True
        '
        'cmdNewFormat
        '
        Me.cmdNewFormat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewFormat.Location = New System.Drawing.Point(80, 152)
        Me.cmdNewFormat.Name = "cmdNewFormat"
        Me.cmdNewFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewFormat.Size = New System.Drawing.Size(89, 31)
        Me.cmdNewFormat.TabIndex = 4
        Me.cmdNewFormat.Text = "Create Ne&w"
        Me.cmdNewFormat.UseVisualStyleBackColor = True
        '
        'FormatCom
        '
        Me.FormatCom.BackColor = System.Drawing.SystemColors.Window
        Me.FormatCom.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatCom.Location = New System.Drawing.Point(80, 112)
        Me.FormatCom.Name = "FormatCom"
        Me.FormatCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatCom.Size = New System.Drawing.Size(281, 25)
        Me.FormatCom.Sorted = True
        Me.FormatCom.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(191, 17)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Select the type of label to print:"
        '
        'LabelFormatLab
        '
        Me.LabelFormatLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelFormatLab.BackColor = System.Drawing.Color.Transparent
        Me.LabelFormatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFormatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelFormatLab.Location = New System.Drawing.Point(0, 114)
        Me.LabelFormatLab.Name = "LabelFormatLab"
        Me.LabelFormatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFormatLab.Size = New System.Drawing.Size(75, 22)
        Me.LabelFormatLab.TabIndex = 2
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
        Me.LabelCatLab.Location = New System.Drawing.Point(0, 74)
        Me.LabelCatLab.Name = "LabelCatLab"
        Me.LabelCatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCatLab.Size = New System.Drawing.Size(75, 22)
        Me.LabelCatLab.TabIndex = 0
        Me.LabelCatLab.Text = "&Category:"
        Me.LabelCatLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picState2
        '
        Me.picState2.BackColor = System.Drawing.SystemColors.Control
        Me.picState2.Controls.Add(Me.chkIsPrintPreview)
        Me.picState2.Controls.Add(Me.PrnBut)
        Me.picState2.Controls.Add(Me.CopyFrame)
        Me.picState2.Controls.Add(Me.RangeFrame)
        Me.picState2.Controls.Add(Me.PrnLab)
        Me.picState2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picState2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picState2.Location = New System.Drawing.Point(232, 32)
        Me.picState2.Name = "picState2"
        Me.picState2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picState2.Size = New System.Drawing.Size(385, 321)
        Me.picState2.TabIndex = 46
        Me.picState2.TabStop = True
        Me.picState2.Visible = False
        '
        'chkIsPrintPreview
        '
        Me.chkIsPrintPreview.AutoSize = True
        Me.chkIsPrintPreview.Location = New System.Drawing.Point(84, 269)
        Me.chkIsPrintPreview.Name = "chkIsPrintPreview"
        Me.chkIsPrintPreview.Size = New System.Drawing.Size(192, 21)
        Me.chkIsPrintPreview.TabIndex = 49
        Me.chkIsPrintPreview.Text = "Print Preview before Printing"
        Me.chkIsPrintPreview.UseVisualStyleBackColor = True
        '
        'PrnBut
        '
        Me.PrnBut.BackColor = System.Drawing.SystemColors.Control
        Me.PrnBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrnBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrnBut.Location = New System.Drawing.Point(0, 263)
        Me.PrnBut.Name = "PrnBut"
        Me.PrnBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrnBut.Size = New System.Drawing.Size(65, 31)
        Me.PrnBut.TabIndex = 36
        Me.PrnBut.Text = "&Printer"
        Me.PrnBut.UseVisualStyleBackColor = True
        '
        'CopyFrame
        '
        Me.CopyFrame.BackColor = System.Drawing.SystemColors.Control
        Me.CopyFrame.Controls.Add(Me.sptCopies)
        Me.CopyFrame.Controls.Add(Me.Label3)
        Me.CopyFrame.Controls.Add(Me.PrnOpt1)
        Me.CopyFrame.Controls.Add(Me.PrnOpt0)
        Me.CopyFrame.Controls.Add(Me.SelLab)
        Me.CopyFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CopyFrame.Location = New System.Drawing.Point(0, 0)
        Me.CopyFrame.Name = "CopyFrame"
        Me.CopyFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.CopyFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CopyFrame.Size = New System.Drawing.Size(369, 145)
        Me.CopyFrame.TabIndex = 27
        Me.CopyFrame.TabStop = False
        Me.CopyFrame.Text = " Number of Copies "
        Me.CopyFrame.Visible = False
        '
        'sptCopies
        '
        Me.sptCopies.Location = New System.Drawing.Point(147, 74)
        Me.sptCopies.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.sptCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptCopies.Name = "sptCopies"
        Me.sptCopies.Size = New System.Drawing.Size(54, 25)
        Me.sptCopies.TabIndex = 30
        Me.sptCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(81, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Copies"
        '
        'PrnOpt1
        '
        Me.PrnOpt1.AutoSize = True
        Me.PrnOpt1.BackColor = System.Drawing.SystemColors.Control
        Me.PrnOpt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrnOpt1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrnOpt1.Location = New System.Drawing.Point(16, 50)
        Me.PrnOpt1.Name = "PrnOpt1"
        Me.PrnOpt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrnOpt1.Size = New System.Drawing.Size(292, 21)
        Me.PrnOpt1.TabIndex = 29
        Me.PrnOpt1.TabStop = True
        Me.PrnOpt1.Text = "Print the Following # of &Copies for Each Label"
        Me.PrnOpt1.UseVisualStyleBackColor = True
        '
        'PrnOpt0
        '
        Me.PrnOpt0.AutoSize = True
        Me.PrnOpt0.BackColor = System.Drawing.SystemColors.Control
        Me.PrnOpt0.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrnOpt0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrnOpt0.Location = New System.Drawing.Point(16, 23)
        Me.PrnOpt0.Name = "PrnOpt0"
        Me.PrnOpt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrnOpt0.Size = New System.Drawing.Size(192, 21)
        Me.PrnOpt0.TabIndex = 28
        Me.PrnOpt0.TabStop = True
        Me.PrnOpt0.Text = "Print a F&ull Page of the Label"
        Me.PrnOpt0.UseVisualStyleBackColor = True
        '
        'SelLab
        '
        Me.SelLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelLab.BackColor = System.Drawing.Color.Transparent
        Me.SelLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SelLab.Location = New System.Drawing.Point(32, 103)
        Me.SelLab.Name = "SelLab"
        Me.SelLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelLab.Size = New System.Drawing.Size(297, 39)
        Me.SelLab.TabIndex = 47
        Me.SelLab.Text = "Select the starting label position for the labels on the grid at the left."
        '
        'RangeFrame
        '
        Me.RangeFrame.BackColor = System.Drawing.SystemColors.Control
        Me.RangeFrame.Controls.Add(Me.sptEnd)
        Me.RangeFrame.Controls.Add(Me.Label2)
        Me.RangeFrame.Controls.Add(Me.sptStart)
        Me.RangeFrame.Controls.Add(Me.Label1)
        Me.RangeFrame.Controls.Add(Me.RangeOpt0)
        Me.RangeFrame.Controls.Add(Me.RangeOpt1)
        Me.RangeFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RangeFrame.Location = New System.Drawing.Point(0, 149)
        Me.RangeFrame.Name = "RangeFrame"
        Me.RangeFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.RangeFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeFrame.Size = New System.Drawing.Size(369, 113)
        Me.RangeFrame.TabIndex = 31
        Me.RangeFrame.TabStop = False
        Me.RangeFrame.Text = "Contacts to Print "
        Me.RangeFrame.Visible = False
        '
        'sptEnd
        '
        Me.sptEnd.Location = New System.Drawing.Point(229, 78)
        Me.sptEnd.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.sptEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptEnd.Name = "sptEnd"
        Me.sptEnd.Size = New System.Drawing.Size(68, 25)
        Me.sptEnd.TabIndex = 35
        Me.sptEnd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(178, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "End:"
        '
        'sptStart
        '
        Me.sptStart.Location = New System.Drawing.Point(84, 78)
        Me.sptStart.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.sptStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptStart.Name = "sptStart"
        Me.sptStart.Size = New System.Drawing.Size(68, 25)
        Me.sptStart.TabIndex = 34
        Me.sptStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 17)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Start:"
        '
        'RangeOpt0
        '
        Me.RangeOpt0.AutoSize = True
        Me.RangeOpt0.BackColor = System.Drawing.SystemColors.Control
        Me.RangeOpt0.Checked = True
        Me.RangeOpt0.Cursor = System.Windows.Forms.Cursors.Default
        Me.RangeOpt0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RangeOpt0.Location = New System.Drawing.Point(16, 23)
        Me.RangeOpt0.Name = "RangeOpt0"
        Me.RangeOpt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeOpt0.Size = New System.Drawing.Size(212, 21)
        Me.RangeOpt0.TabIndex = 32
        Me.RangeOpt0.TabStop = True
        Me.RangeOpt0.Text = "All Contacts in the Search Result"
        Me.RangeOpt0.UseVisualStyleBackColor = True
        '
        'RangeOpt1
        '
        Me.RangeOpt1.AutoSize = True
        Me.RangeOpt1.BackColor = System.Drawing.SystemColors.Control
        Me.RangeOpt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RangeOpt1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RangeOpt1.Location = New System.Drawing.Point(16, 49)
        Me.RangeOpt1.Name = "RangeOpt1"
        Me.RangeOpt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeOpt1.Size = New System.Drawing.Size(175, 21)
        Me.RangeOpt1.TabIndex = 33
        Me.RangeOpt1.TabStop = True
        Me.RangeOpt1.Text = "Range of Contacts below:"
        Me.RangeOpt1.UseVisualStyleBackColor = True
        '
        'PrnLab
        '
        Me.PrnLab.AutoSize = True
        Me.PrnLab.BackColor = System.Drawing.Color.Transparent
        Me.PrnLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrnLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PrnLab.Location = New System.Drawing.Point(11, 300)
        Me.PrnLab.Name = "PrnLab"
        Me.PrnLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrnLab.Size = New System.Drawing.Size(0, 17)
        Me.PrnLab.TabIndex = 48
        '
        'lblPaperSize
        '
        Me.lblPaperSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPaperSize.BackColor = System.Drawing.Color.Transparent
        Me.lblPaperSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPaperSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPaperSize.Location = New System.Drawing.Point(16, 40)
        Me.lblPaperSize.Name = "lblPaperSize"
        Me.lblPaperSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPaperSize.Size = New System.Drawing.Size(193, 22)
        Me.lblPaperSize.TabIndex = 43
        Me.lblPaperSize.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FormatLab
        '
        Me.FormatLab.AutoSize = True
        Me.FormatLab.BackColor = System.Drawing.Color.Transparent
        Me.FormatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatLab.Location = New System.Drawing.Point(16, 8)
        Me.FormatLab.Name = "FormatLab"
        Me.FormatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatLab.Size = New System.Drawing.Size(0, 17)
        Me.FormatLab.TabIndex = 37
        '
        'frmPrintLabelWizard20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CanBut
        Me.ClientSize = New System.Drawing.Size(609, 408)
        Me.Controls.Add(Me.NextBut)
        Me.Controls.Add(Me.FormatPic)
        Me.Controls.Add(Me.FinBut)
        Me.Controls.Add(Me.CanBut)
        Me.Controls.Add(Me.BackBut)
        Me.Controls.Add(Me.lblPaperSize)
        Me.Controls.Add(Me.FormatLab)
        Me.Controls.Add(Me.picState0)
        Me.Controls.Add(Me.picState2)
        Me.Controls.Add(Me.picState1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(53, 97)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintLabelWizard20"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Labels Wizard"
        Me.picState1.ResumeLayout(False)
        Me.picState1.PerformLayout()
        Me.fraLabelText.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.fraContact.ResumeLayout(False)
        Me.fraContact.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.sptContactAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraReturnAddress.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.FormatPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picState0.ResumeLayout(False)
        Me.picState0.PerformLayout()
        Me.picState2.ResumeLayout(False)
        Me.picState2.PerformLayout()
        Me.CopyFrame.ResumeLayout(False)
        Me.CopyFrame.PerformLayout()
        CType(Me.sptCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RangeFrame.ResumeLayout(False)
        Me.RangeFrame.PerformLayout()
        CType(Me.sptEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkPostalRegs As System.Windows.Forms.CheckBox
    Private WithEvents chkBarcode As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactField5 As System.Windows.Forms.CheckBox
    Private WithEvents cmdContactNext As System.Windows.Forms.Button
    Private WithEvents cmdContactPrev As System.Windows.Forms.Button
    Private WithEvents chkUseContactField0 As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactField1 As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactField2 As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactField3 As System.Windows.Forms.CheckBox
    Private WithEvents chkUseContactField4 As System.Windows.Forms.CheckBox
    Private WithEvents optContactAddress0 As System.Windows.Forms.RadioButton
    Private WithEvents optContactAddress1 As System.Windows.Forms.RadioButton
    Private WithEvents txtContactAddressType As System.Windows.Forms.TextBox
    Private WithEvents txtContact As System.Windows.Forms.TextBox
    Private WithEvents fraContact As System.Windows.Forms.GroupBox
    Private WithEvents txtReturnAddress As System.Windows.Forms.TextBox
    Private WithEvents cmdSelectReturnAddress As System.Windows.Forms.Button
    Private WithEvents fraReturnAddress As System.Windows.Forms.GroupBox
    Private WithEvents txtLabelText As System.Windows.Forms.TextBox
    Private WithEvents fraLabelText As System.Windows.Forms.GroupBox
    Private WithEvents lblNoTextOptions As System.Windows.Forms.Label
    Private WithEvents picState1 As System.Windows.Forms.Panel
    Private WithEvents NextBut As System.Windows.Forms.Button
    Private WithEvents FormatPic As System.Windows.Forms.PictureBox
    Private WithEvents FinBut As System.Windows.Forms.Button
    Private WithEvents CanBut As System.Windows.Forms.Button
    Private WithEvents BackBut As System.Windows.Forms.Button
    Private WithEvents cmdDeleteFormat As System.Windows.Forms.Button
    Private WithEvents CatCom As System.Windows.Forms.ComboBox
    Private WithEvents cmdEditFormat As System.Windows.Forms.Button
    Private WithEvents cmdNewFormat As System.Windows.Forms.Button
    Private WithEvents FormatCom As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents LabelFormatLab As System.Windows.Forms.Label
    Private WithEvents LabelCatLab As System.Windows.Forms.Label
    Private WithEvents picState0 As System.Windows.Forms.Panel
    Private WithEvents PrnBut As System.Windows.Forms.Button
    Private WithEvents PrnOpt1 As System.Windows.Forms.RadioButton
    Private WithEvents PrnOpt0 As System.Windows.Forms.RadioButton
    Private WithEvents SelLab As System.Windows.Forms.Label
    Private WithEvents CopyFrame As System.Windows.Forms.GroupBox
    Private WithEvents RangeOpt0 As System.Windows.Forms.RadioButton
    Private WithEvents RangeOpt1 As System.Windows.Forms.RadioButton
    Private WithEvents RangeFrame As System.Windows.Forms.GroupBox
    Private WithEvents PrnLab As System.Windows.Forms.Label
    Private WithEvents picState2 As System.Windows.Forms.Panel
    Private WithEvents lblPaperSize As System.Windows.Forms.Label
    Private WithEvents FormatLab As System.Windows.Forms.Label
    Private WithEvents chkIsPrintPreview As System.Windows.Forms.CheckBox
    Private WithEvents sptStart As System.Windows.Forms.NumericUpDown
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents sptEnd As System.Windows.Forms.NumericUpDown
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents sptContactAddress As System.Windows.Forms.NumericUpDown
    Private WithEvents sptCopies As System.Windows.Forms.NumericUpDown
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Panel3 As System.Windows.Forms.Panel
End Class
End Namespace
