Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDefPB20Net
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageDescription = New System.Windows.Forms.TabPage()
        Me.TabPagePage = New System.Windows.Forms.TabPage()
        Me.TabPagePrintArea = New System.Windows.Forms.TabPage()
        Me.TabPageFonts = New System.Windows.Forms.TabPage()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.txtCategory = New System.Windows.Forms.TextBox()
        Me.lblFormatName = New System.Windows.Forms.Label()
        Me.txtFormatName = New System.Windows.Forms.TextBox()
        Me.DescLab = New System.Windows.Forms.Label()
        Me.lblUnits = New System.Windows.Forms.Label()
        Me.lblPageWidth = New System.Windows.Forms.Label()
        Me.sptPageWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblPageHeight = New System.Windows.Forms.Label()
        Me.sptPageHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblNumAcross = New System.Windows.Forms.Label()
        Me.sptNumAcross = New System.Windows.Forms.NumericUpDown()
        Me.lblNumDown = New System.Windows.Forms.Label()
        Me.sptNumDown = New System.Windows.Forms.NumericUpDown()
        Me.lblTopMargin = New System.Windows.Forms.Label()
        Me.sptTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblSideMargin = New System.Windows.Forms.Label()
        Me.sptSideMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblVertPitch = New System.Windows.Forms.Label()
        Me.sptVertPitch = New System.Windows.Forms.NumericUpDown()
        Me.lblHorizPitch = New System.Windows.Forms.Label()
        Me.sptHorizPitch = New System.Windows.Forms.NumericUpDown()
        Me.lblFormWidth = New System.Windows.Forms.Label()
        Me.sptFormWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblFormHeight = New System.Windows.Forms.Label()
        Me.sptFormHeight = New System.Windows.Forms.NumericUpDown()
        Me.fraOrient = New System.Windows.Forms.GroupBox()
        Me.optOrient0 = New System.Windows.Forms.RadioButton()
        Me.optOrient1 = New System.Windows.Forms.RadioButton()
        Me.optOrient2 = New System.Windows.Forms.RadioButton()
        Me.lblPrintLeftMargin = New System.Windows.Forms.Label()
        Me.sptPrintLeftMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblPrintTopMargin = New System.Windows.Forms.Label()
        Me.sptPrintTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblPrintWidth = New System.Windows.Forms.Label()
        Me.sptPrintWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblPrintHeight = New System.Windows.Forms.Label()
        Me.sptPrintHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblHeaderTopMargin = New System.Windows.Forms.Label()
        Me.sptHeaderTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblFooterTopMargin = New System.Windows.Forms.Label()
        Me.sptFooterTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblColNum = New System.Windows.Forms.Label()
        Me.sptColNum = New System.Windows.Forms.NumericUpDown()
        Me.lblColSpace = New System.Windows.Forms.Label()
        Me.sptColSpace = New System.Windows.Forms.NumericUpDown()
        Me.lblTabStop = New System.Windows.Forms.Label()
        Me.sptTabStop = New System.Windows.Forms.NumericUpDown()
        Me.lblFont0 = New System.Windows.Forms.Label()
        Me.cboFont0 = New System.Windows.Forms.ComboBox()
        Me.numFont0 = New System.Windows.Forms.NumericUpDown()
        Me.chkFontBold0 = New System.Windows.Forms.CheckBox()
        Me.chkFontItalics0 = New System.Windows.Forms.CheckBox()
        Me.lblFont1 = New System.Windows.Forms.Label()
        Me.cboFont1 = New System.Windows.Forms.ComboBox()
        Me.numFont1 = New System.Windows.Forms.NumericUpDown()
        Me.chkFontBold1 = New System.Windows.Forms.CheckBox()
        Me.chkFontItalics1 = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPageDescription.SuspendLayout()
        Me.TabPagePage.SuspendLayout()
        Me.TabPagePrintArea.SuspendLayout()
        Me.TabPageFonts.SuspendLayout()
        Me.fraOrient.SuspendLayout()
        CType(Me.sptPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptNumAcross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptNumDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptSideMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptVertPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptHorizPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFormWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFormHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPrintLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPrintTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPrintWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptPrintHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptHeaderTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptFooterTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptColNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptColSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sptTabStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFont0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFont1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageDescription)
        Me.TabControl1.Controls.Add(Me.TabPagePage)
        Me.TabControl1.Controls.Add(Me.TabPagePrintArea)
        Me.TabControl1.Controls.Add(Me.TabPageFonts)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Size = New System.Drawing.Size(420, 460)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 0
        '
        'TabPageDescription
        '
        Me.TabPageDescription.Controls.Add(Me.lblCategory)
        Me.TabPageDescription.Controls.Add(Me.cboCategory)
        Me.TabPageDescription.Controls.Add(Me.txtCategory)
        Me.TabPageDescription.Controls.Add(Me.lblFormatName)
        Me.TabPageDescription.Controls.Add(Me.txtFormatName)
        Me.TabPageDescription.Controls.Add(Me.DescLab)
        Me.TabPageDescription.Controls.Add(Me.lblUnits)
        Me.TabPageDescription.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDescription.Size = New System.Drawing.Size(412, 430)
        Me.TabPageDescription.Text = "Description"
        Me.TabPageDescription.UseVisualStyleBackColor = True
        Me.TabPageDescription.Name = "TabPageDescription"
        Me.TabPageDescription.TabIndex = 0
        '
        'TabPagePage
        '
        Me.TabPagePage.Controls.Add(Me.lblPageWidth)
        Me.TabPagePage.Controls.Add(Me.sptPageWidth)
        Me.TabPagePage.Controls.Add(Me.lblPageHeight)
        Me.TabPagePage.Controls.Add(Me.sptPageHeight)
        Me.TabPagePage.Controls.Add(Me.lblNumAcross)
        Me.TabPagePage.Controls.Add(Me.sptNumAcross)
        Me.TabPagePage.Controls.Add(Me.lblNumDown)
        Me.TabPagePage.Controls.Add(Me.sptNumDown)
        Me.TabPagePage.Controls.Add(Me.lblTopMargin)
        Me.TabPagePage.Controls.Add(Me.sptTopMargin)
        Me.TabPagePage.Controls.Add(Me.lblSideMargin)
        Me.TabPagePage.Controls.Add(Me.sptSideMargin)
        Me.TabPagePage.Controls.Add(Me.lblVertPitch)
        Me.TabPagePage.Controls.Add(Me.sptVertPitch)
        Me.TabPagePage.Controls.Add(Me.lblHorizPitch)
        Me.TabPagePage.Controls.Add(Me.sptHorizPitch)
        Me.TabPagePage.Controls.Add(Me.lblFormWidth)
        Me.TabPagePage.Controls.Add(Me.sptFormWidth)
        Me.TabPagePage.Controls.Add(Me.lblFormHeight)
        Me.TabPagePage.Controls.Add(Me.sptFormHeight)
        Me.TabPagePage.Controls.Add(Me.fraOrient)
        Me.TabPagePage.Location = New System.Drawing.Point(4, 26)
        Me.TabPagePage.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePage.Size = New System.Drawing.Size(412, 430)
        Me.TabPagePage.Text = "Page"
        Me.TabPagePage.UseVisualStyleBackColor = True
        Me.TabPagePage.Name = "TabPagePage"
        Me.TabPagePage.TabIndex = 1
        '
        'TabPagePrintArea
        '
        Me.TabPagePrintArea.Controls.Add(Me.lblPrintLeftMargin)
        Me.TabPagePrintArea.Controls.Add(Me.sptPrintLeftMargin)
        Me.TabPagePrintArea.Controls.Add(Me.lblPrintTopMargin)
        Me.TabPagePrintArea.Controls.Add(Me.sptPrintTopMargin)
        Me.TabPagePrintArea.Controls.Add(Me.lblPrintWidth)
        Me.TabPagePrintArea.Controls.Add(Me.sptPrintWidth)
        Me.TabPagePrintArea.Controls.Add(Me.lblPrintHeight)
        Me.TabPagePrintArea.Controls.Add(Me.sptPrintHeight)
        Me.TabPagePrintArea.Controls.Add(Me.lblHeaderTopMargin)
        Me.TabPagePrintArea.Controls.Add(Me.sptHeaderTopMargin)
        Me.TabPagePrintArea.Controls.Add(Me.lblFooterTopMargin)
        Me.TabPagePrintArea.Controls.Add(Me.sptFooterTopMargin)
        Me.TabPagePrintArea.Controls.Add(Me.lblColNum)
        Me.TabPagePrintArea.Controls.Add(Me.sptColNum)
        Me.TabPagePrintArea.Controls.Add(Me.lblColSpace)
        Me.TabPagePrintArea.Controls.Add(Me.sptColSpace)
        Me.TabPagePrintArea.Controls.Add(Me.lblTabStop)
        Me.TabPagePrintArea.Controls.Add(Me.sptTabStop)
        Me.TabPagePrintArea.Location = New System.Drawing.Point(4, 26)
        Me.TabPagePrintArea.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePrintArea.Size = New System.Drawing.Size(412, 430)
        Me.TabPagePrintArea.Text = "Print Area"
        Me.TabPagePrintArea.UseVisualStyleBackColor = True
        Me.TabPagePrintArea.Name = "TabPagePrintArea"
        Me.TabPagePrintArea.TabIndex = 2
        '
        'TabPageFonts
        '
        Me.TabPageFonts.Controls.Add(Me.lblFont0)
        Me.TabPageFonts.Controls.Add(Me.cboFont0)
        Me.TabPageFonts.Controls.Add(Me.numFont0)
        Me.TabPageFonts.Controls.Add(Me.chkFontBold0)
        Me.TabPageFonts.Controls.Add(Me.chkFontItalics0)
        Me.TabPageFonts.Controls.Add(Me.lblFont1)
        Me.TabPageFonts.Controls.Add(Me.cboFont1)
        Me.TabPageFonts.Controls.Add(Me.numFont1)
        Me.TabPageFonts.Controls.Add(Me.chkFontBold1)
        Me.TabPageFonts.Controls.Add(Me.chkFontItalics1)
        Me.TabPageFonts.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFonts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFonts.Size = New System.Drawing.Size(412, 430)
        Me.TabPageFonts.Text = "Fonts"
        Me.TabPageFonts.UseVisualStyleBackColor = True
        Me.TabPageFonts.Name = "TabPageFonts"
        Me.TabPageFonts.TabIndex = 3
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(12, 16)
        Me.lblCategory.Size = New System.Drawing.Size(61, 17)
        Me.lblCategory.Text = "&Category"
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.TabIndex = 0
        '
        'cboCategory
        '
        Me.cboCategory.Location = New System.Drawing.Point(12, 38)
        Me.cboCategory.MaxLength = 100
        Me.cboCategory.Size = New System.Drawing.Size(380, 25)
        Me.cboCategory.Sorted = True
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.TabIndex = 1
        '
        'txtCategory
        '
        Me.txtCategory.Location = New System.Drawing.Point(12, 38)
        Me.txtCategory.ReadOnly = True
        Me.txtCategory.Size = New System.Drawing.Size(380, 25)
        Me.txtCategory.Visible = False
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.TabIndex = 2
        '
        'lblFormatName
        '
        Me.lblFormatName.AutoSize = True
        Me.lblFormatName.Location = New System.Drawing.Point(12, 76)
        Me.lblFormatName.Size = New System.Drawing.Size(50, 17)
        Me.lblFormatName.Text = "&Format"
        Me.lblFormatName.Name = "lblFormatName"
        Me.lblFormatName.TabIndex = 3
        '
        'txtFormatName
        '
        Me.txtFormatName.Location = New System.Drawing.Point(12, 98)
        Me.txtFormatName.MaxLength = 100
        Me.txtFormatName.Size = New System.Drawing.Size(380, 25)
        Me.txtFormatName.Name = "txtFormatName"
        Me.txtFormatName.TabIndex = 4
        '
        'DescLab
        '
        Me.DescLab.Location = New System.Drawing.Point(12, 140)
        Me.DescLab.Size = New System.Drawing.Size(380, 90)
        Me.DescLab.Name = "DescLab"
        Me.DescLab.TabIndex = 5
        '
        'lblUnits
        '
        Me.lblUnits.Location = New System.Drawing.Point(12, 240)
        Me.lblUnits.Size = New System.Drawing.Size(380, 40)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.TabIndex = 6
        '
        'lblPageWidth
        '
        Me.lblPageWidth.AutoSize = True
        Me.lblPageWidth.Location = New System.Drawing.Point(12, 19)
        Me.lblPageWidth.Size = New System.Drawing.Size(150, 17)
        Me.lblPageWidth.Text = "Page &Width"
        Me.lblPageWidth.Name = "lblPageWidth"
        Me.lblPageWidth.TabIndex = 0
        '
        'sptPageWidth
        '
        Me.sptPageWidth.DecimalPlaces = 2
        Me.sptPageWidth.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptPageWidth.Location = New System.Drawing.Point(212, 16)
        Me.sptPageWidth.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptPageWidth.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptPageWidth.Size = New System.Drawing.Size(90, 25)
        Me.sptPageWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPageWidth.Name = "sptPageWidth"
        Me.sptPageWidth.TabIndex = 1
        '
        'lblPageHeight
        '
        Me.lblPageHeight.AutoSize = True
        Me.lblPageHeight.Location = New System.Drawing.Point(12, 51)
        Me.lblPageHeight.Size = New System.Drawing.Size(150, 17)
        Me.lblPageHeight.Text = "Page &Height"
        Me.lblPageHeight.Name = "lblPageHeight"
        Me.lblPageHeight.TabIndex = 2
        '
        'sptPageHeight
        '
        Me.sptPageHeight.DecimalPlaces = 2
        Me.sptPageHeight.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptPageHeight.Location = New System.Drawing.Point(212, 48)
        Me.sptPageHeight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptPageHeight.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptPageHeight.Size = New System.Drawing.Size(90, 25)
        Me.sptPageHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPageHeight.Name = "sptPageHeight"
        Me.sptPageHeight.TabIndex = 3
        '
        'lblNumAcross
        '
        Me.lblNumAcross.AutoSize = True
        Me.lblNumAcross.Location = New System.Drawing.Point(12, 83)
        Me.lblNumAcross.Size = New System.Drawing.Size(150, 17)
        Me.lblNumAcross.Text = "Forms &Across"
        Me.lblNumAcross.Name = "lblNumAcross"
        Me.lblNumAcross.TabIndex = 4
        '
        'sptNumAcross
        '
        Me.sptNumAcross.DecimalPlaces = 0
        Me.sptNumAcross.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumAcross.Location = New System.Drawing.Point(212, 80)
        Me.sptNumAcross.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.sptNumAcross.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumAcross.Size = New System.Drawing.Size(90, 25)
        Me.sptNumAcross.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptNumAcross.Name = "sptNumAcross"
        Me.sptNumAcross.TabIndex = 5
        Me.sptNumAcross.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNumDown
        '
        Me.lblNumDown.AutoSize = True
        Me.lblNumDown.Location = New System.Drawing.Point(12, 115)
        Me.lblNumDown.Size = New System.Drawing.Size(150, 17)
        Me.lblNumDown.Text = "Forms &Down"
        Me.lblNumDown.Name = "lblNumDown"
        Me.lblNumDown.TabIndex = 6
        '
        'sptNumDown
        '
        Me.sptNumDown.DecimalPlaces = 0
        Me.sptNumDown.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumDown.Location = New System.Drawing.Point(212, 112)
        Me.sptNumDown.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptNumDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptNumDown.Size = New System.Drawing.Size(90, 25)
        Me.sptNumDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptNumDown.Name = "sptNumDown"
        Me.sptNumDown.TabIndex = 7
        Me.sptNumDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblTopMargin
        '
        Me.lblTopMargin.AutoSize = True
        Me.lblTopMargin.Location = New System.Drawing.Point(12, 147)
        Me.lblTopMargin.Size = New System.Drawing.Size(150, 17)
        Me.lblTopMargin.Text = "&Top Margin"
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.TabIndex = 8
        '
        'sptTopMargin
        '
        Me.sptTopMargin.DecimalPlaces = 2
        Me.sptTopMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptTopMargin.Location = New System.Drawing.Point(212, 144)
        Me.sptTopMargin.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptTopMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptTopMargin.Size = New System.Drawing.Size(90, 25)
        Me.sptTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptTopMargin.Name = "sptTopMargin"
        Me.sptTopMargin.TabIndex = 9
        '
        'lblSideMargin
        '
        Me.lblSideMargin.AutoSize = True
        Me.lblSideMargin.Location = New System.Drawing.Point(12, 179)
        Me.lblSideMargin.Size = New System.Drawing.Size(150, 17)
        Me.lblSideMargin.Text = "&Side Margin"
        Me.lblSideMargin.Name = "lblSideMargin"
        Me.lblSideMargin.TabIndex = 10
        '
        'sptSideMargin
        '
        Me.sptSideMargin.DecimalPlaces = 2
        Me.sptSideMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptSideMargin.Location = New System.Drawing.Point(212, 176)
        Me.sptSideMargin.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptSideMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptSideMargin.Size = New System.Drawing.Size(90, 25)
        Me.sptSideMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptSideMargin.Name = "sptSideMargin"
        Me.sptSideMargin.TabIndex = 11
        '
        'lblVertPitch
        '
        Me.lblVertPitch.AutoSize = True
        Me.lblVertPitch.Location = New System.Drawing.Point(12, 211)
        Me.lblVertPitch.Size = New System.Drawing.Size(150, 17)
        Me.lblVertPitch.Text = "&Vertical Pitch"
        Me.lblVertPitch.Name = "lblVertPitch"
        Me.lblVertPitch.TabIndex = 12
        '
        'sptVertPitch
        '
        Me.sptVertPitch.DecimalPlaces = 2
        Me.sptVertPitch.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptVertPitch.Location = New System.Drawing.Point(212, 208)
        Me.sptVertPitch.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptVertPitch.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptVertPitch.Size = New System.Drawing.Size(90, 25)
        Me.sptVertPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptVertPitch.Name = "sptVertPitch"
        Me.sptVertPitch.TabIndex = 13
        '
        'lblHorizPitch
        '
        Me.lblHorizPitch.AutoSize = True
        Me.lblHorizPitch.Location = New System.Drawing.Point(12, 243)
        Me.lblHorizPitch.Size = New System.Drawing.Size(150, 17)
        Me.lblHorizPitch.Text = "H&orizontal Pitch"
        Me.lblHorizPitch.Name = "lblHorizPitch"
        Me.lblHorizPitch.TabIndex = 14
        '
        'sptHorizPitch
        '
        Me.sptHorizPitch.DecimalPlaces = 2
        Me.sptHorizPitch.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptHorizPitch.Location = New System.Drawing.Point(212, 240)
        Me.sptHorizPitch.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptHorizPitch.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptHorizPitch.Size = New System.Drawing.Size(90, 25)
        Me.sptHorizPitch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptHorizPitch.Name = "sptHorizPitch"
        Me.sptHorizPitch.TabIndex = 15
        '
        'lblFormWidth
        '
        Me.lblFormWidth.AutoSize = True
        Me.lblFormWidth.Location = New System.Drawing.Point(12, 275)
        Me.lblFormWidth.Size = New System.Drawing.Size(150, 17)
        Me.lblFormWidth.Text = "Form W&idth"
        Me.lblFormWidth.Name = "lblFormWidth"
        Me.lblFormWidth.TabIndex = 16
        '
        'sptFormWidth
        '
        Me.sptFormWidth.DecimalPlaces = 2
        Me.sptFormWidth.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptFormWidth.Location = New System.Drawing.Point(212, 272)
        Me.sptFormWidth.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptFormWidth.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptFormWidth.Size = New System.Drawing.Size(90, 25)
        Me.sptFormWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFormWidth.Name = "sptFormWidth"
        Me.sptFormWidth.TabIndex = 17
        '
        'lblFormHeight
        '
        Me.lblFormHeight.AutoSize = True
        Me.lblFormHeight.Location = New System.Drawing.Point(12, 307)
        Me.lblFormHeight.Size = New System.Drawing.Size(150, 17)
        Me.lblFormHeight.Text = "Form H&eight"
        Me.lblFormHeight.Name = "lblFormHeight"
        Me.lblFormHeight.TabIndex = 18
        '
        'sptFormHeight
        '
        Me.sptFormHeight.DecimalPlaces = 2
        Me.sptFormHeight.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptFormHeight.Location = New System.Drawing.Point(212, 304)
        Me.sptFormHeight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptFormHeight.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptFormHeight.Size = New System.Drawing.Size(90, 25)
        Me.sptFormHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFormHeight.Name = "sptFormHeight"
        Me.sptFormHeight.TabIndex = 19
        '
        'fraOrient
        '
        Me.fraOrient.Controls.Add(Me.optOrient0)
        Me.fraOrient.Controls.Add(Me.optOrient1)
        Me.fraOrient.Controls.Add(Me.optOrient2)
        Me.fraOrient.Location = New System.Drawing.Point(12, 336)
        Me.fraOrient.Size = New System.Drawing.Size(380, 50)
        Me.fraOrient.TabStop = False
        Me.fraOrient.Text = "Orientation"
        Me.fraOrient.Name = "fraOrient"
        Me.fraOrient.TabIndex = 20
        '
        'optOrient0
        '
        Me.optOrient0.AutoSize = True
        Me.optOrient0.Location = New System.Drawing.Point(10, 20)
        Me.optOrient0.Size = New System.Drawing.Size(110, 21)
        Me.optOrient0.Text = "Printer Default"
        Me.optOrient0.UseVisualStyleBackColor = True
        Me.optOrient0.Name = "optOrient0"
        Me.optOrient0.TabIndex = 0
        '
        'optOrient1
        '
        Me.optOrient1.AutoSize = True
        Me.optOrient1.Location = New System.Drawing.Point(140, 20)
        Me.optOrient1.Size = New System.Drawing.Size(110, 21)
        Me.optOrient1.Text = "Portrait"
        Me.optOrient1.UseVisualStyleBackColor = True
        Me.optOrient1.Name = "optOrient1"
        Me.optOrient1.TabIndex = 1
        '
        'optOrient2
        '
        Me.optOrient2.AutoSize = True
        Me.optOrient2.Location = New System.Drawing.Point(250, 20)
        Me.optOrient2.Size = New System.Drawing.Size(110, 21)
        Me.optOrient2.Text = "Landscape"
        Me.optOrient2.UseVisualStyleBackColor = True
        Me.optOrient2.Name = "optOrient2"
        Me.optOrient2.TabIndex = 2
        '
        'lblPrintLeftMargin
        '
        Me.lblPrintLeftMargin.AutoSize = True
        Me.lblPrintLeftMargin.Location = New System.Drawing.Point(12, 19)
        Me.lblPrintLeftMargin.Size = New System.Drawing.Size(150, 17)
        Me.lblPrintLeftMargin.Text = "Print &Left Margin"
        Me.lblPrintLeftMargin.Name = "lblPrintLeftMargin"
        Me.lblPrintLeftMargin.TabIndex = 0
        '
        'sptPrintLeftMargin
        '
        Me.sptPrintLeftMargin.DecimalPlaces = 2
        Me.sptPrintLeftMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptPrintLeftMargin.Location = New System.Drawing.Point(212, 16)
        Me.sptPrintLeftMargin.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptPrintLeftMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptPrintLeftMargin.Size = New System.Drawing.Size(90, 25)
        Me.sptPrintLeftMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPrintLeftMargin.Name = "sptPrintLeftMargin"
        Me.sptPrintLeftMargin.TabIndex = 1
        '
        'lblPrintTopMargin
        '
        Me.lblPrintTopMargin.AutoSize = True
        Me.lblPrintTopMargin.Location = New System.Drawing.Point(12, 51)
        Me.lblPrintTopMargin.Size = New System.Drawing.Size(150, 17)
        Me.lblPrintTopMargin.Text = "Print &Top Margin"
        Me.lblPrintTopMargin.Name = "lblPrintTopMargin"
        Me.lblPrintTopMargin.TabIndex = 2
        '
        'sptPrintTopMargin
        '
        Me.sptPrintTopMargin.DecimalPlaces = 2
        Me.sptPrintTopMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptPrintTopMargin.Location = New System.Drawing.Point(212, 48)
        Me.sptPrintTopMargin.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptPrintTopMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptPrintTopMargin.Size = New System.Drawing.Size(90, 25)
        Me.sptPrintTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPrintTopMargin.Name = "sptPrintTopMargin"
        Me.sptPrintTopMargin.TabIndex = 3
        '
        'lblPrintWidth
        '
        Me.lblPrintWidth.AutoSize = True
        Me.lblPrintWidth.Location = New System.Drawing.Point(12, 83)
        Me.lblPrintWidth.Size = New System.Drawing.Size(150, 17)
        Me.lblPrintWidth.Text = "Print &Width"
        Me.lblPrintWidth.Name = "lblPrintWidth"
        Me.lblPrintWidth.TabIndex = 4
        '
        'sptPrintWidth
        '
        Me.sptPrintWidth.DecimalPlaces = 2
        Me.sptPrintWidth.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptPrintWidth.Location = New System.Drawing.Point(212, 80)
        Me.sptPrintWidth.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptPrintWidth.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptPrintWidth.Size = New System.Drawing.Size(90, 25)
        Me.sptPrintWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPrintWidth.Name = "sptPrintWidth"
        Me.sptPrintWidth.TabIndex = 5
        '
        'lblPrintHeight
        '
        Me.lblPrintHeight.AutoSize = True
        Me.lblPrintHeight.Location = New System.Drawing.Point(12, 115)
        Me.lblPrintHeight.Size = New System.Drawing.Size(150, 17)
        Me.lblPrintHeight.Text = "Print &Height"
        Me.lblPrintHeight.Name = "lblPrintHeight"
        Me.lblPrintHeight.TabIndex = 6
        '
        'sptPrintHeight
        '
        Me.sptPrintHeight.DecimalPlaces = 2
        Me.sptPrintHeight.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptPrintHeight.Location = New System.Drawing.Point(212, 112)
        Me.sptPrintHeight.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptPrintHeight.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptPrintHeight.Size = New System.Drawing.Size(90, 25)
        Me.sptPrintHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptPrintHeight.Name = "sptPrintHeight"
        Me.sptPrintHeight.TabIndex = 7
        '
        'lblHeaderTopMargin
        '
        Me.lblHeaderTopMargin.AutoSize = True
        Me.lblHeaderTopMargin.Location = New System.Drawing.Point(12, 147)
        Me.lblHeaderTopMargin.Size = New System.Drawing.Size(150, 17)
        Me.lblHeaderTopMargin.Text = "H&eader Top Margin"
        Me.lblHeaderTopMargin.Name = "lblHeaderTopMargin"
        Me.lblHeaderTopMargin.TabIndex = 8
        '
        'sptHeaderTopMargin
        '
        Me.sptHeaderTopMargin.DecimalPlaces = 2
        Me.sptHeaderTopMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptHeaderTopMargin.Location = New System.Drawing.Point(212, 144)
        Me.sptHeaderTopMargin.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptHeaderTopMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptHeaderTopMargin.Size = New System.Drawing.Size(90, 25)
        Me.sptHeaderTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptHeaderTopMargin.Name = "sptHeaderTopMargin"
        Me.sptHeaderTopMargin.TabIndex = 9
        '
        'lblFooterTopMargin
        '
        Me.lblFooterTopMargin.AutoSize = True
        Me.lblFooterTopMargin.Location = New System.Drawing.Point(12, 179)
        Me.lblFooterTopMargin.Size = New System.Drawing.Size(150, 17)
        Me.lblFooterTopMargin.Text = "&Footer Top Margin"
        Me.lblFooterTopMargin.Name = "lblFooterTopMargin"
        Me.lblFooterTopMargin.TabIndex = 10
        '
        'sptFooterTopMargin
        '
        Me.sptFooterTopMargin.DecimalPlaces = 2
        Me.sptFooterTopMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptFooterTopMargin.Location = New System.Drawing.Point(212, 176)
        Me.sptFooterTopMargin.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptFooterTopMargin.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptFooterTopMargin.Size = New System.Drawing.Size(90, 25)
        Me.sptFooterTopMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptFooterTopMargin.Name = "sptFooterTopMargin"
        Me.sptFooterTopMargin.TabIndex = 11
        '
        'lblColNum
        '
        Me.lblColNum.AutoSize = True
        Me.lblColNum.Location = New System.Drawing.Point(12, 211)
        Me.lblColNum.Size = New System.Drawing.Size(150, 17)
        Me.lblColNum.Text = "&Columns"
        Me.lblColNum.Name = "lblColNum"
        Me.lblColNum.TabIndex = 12
        '
        'sptColNum
        '
        Me.sptColNum.DecimalPlaces = 0
        Me.sptColNum.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptColNum.Location = New System.Drawing.Point(212, 208)
        Me.sptColNum.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.sptColNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sptColNum.Size = New System.Drawing.Size(90, 25)
        Me.sptColNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptColNum.Name = "sptColNum"
        Me.sptColNum.TabIndex = 13
        Me.sptColNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblColSpace
        '
        Me.lblColSpace.AutoSize = True
        Me.lblColSpace.Location = New System.Drawing.Point(12, 243)
        Me.lblColSpace.Size = New System.Drawing.Size(150, 17)
        Me.lblColSpace.Text = "Column &Space"
        Me.lblColSpace.Name = "lblColSpace"
        Me.lblColSpace.TabIndex = 14
        '
        'sptColSpace
        '
        Me.sptColSpace.DecimalPlaces = 2
        Me.sptColSpace.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptColSpace.Location = New System.Drawing.Point(212, 240)
        Me.sptColSpace.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptColSpace.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptColSpace.Size = New System.Drawing.Size(90, 25)
        Me.sptColSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptColSpace.Name = "sptColSpace"
        Me.sptColSpace.TabIndex = 15
        '
        'lblTabStop
        '
        Me.lblTabStop.AutoSize = True
        Me.lblTabStop.Location = New System.Drawing.Point(12, 275)
        Me.lblTabStop.Size = New System.Drawing.Size(150, 17)
        Me.lblTabStop.Text = "Ta&b Stop"
        Me.lblTabStop.Name = "lblTabStop"
        Me.lblTabStop.TabIndex = 16
        '
        'sptTabStop
        '
        Me.sptTabStop.DecimalPlaces = 2
        Me.sptTabStop.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.sptTabStop.Location = New System.Drawing.Point(212, 272)
        Me.sptTabStop.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.sptTabStop.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sptTabStop.Size = New System.Drawing.Size(90, 25)
        Me.sptTabStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.sptTabStop.Name = "sptTabStop"
        Me.sptTabStop.TabIndex = 17
        '
        'lblFont0
        '
        Me.lblFont0.AutoSize = True
        Me.lblFont0.Location = New System.Drawing.Point(12, 16)
        Me.lblFont0.Size = New System.Drawing.Size(90, 17)
        Me.lblFont0.Text = "&Name Font"
        Me.lblFont0.Name = "lblFont0"
        Me.lblFont0.TabIndex = 0
        '
        'cboFont0
        '
        Me.cboFont0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont0.Location = New System.Drawing.Point(12, 38)
        Me.cboFont0.Size = New System.Drawing.Size(230, 25)
        Me.cboFont0.Sorted = True
        Me.cboFont0.Name = "cboFont0"
        Me.cboFont0.TabIndex = 1
        '
        'numFont0
        '
        Me.numFont0.DecimalPlaces = 1
        Me.numFont0.Location = New System.Drawing.Point(250, 38)
        Me.numFont0.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.numFont0.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numFont0.Size = New System.Drawing.Size(60, 25)
        Me.numFont0.Name = "numFont0"
        Me.numFont0.TabIndex = 2
        Me.numFont0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkFontBold0
        '
        Me.chkFontBold0.AutoSize = True
        Me.chkFontBold0.Location = New System.Drawing.Point(12, 70)
        Me.chkFontBold0.Size = New System.Drawing.Size(50, 21)
        Me.chkFontBold0.Text = "Bold"
        Me.chkFontBold0.UseVisualStyleBackColor = True
        Me.chkFontBold0.Name = "chkFontBold0"
        Me.chkFontBold0.TabIndex = 3
        '
        'chkFontItalics0
        '
        Me.chkFontItalics0.AutoSize = True
        Me.chkFontItalics0.Location = New System.Drawing.Point(90, 70)
        Me.chkFontItalics0.Size = New System.Drawing.Size(50, 21)
        Me.chkFontItalics0.Text = "Italic"
        Me.chkFontItalics0.UseVisualStyleBackColor = True
        Me.chkFontItalics0.Name = "chkFontItalics0"
        Me.chkFontItalics0.TabIndex = 4
        '
        'lblFont1
        '
        Me.lblFont1.AutoSize = True
        Me.lblFont1.Location = New System.Drawing.Point(12, 106)
        Me.lblFont1.Size = New System.Drawing.Size(90, 17)
        Me.lblFont1.Text = "&Contact Font"
        Me.lblFont1.Name = "lblFont1"
        Me.lblFont1.TabIndex = 5
        '
        'cboFont1
        '
        Me.cboFont1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont1.Location = New System.Drawing.Point(12, 128)
        Me.cboFont1.Size = New System.Drawing.Size(230, 25)
        Me.cboFont1.Sorted = True
        Me.cboFont1.Name = "cboFont1"
        Me.cboFont1.TabIndex = 6
        '
        'numFont1
        '
        Me.numFont1.DecimalPlaces = 1
        Me.numFont1.Location = New System.Drawing.Point(250, 128)
        Me.numFont1.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.numFont1.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numFont1.Size = New System.Drawing.Size(60, 25)
        Me.numFont1.Name = "numFont1"
        Me.numFont1.TabIndex = 7
        Me.numFont1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkFontBold1
        '
        Me.chkFontBold1.AutoSize = True
        Me.chkFontBold1.Location = New System.Drawing.Point(12, 160)
        Me.chkFontBold1.Size = New System.Drawing.Size(50, 21)
        Me.chkFontBold1.Text = "Bold"
        Me.chkFontBold1.UseVisualStyleBackColor = True
        Me.chkFontBold1.Name = "chkFontBold1"
        Me.chkFontBold1.TabIndex = 8
        '
        'chkFontItalics1
        '
        Me.chkFontItalics1.AutoSize = True
        Me.chkFontItalics1.Location = New System.Drawing.Point(90, 160)
        Me.chkFontItalics1.Size = New System.Drawing.Size(50, 21)
        Me.chkFontItalics1.Text = "Italic"
        Me.chkFontItalics1.UseVisualStyleBackColor = True
        Me.chkFontItalics1.Name = "chkFontItalics1"
        Me.chkFontItalics1.TabIndex = 9
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(440, 8)
        Me.cmdOK.Size = New System.Drawing.Size(89, 33)
        Me.cmdOK.Text = "&Save"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(440, 48)
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 2
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(440, 100)
        Me.lblPreview.Size = New System.Drawing.Size(54, 17)
        Me.lblPreview.Text = "Preview"
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.TabIndex = 3
        '
        'picPreview
        '
        Me.picPreview.BackColor = System.Drawing.Color.White
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.Location = New System.Drawing.Point(440, 122)
        Me.picPreview.Size = New System.Drawing.Size(170, 220)
        Me.picPreview.TabStop = False
        Me.picPreview.Name = "picPreview"
        Me.picPreview.TabIndex = 4
        '
        'frmPrintDefPB20Net
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(622, 476)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblPreview)
        Me.Controls.Add(Me.picPreview)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDefPB20Net"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Format Definition"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageDescription.ResumeLayout(False)
        Me.TabPagePage.ResumeLayout(False)
        Me.TabPagePrintArea.ResumeLayout(False)
        Me.TabPageFonts.ResumeLayout(False)
        Me.fraOrient.ResumeLayout(False)
        Me.TabPageDescription.PerformLayout()
        Me.TabPagePage.PerformLayout()
        Me.TabPagePrintArea.PerformLayout()
        Me.TabPageFonts.PerformLayout()
        Me.fraOrient.PerformLayout()
        CType(Me.sptPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptNumAcross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptNumDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptSideMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptVertPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptHorizPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFormWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFormHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPrintLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPrintTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPrintWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptPrintHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptHeaderTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptFooterTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptColNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptColSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sptTabStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFont0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFont1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageDescription As System.Windows.Forms.TabPage
    Private WithEvents TabPagePage As System.Windows.Forms.TabPage
    Private WithEvents TabPagePrintArea As System.Windows.Forms.TabPage
    Private WithEvents TabPageFonts As System.Windows.Forms.TabPage
    Private WithEvents lblCategory As System.Windows.Forms.Label
    Private WithEvents cboCategory As System.Windows.Forms.ComboBox
    Private WithEvents txtCategory As System.Windows.Forms.TextBox
    Private WithEvents lblFormatName As System.Windows.Forms.Label
    Private WithEvents txtFormatName As System.Windows.Forms.TextBox
    Private WithEvents DescLab As System.Windows.Forms.Label
    Private WithEvents lblUnits As System.Windows.Forms.Label
    Private WithEvents lblPageWidth As System.Windows.Forms.Label
    Private WithEvents sptPageWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents lblPageHeight As System.Windows.Forms.Label
    Private WithEvents sptPageHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents lblNumAcross As System.Windows.Forms.Label
    Private WithEvents sptNumAcross As System.Windows.Forms.NumericUpDown
    Private WithEvents lblNumDown As System.Windows.Forms.Label
    Private WithEvents sptNumDown As System.Windows.Forms.NumericUpDown
    Private WithEvents lblTopMargin As System.Windows.Forms.Label
    Private WithEvents sptTopMargin As System.Windows.Forms.NumericUpDown
    Private WithEvents lblSideMargin As System.Windows.Forms.Label
    Private WithEvents sptSideMargin As System.Windows.Forms.NumericUpDown
    Private WithEvents lblVertPitch As System.Windows.Forms.Label
    Private WithEvents sptVertPitch As System.Windows.Forms.NumericUpDown
    Private WithEvents lblHorizPitch As System.Windows.Forms.Label
    Private WithEvents sptHorizPitch As System.Windows.Forms.NumericUpDown
    Private WithEvents lblFormWidth As System.Windows.Forms.Label
    Private WithEvents sptFormWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents lblFormHeight As System.Windows.Forms.Label
    Private WithEvents sptFormHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents fraOrient As System.Windows.Forms.GroupBox
    Private WithEvents optOrient0 As System.Windows.Forms.RadioButton
    Private WithEvents optOrient1 As System.Windows.Forms.RadioButton
    Private WithEvents optOrient2 As System.Windows.Forms.RadioButton
    Private WithEvents lblPrintLeftMargin As System.Windows.Forms.Label
    Private WithEvents sptPrintLeftMargin As System.Windows.Forms.NumericUpDown
    Private WithEvents lblPrintTopMargin As System.Windows.Forms.Label
    Private WithEvents sptPrintTopMargin As System.Windows.Forms.NumericUpDown
    Private WithEvents lblPrintWidth As System.Windows.Forms.Label
    Private WithEvents sptPrintWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents lblPrintHeight As System.Windows.Forms.Label
    Private WithEvents sptPrintHeight As System.Windows.Forms.NumericUpDown
    Private WithEvents lblHeaderTopMargin As System.Windows.Forms.Label
    Private WithEvents sptHeaderTopMargin As System.Windows.Forms.NumericUpDown
    Private WithEvents lblFooterTopMargin As System.Windows.Forms.Label
    Private WithEvents sptFooterTopMargin As System.Windows.Forms.NumericUpDown
    Private WithEvents lblColNum As System.Windows.Forms.Label
    Private WithEvents sptColNum As System.Windows.Forms.NumericUpDown
    Private WithEvents lblColSpace As System.Windows.Forms.Label
    Private WithEvents sptColSpace As System.Windows.Forms.NumericUpDown
    Private WithEvents lblTabStop As System.Windows.Forms.Label
    Private WithEvents sptTabStop As System.Windows.Forms.NumericUpDown
    Private WithEvents lblFont0 As System.Windows.Forms.Label
    Private WithEvents cboFont0 As System.Windows.Forms.ComboBox
    Private WithEvents numFont0 As System.Windows.Forms.NumericUpDown
    Private WithEvents chkFontBold0 As System.Windows.Forms.CheckBox
    Private WithEvents chkFontItalics0 As System.Windows.Forms.CheckBox
    Private WithEvents lblFont1 As System.Windows.Forms.Label
    Private WithEvents cboFont1 As System.Windows.Forms.ComboBox
    Private WithEvents numFont1 As System.Windows.Forms.NumericUpDown
    Private WithEvents chkFontBold1 As System.Windows.Forms.CheckBox
    Private WithEvents chkFontItalics1 As System.Windows.Forms.CheckBox
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents lblPreview As System.Windows.Forms.Label
    Private WithEvents picPreview As System.Windows.Forms.PictureBox
End Class
End Namespace
