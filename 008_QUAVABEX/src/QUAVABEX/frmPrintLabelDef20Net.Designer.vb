Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrintLabelDef20Net
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.txtFormatName = New System.Windows.Forms.TextBox()
        Me.DescLab = New System.Windows.Forms.Label()
        Me.CatLab = New System.Windows.Forms.Label()
        Me.FormatLab = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblNumAcross = New System.Windows.Forms.Label()
        Me.sptNumAcross = New System.Windows.Forms.NumericUpDown()
        Me.lblNumDown = New System.Windows.Forms.Label()
        Me.sptNumDown = New System.Windows.Forms.NumericUpDown()
        Me.lblLabelWidth = New System.Windows.Forms.Label()
        Me.sptLabelWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblLabelHeight = New System.Windows.Forms.Label()
        Me.sptLabelHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblPageWidth = New System.Windows.Forms.Label()
        Me.sptPageWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblPageHeight = New System.Windows.Forms.Label()
        Me.sptPageHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblHorizPitch = New System.Windows.Forms.Label()
        Me.sptHorizPitch = New System.Windows.Forms.NumericUpDown()
        Me.lblVertPitch = New System.Windows.Forms.Label()
        Me.sptVertPitch = New System.Windows.Forms.NumericUpDown()
        Me.lblSideMargin = New System.Windows.Forms.Label()
        Me.sptSideMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblTopMargin = New System.Windows.Forms.Label()
        Me.sptTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.picPreviewSheet = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.picFrameControls0 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FrameText0 = New System.Windows.Forms.TextBox()
        Me.chkFontItalics0 = New System.Windows.Forms.CheckBox()
        Me.chkFontBold0 = New System.Windows.Forms.CheckBox()
        Me.numFont0 = New System.Windows.Forms.NumericUpDown()
        Me.cboFont0 = New System.Windows.Forms.ComboBox()
        Me.lblFrameWidthAF = New System.Windows.Forms.Label()
        Me.sptFrameWidthAF = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameHeightAF = New System.Windows.Forms.Label()
        Me.sptFrameHeightAF = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameLeftMarginAF = New System.Windows.Forms.Label()
        Me.sptFrameLeftMarginAF = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameTopMarginAF = New System.Windows.Forms.Label()
        Me.sptFrameTopMarginAF = New System.Windows.Forms.NumericUpDown()
        Me.cmdInsertField0 = New System.Windows.Forms.Button()
        Me.FieldList0 = New System.Windows.Forms.ListBox()
        Me.picPreviewFrame0 = New System.Windows.Forms.PictureBox()
        Me.lblFrameFontHeading0 = New System.Windows.Forms.Label()
        Me.lblFrameTextHeading0 = New System.Windows.Forms.Label()
        Me.lblFrameFont0 = New System.Windows.Forms.Label()
        Me.chkFrameActive0 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.picFrameControls1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FrameText1 = New System.Windows.Forms.TextBox()
        Me.chkFontItalics1 = New System.Windows.Forms.CheckBox()
        Me.chkFontBold1 = New System.Windows.Forms.CheckBox()
        Me.numFont1 = New System.Windows.Forms.NumericUpDown()
        Me.cboFont1 = New System.Windows.Forms.ComboBox()
        Me.lblFrameWidthRA = New System.Windows.Forms.Label()
        Me.sptFrameWidthRA = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameHeightRA = New System.Windows.Forms.Label()
        Me.sptFrameHeightRA = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameLeftMarginRA = New System.Windows.Forms.Label()
        Me.sptFrameLeftMarginRA = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameTopMarginRA = New System.Windows.Forms.Label()
        Me.sptFrameTopMarginRA = New System.Windows.Forms.NumericUpDown()
        Me.picPreviewFrame1 = New System.Windows.Forms.PictureBox()
        Me.FieldList1 = New System.Windows.Forms.ListBox()
        Me.cmdInsertField1 = New System.Windows.Forms.Button()
        Me.lblFrameFont1 = New System.Windows.Forms.Label()
        Me.lblFrameTextHeading1 = New System.Windows.Forms.Label()
        Me.lblFrameFontHeading1 = New System.Windows.Forms.Label()
        Me.chkFrameActive1 = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.picFrameControls2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FrameText2 = New System.Windows.Forms.TextBox()
        Me.chkFontItalics2 = New System.Windows.Forms.CheckBox()
        Me.chkFontBold2 = New System.Windows.Forms.CheckBox()
        Me.numFont2 = New System.Windows.Forms.NumericUpDown()
        Me.cboFont2 = New System.Windows.Forms.ComboBox()
        Me.lblFrameWidthOT = New System.Windows.Forms.Label()
        Me.sptFrameWidthOT = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameHeightOT = New System.Windows.Forms.Label()
        Me.sptFrameHeightOT = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameLeftMarginOT = New System.Windows.Forms.Label()
        Me.sptFrameLeftMarginOT = New System.Windows.Forms.NumericUpDown()
        Me.lblFrameTopMarginOT = New System.Windows.Forms.Label()
        Me.sptFrameTopMarginOT = New System.Windows.Forms.NumericUpDown()
        Me.picPreviewFrame2 = New System.Windows.Forms.PictureBox()
        Me.cmdInsertField2 = New System.Windows.Forms.Button()
        Me.FieldList2 = New System.Windows.Forms.ListBox()
        Me.lblFrameFontHeading2 = New System.Windows.Forms.Label()
        Me.lblFrameTextHeading2 = New System.Windows.Forms.Label()
        Me.lblFrameFont2 = New System.Windows.Forms.Label()
        Me.chkFrameActive2 = New System.Windows.Forms.CheckBox()
        Me.txtCategory = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.sptNumAcross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptNumDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptLabelWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptLabelHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptHorizPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptVertPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptSideMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreviewSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.picFrameControls0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.numFont0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameWidthAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameHeightAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameLeftMarginAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameTopMarginAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreviewFrame0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.picFrameControls1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.numFont1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameWidthRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameHeightRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameLeftMarginRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameTopMarginRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreviewFrame1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.picFrameControls2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.numFont2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameWidthOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameHeightOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameLeftMarginOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFrameTopMarginOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreviewFrame2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(520, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "&Save"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(520, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 31)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(9, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(505, 401)
        Me.TabControl1.TabIndex = 53
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtCategory)
        Me.TabPage1.Controls.Add(Me.txtFormatName)
        Me.TabPage1.Controls.Add(Me.DescLab)
        Me.TabPage1.Controls.Add(Me.CatLab)
        Me.TabPage1.Controls.Add(Me.FormatLab)
        Me.TabPage1.Controls.Add(Me.cboCategory)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(497, 371)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Description"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboCategory
        '
        Me.cboCategory.BackColor = System.Drawing.SystemColors.Window
        Me.cboCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCategory.Location = New System.Drawing.Point(136, 70)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCategory.Size = New System.Drawing.Size(329, 25)
        Me.cboCategory.TabIndex = 24
        '
        'txtFormatName
        '
        Me.txtFormatName.AcceptsReturn = True
        Me.txtFormatName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormatName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormatName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormatName.Location = New System.Drawing.Point(136, 118)
        Me.txtFormatName.MaxLength = 0
        Me.txtFormatName.Name = "txtFormatName"
        Me.txtFormatName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormatName.Size = New System.Drawing.Size(329, 25)
        Me.txtFormatName.TabIndex = 22
        '
        'DescLab
        '
        Me.DescLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescLab.BackColor = System.Drawing.Color.Transparent
        Me.DescLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.DescLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DescLab.Location = New System.Drawing.Point(136, 150)
        Me.DescLab.Name = "DescLab"
        Me.DescLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescLab.Size = New System.Drawing.Size(329, 145)
        Me.DescLab.TabIndex = 27
        '
        'CatLab
        '
        Me.CatLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CatLab.BackColor = System.Drawing.Color.Transparent
        Me.CatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.CatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CatLab.Location = New System.Drawing.Point(32, 73)
        Me.CatLab.Name = "CatLab"
        Me.CatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CatLab.Size = New System.Drawing.Size(97, 25)
        Me.CatLab.TabIndex = 26
        Me.CatLab.Text = "&Category:"
        Me.CatLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FormatLab
        '
        Me.FormatLab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FormatLab.BackColor = System.Drawing.Color.Transparent
        Me.FormatLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormatLab.Location = New System.Drawing.Point(32, 121)
        Me.FormatLab.Name = "FormatLab"
        Me.FormatLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatLab.Size = New System.Drawing.Size(97, 25)
        Me.FormatLab.TabIndex = 25
        Me.FormatLab.Text = "F&ormat:"
        Me.FormatLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblNumAcross)
        Me.TabPage2.Controls.Add(Me.sptNumAcross)
        Me.TabPage2.Controls.Add(Me.lblNumDown)
        Me.TabPage2.Controls.Add(Me.sptNumDown)
        Me.TabPage2.Controls.Add(Me.lblLabelWidth)
        Me.TabPage2.Controls.Add(Me.sptLabelWidth)
        Me.TabPage2.Controls.Add(Me.lblLabelHeight)
        Me.TabPage2.Controls.Add(Me.sptLabelHeight)
        Me.TabPage2.Controls.Add(Me.lblPageWidth)
        Me.TabPage2.Controls.Add(Me.sptPageWidth)
        Me.TabPage2.Controls.Add(Me.lblPageHeight)
        Me.TabPage2.Controls.Add(Me.sptPageHeight)
        Me.TabPage2.Controls.Add(Me.lblHorizPitch)
        Me.TabPage2.Controls.Add(Me.sptHorizPitch)
        Me.TabPage2.Controls.Add(Me.lblVertPitch)
        Me.TabPage2.Controls.Add(Me.sptVertPitch)
        Me.TabPage2.Controls.Add(Me.lblSideMargin)
        Me.TabPage2.Controls.Add(Me.sptSideMargin)
        Me.TabPage2.Controls.Add(Me.lblTopMargin)
        Me.TabPage2.Controls.Add(Me.sptTopMargin)
        Me.TabPage2.Controls.Add(Me.picPreviewSheet)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(497, 371)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Label Sheet"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblNumAcross
        '
        Me.lblNumAcross.AutoSize = True
        Me.lblNumAcross.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNumAcross.Location = New System.Drawing.Point(255, 279)
        Me.lblNumAcross.Name = "lblNumAcross"
        Me.lblNumAcross.Size = New System.Drawing.Size(99, 17)
        Me.lblNumAcross.TabIndex = 91
        Me.lblNumAcross.Text = "Number Across"
        '
        'sptNumAcross
        '
        Me.sptNumAcross.Location = New System.Drawing.Point(359, 277)
        Me.sptNumAcross.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.sptNumAcross.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumAcross.Name = "sptNumAcross"
        Me.sptNumAcross.Size = New System.Drawing.Size(68, 25)
        Me.sptNumAcross.TabIndex = 90
        Me.sptNumAcross.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptNumAcross.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNumDown
        '
        Me.lblNumDown.AutoSize = True
        Me.lblNumDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNumDown.Location = New System.Drawing.Point(255, 252)
        Me.lblNumDown.Name = "lblNumDown"
        Me.lblNumDown.Size = New System.Drawing.Size(93, 17)
        Me.lblNumDown.TabIndex = 87
        Me.lblNumDown.Text = "Number Down"
        '
        'sptNumDown
        '
        Me.sptNumDown.Location = New System.Drawing.Point(359, 250)
        Me.sptNumDown.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptNumDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumDown.Name = "sptNumDown"
        Me.sptNumDown.Size = New System.Drawing.Size(68, 25)
        Me.sptNumDown.TabIndex = 86
        Me.sptNumDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptNumDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLabelWidth
        '
        Me.lblLabelWidth.AutoSize = True
        Me.lblLabelWidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLabelWidth.Location = New System.Drawing.Point(255, 221)
        Me.lblLabelWidth.Name = "lblLabelWidth"
        Me.lblLabelWidth.Size = New System.Drawing.Size(77, 17)
        Me.lblLabelWidth.TabIndex = 83
        Me.lblLabelWidth.Text = "Label Width"
        '
        'sptLabelWidth
        '
        Me.sptLabelWidth.DecimalPlaces = 2
        Me.sptLabelWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptLabelWidth.Location = New System.Drawing.Point(359, 219)
        Me.sptLabelWidth.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptLabelWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptLabelWidth.Name = "sptLabelWidth"
        Me.sptLabelWidth.Size = New System.Drawing.Size(68, 25)
        Me.sptLabelWidth.TabIndex = 81
        Me.sptLabelWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptLabelWidth.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblLabelHeight
        '
        Me.lblLabelHeight.AutoSize = True
        Me.lblLabelHeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLabelHeight.Location = New System.Drawing.Point(255, 194)
        Me.lblLabelHeight.Name = "lblLabelHeight"
        Me.lblLabelHeight.Size = New System.Drawing.Size(81, 17)
        Me.lblLabelHeight.TabIndex = 79
        Me.lblLabelHeight.Text = "Label Height"
        '
        'sptLabelHeight
        '
        Me.sptLabelHeight.DecimalPlaces = 2
        Me.sptLabelHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptLabelHeight.Location = New System.Drawing.Point(359, 192)
        Me.sptLabelHeight.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptLabelHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptLabelHeight.Name = "sptLabelHeight"
        Me.sptLabelHeight.Size = New System.Drawing.Size(68, 25)
        Me.sptLabelHeight.TabIndex = 77
        Me.sptLabelHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptLabelHeight.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblPageWidth
        '
        Me.lblPageWidth.AutoSize = True
        Me.lblPageWidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPageWidth.Location = New System.Drawing.Point(61, 337)
        Me.lblPageWidth.Name = "lblPageWidth"
        Me.lblPageWidth.Size = New System.Drawing.Size(75, 17)
        Me.lblPageWidth.TabIndex = 76
        Me.lblPageWidth.Text = "Page Width"
        '
        'sptPageWidth
        '
        Me.sptPageWidth.DecimalPlaces = 2
        Me.sptPageWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptPageWidth.Location = New System.Drawing.Point(165, 335)
        Me.sptPageWidth.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptPageWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptPageWidth.Name = "sptPageWidth"
        Me.sptPageWidth.Size = New System.Drawing.Size(68, 25)
        Me.sptPageWidth.TabIndex = 74
        Me.sptPageWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPageWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblPageHeight
        '
        Me.lblPageHeight.AutoSize = True
        Me.lblPageHeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPageHeight.Location = New System.Drawing.Point(61, 310)
        Me.lblPageHeight.Name = "lblPageHeight"
        Me.lblPageHeight.Size = New System.Drawing.Size(79, 17)
        Me.lblPageHeight.TabIndex = 71
        Me.lblPageHeight.Text = "Page Height"
        '
        'sptPageHeight
        '
        Me.sptPageHeight.DecimalPlaces = 2
        Me.sptPageHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptPageHeight.Location = New System.Drawing.Point(165, 308)
        Me.sptPageHeight.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptPageHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptPageHeight.Name = "sptPageHeight"
        Me.sptPageHeight.Size = New System.Drawing.Size(68, 25)
        Me.sptPageHeight.TabIndex = 70
        Me.sptPageHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPageHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblHorizPitch
        '
        Me.lblHorizPitch.AutoSize = True
        Me.lblHorizPitch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHorizPitch.Location = New System.Drawing.Point(61, 279)
        Me.lblHorizPitch.Name = "lblHorizPitch"
        Me.lblHorizPitch.Size = New System.Drawing.Size(99, 17)
        Me.lblHorizPitch.TabIndex = 68
        Me.lblHorizPitch.Text = "Horizontal Pitch"
        '
        'sptHorizPitch
        '
        Me.sptHorizPitch.DecimalPlaces = 2
        Me.sptHorizPitch.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptHorizPitch.Location = New System.Drawing.Point(165, 277)
        Me.sptHorizPitch.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptHorizPitch.Name = "sptHorizPitch"
        Me.sptHorizPitch.Size = New System.Drawing.Size(68, 25)
        Me.sptHorizPitch.TabIndex = 66
        Me.sptHorizPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVertPitch
        '
        Me.lblVertPitch.AutoSize = True
        Me.lblVertPitch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblVertPitch.Location = New System.Drawing.Point(61, 252)
        Me.lblVertPitch.Name = "lblVertPitch"
        Me.lblVertPitch.Size = New System.Drawing.Size(81, 17)
        Me.lblVertPitch.TabIndex = 64
        Me.lblVertPitch.Text = "Vertical Pitch"
        '
        'sptVertPitch
        '
        Me.sptVertPitch.DecimalPlaces = 2
        Me.sptVertPitch.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptVertPitch.Location = New System.Drawing.Point(165, 250)
        Me.sptVertPitch.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptVertPitch.Name = "sptVertPitch"
        Me.sptVertPitch.Size = New System.Drawing.Size(68, 25)
        Me.sptVertPitch.TabIndex = 62
        Me.sptVertPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSideMargin
        '
        Me.lblSideMargin.AutoSize = True
        Me.lblSideMargin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSideMargin.Location = New System.Drawing.Point(61, 221)
        Me.lblSideMargin.Name = "lblSideMargin"
        Me.lblSideMargin.Size = New System.Drawing.Size(79, 17)
        Me.lblSideMargin.TabIndex = 60
        Me.lblSideMargin.Text = "Side Margin"
        '
        'sptSideMargin
        '
        Me.sptSideMargin.DecimalPlaces = 2
        Me.sptSideMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptSideMargin.Location = New System.Drawing.Point(165, 219)
        Me.sptSideMargin.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptSideMargin.Name = "sptSideMargin"
        Me.sptSideMargin.Size = New System.Drawing.Size(68, 25)
        Me.sptSideMargin.TabIndex = 58
        Me.sptSideMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTopMargin
        '
        Me.lblTopMargin.AutoSize = True
        Me.lblTopMargin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTopMargin.Location = New System.Drawing.Point(61, 194)
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.Size = New System.Drawing.Size(76, 17)
        Me.lblTopMargin.TabIndex = 56
        Me.lblTopMargin.Text = "Top Margin"
        '
        'sptTopMargin
        '
        Me.sptTopMargin.DecimalPlaces = 2
        Me.sptTopMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptTopMargin.Location = New System.Drawing.Point(165, 192)
        Me.sptTopMargin.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptTopMargin.Name = "sptTopMargin"
        Me.sptTopMargin.Size = New System.Drawing.Size(68, 25)
        Me.sptTopMargin.TabIndex = 54
        Me.sptTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picPreviewSheet
        '
        Me.picPreviewSheet.BackColor = System.Drawing.Color.White
        Me.picPreviewSheet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreviewSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPreviewSheet.ForeColor = System.Drawing.Color.Black
        Me.picPreviewSheet.Location = New System.Drawing.Point(24, 16)
        Me.picPreviewSheet.Name = "picPreviewSheet"
        Me.picPreviewSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPreviewSheet.Size = New System.Drawing.Size(449, 161)
        Me.picPreviewSheet.TabIndex = 21
        Me.picPreviewSheet.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.picFrameControls0)
        Me.TabPage3.Controls.Add(Me.chkFrameActive0)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(497, 371)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Address Fields"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'picFrameControls0
        '
        Me.picFrameControls0.BackColor = System.Drawing.Color.Transparent
        Me.picFrameControls0.Controls.Add(Me.Panel1)
        Me.picFrameControls0.Controls.Add(Me.chkFontItalics0)
        Me.picFrameControls0.Controls.Add(Me.chkFontBold0)
        Me.picFrameControls0.Controls.Add(Me.numFont0)
        Me.picFrameControls0.Controls.Add(Me.cboFont0)
        Me.picFrameControls0.Controls.Add(Me.lblFrameWidthAF)
        Me.picFrameControls0.Controls.Add(Me.sptFrameWidthAF)
        Me.picFrameControls0.Controls.Add(Me.lblFrameHeightAF)
        Me.picFrameControls0.Controls.Add(Me.sptFrameHeightAF)
        Me.picFrameControls0.Controls.Add(Me.lblFrameLeftMarginAF)
        Me.picFrameControls0.Controls.Add(Me.sptFrameLeftMarginAF)
        Me.picFrameControls0.Controls.Add(Me.lblFrameTopMarginAF)
        Me.picFrameControls0.Controls.Add(Me.sptFrameTopMarginAF)
        Me.picFrameControls0.Controls.Add(Me.cmdInsertField0)
        Me.picFrameControls0.Controls.Add(Me.FieldList0)
        Me.picFrameControls0.Controls.Add(Me.picPreviewFrame0)
        Me.picFrameControls0.Controls.Add(Me.lblFrameFontHeading0)
        Me.picFrameControls0.Controls.Add(Me.lblFrameTextHeading0)
        Me.picFrameControls0.Controls.Add(Me.lblFrameFont0)
        Me.picFrameControls0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFrameControls0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picFrameControls0.Location = New System.Drawing.Point(0, 31)
        Me.picFrameControls0.Name = "picFrameControls0"
        Me.picFrameControls0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFrameControls0.Size = New System.Drawing.Size(497, 340)
        Me.picFrameControls0.TabIndex = 26
        Me.picFrameControls0.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FrameText0)
        Me.Panel1.Location = New System.Drawing.Point(16, 160)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 121)
        Me.Panel1.TabIndex = 72
        '
        'FrameText0
        '
        Me.FrameText0.AcceptsReturn = True
        Me.FrameText0.BackColor = System.Drawing.SystemColors.Window
        Me.FrameText0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FrameText0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameText0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FrameText0.Location = New System.Drawing.Point(0, 0)
        Me.FrameText0.MaxLength = 0
        Me.FrameText0.Multiline = True
        Me.FrameText0.Name = "FrameText0"
        Me.FrameText0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameText0.Size = New System.Drawing.Size(281, 121)
        Me.FrameText0.TabIndex = 29
        '
        'chkFontItalics0
        '
        Me.chkFontItalics0.AutoSize = True
        Me.chkFontItalics0.Location = New System.Drawing.Point(406, 299)
        Me.chkFontItalics0.Name = "chkFontItalics0"
        Me.chkFontItalics0.Size = New System.Drawing.Size(59, 21)
        Me.chkFontItalics0.TabIndex = 71
        Me.chkFontItalics0.Text = "Italics"
        Me.chkFontItalics0.UseVisualStyleBackColor = True
        '
        'chkFontBold0
        '
        Me.chkFontBold0.AutoSize = True
        Me.chkFontBold0.Location = New System.Drawing.Point(339, 299)
        Me.chkFontBold0.Name = "chkFontBold0"
        Me.chkFontBold0.Size = New System.Drawing.Size(53, 21)
        Me.chkFontBold0.TabIndex = 70
        Me.chkFontBold0.Text = "Bold"
        Me.chkFontBold0.UseVisualStyleBackColor = True
        '
        'numFont0
        '
        Me.numFont0.DecimalPlaces = 2
        Me.numFont0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFont0.Location = New System.Drawing.Point(251, 298)
        Me.numFont0.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numFont0.Name = "numFont0"
        Me.numFont0.Size = New System.Drawing.Size(71, 25)
        Me.numFont0.TabIndex = 69
        Me.numFont0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numFont0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cboFont0
        '
        Me.cboFont0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont0.FormattingEnabled = True
        Me.cboFont0.Location = New System.Drawing.Point(80, 298)
        Me.cboFont0.Name = "cboFont0"
        Me.cboFont0.Size = New System.Drawing.Size(165, 25)
        Me.cboFont0.TabIndex = 68
        '
        'lblFrameWidthAF
        '
        Me.lblFrameWidthAF.AutoSize = True
        Me.lblFrameWidthAF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameWidthAF.Location = New System.Drawing.Point(326, 95)
        Me.lblFrameWidthAF.Name = "lblFrameWidthAF"
        Me.lblFrameWidthAF.Size = New System.Drawing.Size(82, 17)
        Me.lblFrameWidthAF.TabIndex = 67
        Me.lblFrameWidthAF.Text = "Frame Width"
        '
        'sptFrameWidthAF
        '
        Me.sptFrameWidthAF.DecimalPlaces = 2
        Me.sptFrameWidthAF.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameWidthAF.Location = New System.Drawing.Point(421, 93)
        Me.sptFrameWidthAF.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameWidthAF.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameWidthAF.Name = "sptFrameWidthAF"
        Me.sptFrameWidthAF.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameWidthAF.TabIndex = 66
        Me.sptFrameWidthAF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFrameWidthAF.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblFrameHeightAF
        '
        Me.lblFrameHeightAF.AutoSize = True
        Me.lblFrameHeightAF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameHeightAF.Location = New System.Drawing.Point(326, 68)
        Me.lblFrameHeightAF.Name = "lblFrameHeightAF"
        Me.lblFrameHeightAF.Size = New System.Drawing.Size(86, 17)
        Me.lblFrameHeightAF.TabIndex = 65
        Me.lblFrameHeightAF.Text = "Frame Height"
        '
        'sptFrameHeightAF
        '
        Me.sptFrameHeightAF.DecimalPlaces = 2
        Me.sptFrameHeightAF.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameHeightAF.Location = New System.Drawing.Point(421, 66)
        Me.sptFrameHeightAF.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameHeightAF.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameHeightAF.Name = "sptFrameHeightAF"
        Me.sptFrameHeightAF.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameHeightAF.TabIndex = 64
        Me.sptFrameHeightAF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFrameHeightAF.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblFrameLeftMarginAF
        '
        Me.lblFrameLeftMarginAF.AutoSize = True
        Me.lblFrameLeftMarginAF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameLeftMarginAF.Location = New System.Drawing.Point(326, 37)
        Me.lblFrameLeftMarginAF.Name = "lblFrameLeftMarginAF"
        Me.lblFrameLeftMarginAF.Size = New System.Drawing.Size(75, 17)
        Me.lblFrameLeftMarginAF.TabIndex = 63
        Me.lblFrameLeftMarginAF.Text = "Left Margin"
        '
        'sptFrameLeftMarginAF
        '
        Me.sptFrameLeftMarginAF.DecimalPlaces = 2
        Me.sptFrameLeftMarginAF.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameLeftMarginAF.Location = New System.Drawing.Point(421, 35)
        Me.sptFrameLeftMarginAF.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameLeftMarginAF.Name = "sptFrameLeftMarginAF"
        Me.sptFrameLeftMarginAF.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameLeftMarginAF.TabIndex = 62
        Me.sptFrameLeftMarginAF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFrameTopMarginAF
        '
        Me.lblFrameTopMarginAF.AutoSize = True
        Me.lblFrameTopMarginAF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameTopMarginAF.Location = New System.Drawing.Point(326, 10)
        Me.lblFrameTopMarginAF.Name = "lblFrameTopMarginAF"
        Me.lblFrameTopMarginAF.Size = New System.Drawing.Size(76, 17)
        Me.lblFrameTopMarginAF.TabIndex = 61
        Me.lblFrameTopMarginAF.Text = "Top Margin"
        '
        'sptFrameTopMarginAF
        '
        Me.sptFrameTopMarginAF.DecimalPlaces = 2
        Me.sptFrameTopMarginAF.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameTopMarginAF.Location = New System.Drawing.Point(421, 8)
        Me.sptFrameTopMarginAF.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameTopMarginAF.Name = "sptFrameTopMarginAF"
        Me.sptFrameTopMarginAF.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameTopMarginAF.TabIndex = 60
        Me.sptFrameTopMarginAF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdInsertField0
        '
        Me.cmdInsertField0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInsertField0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInsertField0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsertField0.Location = New System.Drawing.Point(320, 158)
        Me.cmdInsertField0.Name = "cmdInsertField0"
        Me.cmdInsertField0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInsertField0.Size = New System.Drawing.Size(169, 27)
        Me.cmdInsertField0.TabIndex = 27
        Me.cmdInsertField0.TabStop = False
        Me.cmdInsertField0.Text = "<< &Insert Field"
        Me.cmdInsertField0.UseVisualStyleBackColor = False
        '
        'FieldList0
        '
        Me.FieldList0.BackColor = System.Drawing.SystemColors.Window
        Me.FieldList0.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldList0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FieldList0.ItemHeight = 17
        Me.FieldList0.Location = New System.Drawing.Point(320, 186)
        Me.FieldList0.Name = "FieldList0"
        Me.FieldList0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldList0.Size = New System.Drawing.Size(169, 89)
        Me.FieldList0.TabIndex = 26
        '
        'picPreviewFrame0
        '
        Me.picPreviewFrame0.BackColor = System.Drawing.Color.White
        Me.picPreviewFrame0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreviewFrame0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPreviewFrame0.ForeColor = System.Drawing.Color.Black
        Me.picPreviewFrame0.Location = New System.Drawing.Point(16, 0)
        Me.picPreviewFrame0.Name = "picPreviewFrame0"
        Me.picPreviewFrame0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPreviewFrame0.Size = New System.Drawing.Size(281, 137)
        Me.picPreviewFrame0.TabIndex = 25
        Me.picPreviewFrame0.TabStop = False
        '
        'lblFrameFontHeading0
        '
        Me.lblFrameFontHeading0.AutoSize = True
        Me.lblFrameFontHeading0.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameFontHeading0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameFontHeading0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameFontHeading0.Location = New System.Drawing.Point(33, 300)
        Me.lblFrameFontHeading0.Name = "lblFrameFontHeading0"
        Me.lblFrameFontHeading0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameFontHeading0.Size = New System.Drawing.Size(36, 17)
        Me.lblFrameFontHeading0.TabIndex = 36
        Me.lblFrameFontHeading0.Text = "Font:"
        Me.lblFrameFontHeading0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFrameTextHeading0
        '
        Me.lblFrameTextHeading0.AutoSize = True
        Me.lblFrameTextHeading0.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameTextHeading0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameTextHeading0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameTextHeading0.Location = New System.Drawing.Point(24, 142)
        Me.lblFrameTextHeading0.Name = "lblFrameTextHeading0"
        Me.lblFrameTextHeading0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameTextHeading0.Size = New System.Drawing.Size(120, 17)
        Me.lblFrameTextHeading0.TabIndex = 35
        Me.lblFrameTextHeading0.Text = "Address Fields Te&xt"
        '
        'lblFrameFont0
        '
        Me.lblFrameFont0.AutoSize = True
        Me.lblFrameFont0.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameFont0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameFont0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameFont0.Location = New System.Drawing.Point(104, 304)
        Me.lblFrameFont0.Name = "lblFrameFont0"
        Me.lblFrameFont0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameFont0.Size = New System.Drawing.Size(0, 17)
        Me.lblFrameFont0.TabIndex = 34
        '
        'chkFrameActive0
        '
        Me.chkFrameActive0.AutoSize = True
        Me.chkFrameActive0.BackColor = System.Drawing.Color.Transparent
        Me.chkFrameActive0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFrameActive0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFrameActive0.Location = New System.Drawing.Point(98, 6)
        Me.chkFrameActive0.Name = "chkFrameActive0"
        Me.chkFrameActive0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFrameActive0.Size = New System.Drawing.Size(219, 21)
        Me.chkFrameActive0.TabIndex = 25
        Me.chkFrameActive0.Text = "&Include the Address Fields Frame"
        Me.chkFrameActive0.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.picFrameControls1)
        Me.TabPage4.Controls.Add(Me.chkFrameActive1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(497, 371)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Return Address"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'picFrameControls1
        '
        Me.picFrameControls1.BackColor = System.Drawing.Color.Transparent
        Me.picFrameControls1.Controls.Add(Me.Panel2)
        Me.picFrameControls1.Controls.Add(Me.chkFontItalics1)
        Me.picFrameControls1.Controls.Add(Me.chkFontBold1)
        Me.picFrameControls1.Controls.Add(Me.numFont1)
        Me.picFrameControls1.Controls.Add(Me.cboFont1)
        Me.picFrameControls1.Controls.Add(Me.lblFrameWidthRA)
        Me.picFrameControls1.Controls.Add(Me.sptFrameWidthRA)
        Me.picFrameControls1.Controls.Add(Me.lblFrameHeightRA)
        Me.picFrameControls1.Controls.Add(Me.sptFrameHeightRA)
        Me.picFrameControls1.Controls.Add(Me.lblFrameLeftMarginRA)
        Me.picFrameControls1.Controls.Add(Me.sptFrameLeftMarginRA)
        Me.picFrameControls1.Controls.Add(Me.lblFrameTopMarginRA)
        Me.picFrameControls1.Controls.Add(Me.sptFrameTopMarginRA)
        Me.picFrameControls1.Controls.Add(Me.picPreviewFrame1)
        Me.picFrameControls1.Controls.Add(Me.FieldList1)
        Me.picFrameControls1.Controls.Add(Me.cmdInsertField1)
        Me.picFrameControls1.Controls.Add(Me.lblFrameFont1)
        Me.picFrameControls1.Controls.Add(Me.lblFrameTextHeading1)
        Me.picFrameControls1.Controls.Add(Me.lblFrameFontHeading1)
        Me.picFrameControls1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFrameControls1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picFrameControls1.Location = New System.Drawing.Point(0, 31)
        Me.picFrameControls1.Name = "picFrameControls1"
        Me.picFrameControls1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFrameControls1.Size = New System.Drawing.Size(497, 340)
        Me.picFrameControls1.TabIndex = 48
        Me.picFrameControls1.TabStop = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FrameText1)
        Me.Panel2.Location = New System.Drawing.Point(16, 160)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(281, 121)
        Me.Panel2.TabIndex = 76
        '
        'FrameText1
        '
        Me.FrameText1.AcceptsReturn = True
        Me.FrameText1.BackColor = System.Drawing.SystemColors.Window
        Me.FrameText1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FrameText1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameText1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FrameText1.Location = New System.Drawing.Point(0, 0)
        Me.FrameText1.MaxLength = 0
        Me.FrameText1.Multiline = True
        Me.FrameText1.Name = "FrameText1"
        Me.FrameText1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameText1.Size = New System.Drawing.Size(281, 121)
        Me.FrameText1.TabIndex = 39
        '
        'chkFontItalics1
        '
        Me.chkFontItalics1.AutoSize = True
        Me.chkFontItalics1.Location = New System.Drawing.Point(406, 299)
        Me.chkFontItalics1.Name = "chkFontItalics1"
        Me.chkFontItalics1.Size = New System.Drawing.Size(59, 21)
        Me.chkFontItalics1.TabIndex = 75
        Me.chkFontItalics1.Text = "Italics"
        Me.chkFontItalics1.UseVisualStyleBackColor = True
        '
        'chkFontBold1
        '
        Me.chkFontBold1.AutoSize = True
        Me.chkFontBold1.Location = New System.Drawing.Point(339, 299)
        Me.chkFontBold1.Name = "chkFontBold1"
        Me.chkFontBold1.Size = New System.Drawing.Size(53, 21)
        Me.chkFontBold1.TabIndex = 74
        Me.chkFontBold1.Text = "Bold"
        Me.chkFontBold1.UseVisualStyleBackColor = True
        '
        'numFont1
        '
        Me.numFont1.DecimalPlaces = 2
        Me.numFont1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFont1.Location = New System.Drawing.Point(251, 298)
        Me.numFont1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numFont1.Name = "numFont1"
        Me.numFont1.Size = New System.Drawing.Size(71, 25)
        Me.numFont1.TabIndex = 73
        Me.numFont1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numFont1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cboFont1
        '
        Me.cboFont1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont1.FormattingEnabled = True
        Me.cboFont1.Location = New System.Drawing.Point(80, 298)
        Me.cboFont1.Name = "cboFont1"
        Me.cboFont1.Size = New System.Drawing.Size(165, 25)
        Me.cboFont1.TabIndex = 72
        '
        'lblFrameWidthRA
        '
        Me.lblFrameWidthRA.AutoSize = True
        Me.lblFrameWidthRA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameWidthRA.Location = New System.Drawing.Point(326, 95)
        Me.lblFrameWidthRA.Name = "lblFrameWidthRA"
        Me.lblFrameWidthRA.Size = New System.Drawing.Size(82, 17)
        Me.lblFrameWidthRA.TabIndex = 59
        Me.lblFrameWidthRA.Text = "Frame Width"
        '
        'sptFrameWidthRA
        '
        Me.sptFrameWidthRA.DecimalPlaces = 2
        Me.sptFrameWidthRA.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameWidthRA.Location = New System.Drawing.Point(421, 93)
        Me.sptFrameWidthRA.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameWidthRA.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameWidthRA.Name = "sptFrameWidthRA"
        Me.sptFrameWidthRA.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameWidthRA.TabIndex = 58
        Me.sptFrameWidthRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFrameWidthRA.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblFrameHeightRA
        '
        Me.lblFrameHeightRA.AutoSize = True
        Me.lblFrameHeightRA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameHeightRA.Location = New System.Drawing.Point(326, 68)
        Me.lblFrameHeightRA.Name = "lblFrameHeightRA"
        Me.lblFrameHeightRA.Size = New System.Drawing.Size(86, 17)
        Me.lblFrameHeightRA.TabIndex = 57
        Me.lblFrameHeightRA.Text = "Frame Height"
        '
        'sptFrameHeightRA
        '
        Me.sptFrameHeightRA.DecimalPlaces = 2
        Me.sptFrameHeightRA.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameHeightRA.Location = New System.Drawing.Point(421, 66)
        Me.sptFrameHeightRA.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameHeightRA.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameHeightRA.Name = "sptFrameHeightRA"
        Me.sptFrameHeightRA.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameHeightRA.TabIndex = 56
        Me.sptFrameHeightRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFrameHeightRA.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblFrameLeftMarginRA
        '
        Me.lblFrameLeftMarginRA.AutoSize = True
        Me.lblFrameLeftMarginRA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameLeftMarginRA.Location = New System.Drawing.Point(326, 37)
        Me.lblFrameLeftMarginRA.Name = "lblFrameLeftMarginRA"
        Me.lblFrameLeftMarginRA.Size = New System.Drawing.Size(75, 17)
        Me.lblFrameLeftMarginRA.TabIndex = 55
        Me.lblFrameLeftMarginRA.Text = "Left Margin"
        '
        'sptFrameLeftMarginRA
        '
        Me.sptFrameLeftMarginRA.DecimalPlaces = 2
        Me.sptFrameLeftMarginRA.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameLeftMarginRA.Location = New System.Drawing.Point(421, 35)
        Me.sptFrameLeftMarginRA.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameLeftMarginRA.Name = "sptFrameLeftMarginRA"
        Me.sptFrameLeftMarginRA.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameLeftMarginRA.TabIndex = 54
        Me.sptFrameLeftMarginRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFrameTopMarginRA
        '
        Me.lblFrameTopMarginRA.AutoSize = True
        Me.lblFrameTopMarginRA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameTopMarginRA.Location = New System.Drawing.Point(326, 10)
        Me.lblFrameTopMarginRA.Name = "lblFrameTopMarginRA"
        Me.lblFrameTopMarginRA.Size = New System.Drawing.Size(76, 17)
        Me.lblFrameTopMarginRA.TabIndex = 53
        Me.lblFrameTopMarginRA.Text = "Top Margin"
        '
        'sptFrameTopMarginRA
        '
        Me.sptFrameTopMarginRA.DecimalPlaces = 2
        Me.sptFrameTopMarginRA.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameTopMarginRA.Location = New System.Drawing.Point(421, 8)
        Me.sptFrameTopMarginRA.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameTopMarginRA.Name = "sptFrameTopMarginRA"
        Me.sptFrameTopMarginRA.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameTopMarginRA.TabIndex = 52
        Me.sptFrameTopMarginRA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picPreviewFrame1
        '
        Me.picPreviewFrame1.BackColor = System.Drawing.Color.White
        Me.picPreviewFrame1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreviewFrame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPreviewFrame1.ForeColor = System.Drawing.Color.Black
        Me.picPreviewFrame1.Location = New System.Drawing.Point(16, 0)
        Me.picPreviewFrame1.Name = "picPreviewFrame1"
        Me.picPreviewFrame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPreviewFrame1.Size = New System.Drawing.Size(281, 137)
        Me.picPreviewFrame1.TabIndex = 43
        Me.picPreviewFrame1.TabStop = False
        '
        'FieldList1
        '
        Me.FieldList1.BackColor = System.Drawing.SystemColors.Window
        Me.FieldList1.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldList1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FieldList1.ItemHeight = 17
        Me.FieldList1.Location = New System.Drawing.Point(320, 186)
        Me.FieldList1.Name = "FieldList1"
        Me.FieldList1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldList1.Size = New System.Drawing.Size(169, 89)
        Me.FieldList1.TabIndex = 42
        '
        'cmdInsertField1
        '
        Me.cmdInsertField1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInsertField1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInsertField1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsertField1.Location = New System.Drawing.Point(320, 158)
        Me.cmdInsertField1.Name = "cmdInsertField1"
        Me.cmdInsertField1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInsertField1.Size = New System.Drawing.Size(169, 27)
        Me.cmdInsertField1.TabIndex = 41
        Me.cmdInsertField1.TabStop = False
        Me.cmdInsertField1.Text = "<< &Insert Field"
        Me.cmdInsertField1.UseVisualStyleBackColor = False
        '
        'lblFrameFont1
        '
        Me.lblFrameFont1.AutoSize = True
        Me.lblFrameFont1.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameFont1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameFont1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameFont1.Location = New System.Drawing.Point(104, 304)
        Me.lblFrameFont1.Name = "lblFrameFont1"
        Me.lblFrameFont1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameFont1.Size = New System.Drawing.Size(0, 17)
        Me.lblFrameFont1.TabIndex = 46
        '
        'lblFrameTextHeading1
        '
        Me.lblFrameTextHeading1.AutoSize = True
        Me.lblFrameTextHeading1.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameTextHeading1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameTextHeading1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameTextHeading1.Location = New System.Drawing.Point(24, 142)
        Me.lblFrameTextHeading1.Name = "lblFrameTextHeading1"
        Me.lblFrameTextHeading1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameTextHeading1.Size = New System.Drawing.Size(170, 17)
        Me.lblFrameTextHeading1.TabIndex = 45
        Me.lblFrameTextHeading1.Text = "Default Return Address Te&xt"
        '
        'lblFrameFontHeading1
        '
        Me.lblFrameFontHeading1.AutoSize = True
        Me.lblFrameFontHeading1.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameFontHeading1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameFontHeading1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameFontHeading1.Location = New System.Drawing.Point(33, 300)
        Me.lblFrameFontHeading1.Name = "lblFrameFontHeading1"
        Me.lblFrameFontHeading1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameFontHeading1.Size = New System.Drawing.Size(36, 17)
        Me.lblFrameFontHeading1.TabIndex = 44
        Me.lblFrameFontHeading1.Text = "Font:"
        Me.lblFrameFontHeading1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkFrameActive1
        '
        Me.chkFrameActive1.AutoSize = True
        Me.chkFrameActive1.BackColor = System.Drawing.Color.Transparent
        Me.chkFrameActive1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFrameActive1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFrameActive1.Location = New System.Drawing.Point(98, 6)
        Me.chkFrameActive1.Name = "chkFrameActive1"
        Me.chkFrameActive1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFrameActive1.Size = New System.Drawing.Size(224, 21)
        Me.chkFrameActive1.TabIndex = 49
        Me.chkFrameActive1.Text = "&Include the Return Address Frame"
        Me.chkFrameActive1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.picFrameControls2)
        Me.TabPage5.Controls.Add(Me.chkFrameActive2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(497, 371)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Other Text"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'picFrameControls2
        '
        Me.picFrameControls2.AutoSize = True
        Me.picFrameControls2.BackColor = System.Drawing.Color.Transparent
        Me.picFrameControls2.Controls.Add(Me.Panel3)
        Me.picFrameControls2.Controls.Add(Me.chkFontItalics2)
        Me.picFrameControls2.Controls.Add(Me.chkFontBold2)
        Me.picFrameControls2.Controls.Add(Me.numFont2)
        Me.picFrameControls2.Controls.Add(Me.cboFont2)
        Me.picFrameControls2.Controls.Add(Me.lblFrameWidthOT)
        Me.picFrameControls2.Controls.Add(Me.sptFrameWidthOT)
        Me.picFrameControls2.Controls.Add(Me.lblFrameHeightOT)
        Me.picFrameControls2.Controls.Add(Me.sptFrameHeightOT)
        Me.picFrameControls2.Controls.Add(Me.lblFrameLeftMarginOT)
        Me.picFrameControls2.Controls.Add(Me.sptFrameLeftMarginOT)
        Me.picFrameControls2.Controls.Add(Me.lblFrameTopMarginOT)
        Me.picFrameControls2.Controls.Add(Me.sptFrameTopMarginOT)
        Me.picFrameControls2.Controls.Add(Me.picPreviewFrame2)
        Me.picFrameControls2.Controls.Add(Me.cmdInsertField2)
        Me.picFrameControls2.Controls.Add(Me.FieldList2)
        Me.picFrameControls2.Controls.Add(Me.lblFrameFontHeading2)
        Me.picFrameControls2.Controls.Add(Me.lblFrameTextHeading2)
        Me.picFrameControls2.Controls.Add(Me.lblFrameFont2)
        Me.picFrameControls2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFrameControls2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picFrameControls2.Location = New System.Drawing.Point(0, 31)
        Me.picFrameControls2.Name = "picFrameControls2"
        Me.picFrameControls2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFrameControls2.Size = New System.Drawing.Size(497, 340)
        Me.picFrameControls2.TabIndex = 67
        Me.picFrameControls2.TabStop = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FrameText2)
        Me.Panel3.Location = New System.Drawing.Point(16, 160)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(281, 121)
        Me.Panel3.TabIndex = 78
        '
        'FrameText2
        '
        Me.FrameText2.AcceptsReturn = True
        Me.FrameText2.BackColor = System.Drawing.SystemColors.Window
        Me.FrameText2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FrameText2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrameText2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FrameText2.Location = New System.Drawing.Point(0, 0)
        Me.FrameText2.MaxLength = 0
        Me.FrameText2.Multiline = True
        Me.FrameText2.Name = "FrameText2"
        Me.FrameText2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameText2.Size = New System.Drawing.Size(281, 121)
        Me.FrameText2.TabIndex = 58
        '
        'chkFontItalics2
        '
        Me.chkFontItalics2.AutoSize = True
        Me.chkFontItalics2.Location = New System.Drawing.Point(406, 299)
        Me.chkFontItalics2.Name = "chkFontItalics2"
        Me.chkFontItalics2.Size = New System.Drawing.Size(59, 21)
        Me.chkFontItalics2.TabIndex = 77
        Me.chkFontItalics2.Text = "Italics"
        Me.chkFontItalics2.UseVisualStyleBackColor = True
        '
        'chkFontBold2
        '
        Me.chkFontBold2.AutoSize = True
        Me.chkFontBold2.Location = New System.Drawing.Point(339, 299)
        Me.chkFontBold2.Name = "chkFontBold2"
        Me.chkFontBold2.Size = New System.Drawing.Size(53, 21)
        Me.chkFontBold2.TabIndex = 76
        Me.chkFontBold2.Text = "Bold"
        Me.chkFontBold2.UseVisualStyleBackColor = True
        '
        'numFont2
        '
        Me.numFont2.DecimalPlaces = 2
        Me.numFont2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFont2.Location = New System.Drawing.Point(251, 298)
        Me.numFont2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numFont2.Name = "numFont2"
        Me.numFont2.Size = New System.Drawing.Size(71, 25)
        Me.numFont2.TabIndex = 75
        Me.numFont2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numFont2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cboFont2
        '
        Me.cboFont2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont2.FormattingEnabled = True
        Me.cboFont2.Location = New System.Drawing.Point(80, 298)
        Me.cboFont2.Name = "cboFont2"
        Me.cboFont2.Size = New System.Drawing.Size(165, 25)
        Me.cboFont2.TabIndex = 74
        '
        'lblFrameWidthOT
        '
        Me.lblFrameWidthOT.AutoSize = True
        Me.lblFrameWidthOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameWidthOT.Location = New System.Drawing.Point(326, 95)
        Me.lblFrameWidthOT.Name = "lblFrameWidthOT"
        Me.lblFrameWidthOT.Size = New System.Drawing.Size(82, 17)
        Me.lblFrameWidthOT.TabIndex = 73
        Me.lblFrameWidthOT.Text = "Frame Width"
        '
        'sptFrameWidthOT
        '
        Me.sptFrameWidthOT.DecimalPlaces = 2
        Me.sptFrameWidthOT.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameWidthOT.Location = New System.Drawing.Point(421, 93)
        Me.sptFrameWidthOT.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameWidthOT.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameWidthOT.Name = "sptFrameWidthOT"
        Me.sptFrameWidthOT.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameWidthOT.TabIndex = 72
        Me.sptFrameWidthOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFrameWidthOT.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblFrameHeightOT
        '
        Me.lblFrameHeightOT.AutoSize = True
        Me.lblFrameHeightOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameHeightOT.Location = New System.Drawing.Point(326, 68)
        Me.lblFrameHeightOT.Name = "lblFrameHeightOT"
        Me.lblFrameHeightOT.Size = New System.Drawing.Size(86, 17)
        Me.lblFrameHeightOT.TabIndex = 71
        Me.lblFrameHeightOT.Text = "Frame Height"
        '
        'sptFrameHeightOT
        '
        Me.sptFrameHeightOT.DecimalPlaces = 2
        Me.sptFrameHeightOT.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameHeightOT.Location = New System.Drawing.Point(421, 66)
        Me.sptFrameHeightOT.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameHeightOT.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameHeightOT.Name = "sptFrameHeightOT"
        Me.sptFrameHeightOT.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameHeightOT.TabIndex = 70
        Me.sptFrameHeightOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFrameHeightOT.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'lblFrameLeftMarginOT
        '
        Me.lblFrameLeftMarginOT.AutoSize = True
        Me.lblFrameLeftMarginOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameLeftMarginOT.Location = New System.Drawing.Point(326, 37)
        Me.lblFrameLeftMarginOT.Name = "lblFrameLeftMarginOT"
        Me.lblFrameLeftMarginOT.Size = New System.Drawing.Size(75, 17)
        Me.lblFrameLeftMarginOT.TabIndex = 69
        Me.lblFrameLeftMarginOT.Text = "Left Margin"
        '
        'sptFrameLeftMarginOT
        '
        Me.sptFrameLeftMarginOT.DecimalPlaces = 2
        Me.sptFrameLeftMarginOT.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameLeftMarginOT.Location = New System.Drawing.Point(421, 35)
        Me.sptFrameLeftMarginOT.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameLeftMarginOT.Name = "sptFrameLeftMarginOT"
        Me.sptFrameLeftMarginOT.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameLeftMarginOT.TabIndex = 68
        Me.sptFrameLeftMarginOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFrameTopMarginOT
        '
        Me.lblFrameTopMarginOT.AutoSize = True
        Me.lblFrameTopMarginOT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameTopMarginOT.Location = New System.Drawing.Point(326, 10)
        Me.lblFrameTopMarginOT.Name = "lblFrameTopMarginOT"
        Me.lblFrameTopMarginOT.Size = New System.Drawing.Size(76, 17)
        Me.lblFrameTopMarginOT.TabIndex = 67
        Me.lblFrameTopMarginOT.Text = "Top Margin"
        '
        'sptFrameTopMarginOT
        '
        Me.sptFrameTopMarginOT.DecimalPlaces = 2
        Me.sptFrameTopMarginOT.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.sptFrameTopMarginOT.Location = New System.Drawing.Point(421, 8)
        Me.sptFrameTopMarginOT.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.sptFrameTopMarginOT.Name = "sptFrameTopMarginOT"
        Me.sptFrameTopMarginOT.Size = New System.Drawing.Size(68, 25)
        Me.sptFrameTopMarginOT.TabIndex = 66
        Me.sptFrameTopMarginOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picPreviewFrame2
        '
        Me.picPreviewFrame2.BackColor = System.Drawing.Color.White
        Me.picPreviewFrame2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPreviewFrame2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPreviewFrame2.ForeColor = System.Drawing.Color.Black
        Me.picPreviewFrame2.Location = New System.Drawing.Point(16, 0)
        Me.picPreviewFrame2.Name = "picPreviewFrame2"
        Me.picPreviewFrame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPreviewFrame2.Size = New System.Drawing.Size(281, 137)
        Me.picPreviewFrame2.TabIndex = 54
        Me.picPreviewFrame2.TabStop = False
        '
        'cmdInsertField2
        '
        Me.cmdInsertField2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInsertField2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInsertField2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsertField2.Location = New System.Drawing.Point(320, 158)
        Me.cmdInsertField2.Name = "cmdInsertField2"
        Me.cmdInsertField2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInsertField2.Size = New System.Drawing.Size(169, 27)
        Me.cmdInsertField2.TabIndex = 56
        Me.cmdInsertField2.TabStop = False
        Me.cmdInsertField2.Text = "<< &Insert Field"
        Me.cmdInsertField2.UseVisualStyleBackColor = False
        '
        'FieldList2
        '
        Me.FieldList2.BackColor = System.Drawing.SystemColors.Window
        Me.FieldList2.Cursor = System.Windows.Forms.Cursors.Default
        Me.FieldList2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FieldList2.ItemHeight = 17
        Me.FieldList2.Location = New System.Drawing.Point(320, 186)
        Me.FieldList2.Name = "FieldList2"
        Me.FieldList2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FieldList2.Size = New System.Drawing.Size(169, 89)
        Me.FieldList2.TabIndex = 55
        '
        'lblFrameFontHeading2
        '
        Me.lblFrameFontHeading2.AutoSize = True
        Me.lblFrameFontHeading2.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameFontHeading2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameFontHeading2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameFontHeading2.Location = New System.Drawing.Point(33, 300)
        Me.lblFrameFontHeading2.Name = "lblFrameFontHeading2"
        Me.lblFrameFontHeading2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameFontHeading2.Size = New System.Drawing.Size(36, 17)
        Me.lblFrameFontHeading2.TabIndex = 65
        Me.lblFrameFontHeading2.Text = "Font:"
        Me.lblFrameFontHeading2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFrameTextHeading2
        '
        Me.lblFrameTextHeading2.AutoSize = True
        Me.lblFrameTextHeading2.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameTextHeading2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameTextHeading2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameTextHeading2.Location = New System.Drawing.Point(24, 142)
        Me.lblFrameTextHeading2.Name = "lblFrameTextHeading2"
        Me.lblFrameTextHeading2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameTextHeading2.Size = New System.Drawing.Size(101, 17)
        Me.lblFrameTextHeading2.TabIndex = 64
        Me.lblFrameTextHeading2.Text = "'Other Text' Te&xt"
        '
        'lblFrameFont2
        '
        Me.lblFrameFont2.AutoSize = True
        Me.lblFrameFont2.BackColor = System.Drawing.Color.Transparent
        Me.lblFrameFont2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrameFont2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFrameFont2.Location = New System.Drawing.Point(104, 304)
        Me.lblFrameFont2.Name = "lblFrameFont2"
        Me.lblFrameFont2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrameFont2.Size = New System.Drawing.Size(0, 17)
        Me.lblFrameFont2.TabIndex = 63
        '
        'chkFrameActive2
        '
        Me.chkFrameActive2.AutoSize = True
        Me.chkFrameActive2.BackColor = System.Drawing.Color.Transparent
        Me.chkFrameActive2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFrameActive2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFrameActive2.Location = New System.Drawing.Point(98, 6)
        Me.chkFrameActive2.Name = "chkFrameActive2"
        Me.chkFrameActive2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFrameActive2.Size = New System.Drawing.Size(200, 21)
        Me.chkFrameActive2.TabIndex = 68
        Me.chkFrameActive2.Text = "&Include the 'Other Text' Frame"
        Me.chkFrameActive2.UseVisualStyleBackColor = True
        '
        'txtCategory
        '
        Me.txtCategory.AcceptsReturn = True
        Me.txtCategory.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCategory.Location = New System.Drawing.Point(136, 70)
        Me.txtCategory.MaxLength = 0
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.ReadOnly = True
        Me.txtCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCategory.Size = New System.Drawing.Size(329, 25)
        Me.txtCategory.TabIndex = 28
        '
        'frmPrintLabelDef20Net
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(608, 418)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(77, 49)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintLabelDef20"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Label Definition"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.sptNumAcross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptNumDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptLabelWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptLabelHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptHorizPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptVertPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptSideMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreviewSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.picFrameControls0.ResumeLayout(False)
        Me.picFrameControls0.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numFont0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameWidthAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameHeightAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameLeftMarginAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameTopMarginAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreviewFrame0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.picFrameControls1.ResumeLayout(False)
        Me.picFrameControls1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.numFont1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameWidthRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameHeightRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameLeftMarginRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameTopMarginRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreviewFrame1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.picFrameControls2.ResumeLayout(False)
        Me.picFrameControls2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.numFont2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameWidthOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameHeightOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameLeftMarginOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFrameTopMarginOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreviewFrame2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdOK As Button
    Private WithEvents cmdCancel As Button
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPage1 As TabPage
    Private WithEvents TabPage2 As TabPage
    Private WithEvents TabPage3 As TabPage
    Private WithEvents TabPage4 As TabPage
    Private WithEvents TabPage5 As TabPage
    Private WithEvents cboCategory As ComboBox
    Private WithEvents txtFormatName As TextBox
    Private WithEvents DescLab As Label
    Private WithEvents CatLab As Label
    Private WithEvents FormatLab As Label
    Private WithEvents picPreviewSheet As PictureBox
    Private WithEvents picFrameControls0 As Panel
    Private WithEvents FrameText0 As TextBox
    Private WithEvents cmdInsertField0 As Button
    Private WithEvents FieldList0 As ListBox
    Private WithEvents picPreviewFrame0 As PictureBox
    Private WithEvents lblFrameFontHeading0 As Label
    Private WithEvents lblFrameTextHeading0 As Label
    Private WithEvents lblFrameFont0 As Label
    Private WithEvents chkFrameActive0 As System.Windows.Forms.CheckBox
    Private WithEvents picFrameControls1 As Panel
    Private WithEvents picPreviewFrame1 As PictureBox
    Private WithEvents FieldList1 As ListBox
    Private WithEvents cmdInsertField1 As Button
    Private WithEvents FrameText1 As TextBox
    Private WithEvents lblFrameFont1 As Label
    Private WithEvents lblFrameTextHeading1 As Label
    Private WithEvents lblFrameFontHeading1 As Label
    Private WithEvents chkFrameActive1 As System.Windows.Forms.CheckBox
    Private WithEvents picFrameControls2 As Panel
    Private WithEvents picPreviewFrame2 As PictureBox
    Private WithEvents FrameText2 As TextBox
    Private WithEvents cmdInsertField2 As Button
    Private WithEvents FieldList2 As ListBox
    Private WithEvents lblFrameFontHeading2 As Label
    Private WithEvents lblFrameTextHeading2 As Label
    Private WithEvents lblFrameFont2 As Label
    Private WithEvents chkFrameActive2 As CheckBox
    Private WithEvents lblNumAcross As Label
    Private WithEvents sptNumAcross As NumericUpDown
    Private WithEvents lblNumDown As Label
    Private WithEvents sptNumDown As NumericUpDown
    Private WithEvents lblLabelWidth As Label
    Private WithEvents sptLabelWidth As NumericUpDown
    Private WithEvents lblLabelHeight As Label
    Private WithEvents sptLabelHeight As NumericUpDown
    Private WithEvents lblPageWidth As Label
    Private WithEvents sptPageWidth As NumericUpDown
    Private WithEvents lblPageHeight As Label
    Private WithEvents sptPageHeight As NumericUpDown
    Private WithEvents lblHorizPitch As Label
    Private WithEvents sptHorizPitch As NumericUpDown
    Private WithEvents lblVertPitch As Label
    Private WithEvents sptVertPitch As NumericUpDown
    Private WithEvents lblSideMargin As Label
    Private WithEvents sptSideMargin As NumericUpDown
    Private WithEvents lblTopMargin As Label
    Private WithEvents sptTopMargin As NumericUpDown
    Private WithEvents lblFrameWidthRA As Label
    Private WithEvents sptFrameWidthRA As NumericUpDown
    Private WithEvents lblFrameHeightRA As Label
    Private WithEvents sptFrameHeightRA As NumericUpDown
    Private WithEvents lblFrameLeftMarginRA As Label
    Private WithEvents sptFrameLeftMarginRA As NumericUpDown
    Private WithEvents lblFrameTopMarginRA As Label
    Private WithEvents sptFrameTopMarginRA As NumericUpDown
    Private WithEvents lblFrameWidthAF As Label
    Private WithEvents sptFrameWidthAF As NumericUpDown
    Private WithEvents lblFrameHeightAF As Label
    Private WithEvents sptFrameHeightAF As NumericUpDown
    Private WithEvents lblFrameLeftMarginAF As Label
    Private WithEvents sptFrameLeftMarginAF As NumericUpDown
    Private WithEvents lblFrameTopMarginAF As Label
    Private WithEvents sptFrameTopMarginAF As NumericUpDown
    Private WithEvents lblFrameWidthOT As Label
    Private WithEvents sptFrameWidthOT As NumericUpDown
    Private WithEvents lblFrameHeightOT As Label
    Private WithEvents sptFrameHeightOT As NumericUpDown
    Private WithEvents lblFrameLeftMarginOT As Label
    Private WithEvents sptFrameLeftMarginOT As NumericUpDown
    Private WithEvents lblFrameTopMarginOT As Label
    Private WithEvents sptFrameTopMarginOT As NumericUpDown
    Private WithEvents chkFontItalics0 As CheckBox
    Private WithEvents chkFontBold0 As CheckBox
    Private WithEvents numFont0 As NumericUpDown
    Private WithEvents cboFont0 As ComboBox
    Private WithEvents chkFontItalics1 As CheckBox
    Private WithEvents chkFontBold1 As CheckBox
    Private WithEvents numFont1 As NumericUpDown
    Private WithEvents cboFont1 As ComboBox
    Private WithEvents chkFontItalics2 As CheckBox
    Private WithEvents chkFontBold2 As CheckBox
    Private WithEvents numFont2 As NumericUpDown
    Private WithEvents cboFont2 As ComboBox
    Private WithEvents Panel1 As Panel
    Private WithEvents Panel2 As Panel
    Private WithEvents Panel3 As Panel
    Private WithEvents txtCategory As TextBox
End Class
End Namespace
