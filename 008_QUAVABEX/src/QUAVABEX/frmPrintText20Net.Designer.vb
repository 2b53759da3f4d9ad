Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintText20Net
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
        cmdCancel = New Button()
        cmdOK = New Button()
        chkUsePage = New CheckBox()
        chkUseDate = New CheckBox()
        txtHeader = New TextBox()
        Frame1 = New GroupBox()
        chkFontItalics = New CheckBox()
        chkFontBold = New CheckBox()
        numFont = New NumericUpDown()
        cboFont = New ComboBox()
        Label1 = New Label()
        btnPrinter = New Button()
        chkIsPrintPreview = New CheckBox()
        lblPrinter = New Label()
        Frame1.SuspendLayout()
        CType(numFont, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' cmdCancel
        ' 
        cmdCancel.BackColor = SystemColors.Control
        cmdCancel.Cursor = Cursors.Default
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.ForeColor = SystemColors.ControlText
        cmdCancel.Location = New Point(384, 48)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.RightToLeft = RightToLeft.No
        cmdCancel.Size = New Size(89, 33)
        cmdCancel.TabIndex = 9
        cmdCancel.Text = "Cancel"
        cmdCancel.UseVisualStyleBackColor = True
        ' 
        ' cmdOK
        ' 
        cmdOK.BackColor = SystemColors.Control
        cmdOK.Cursor = Cursors.Default
        cmdOK.ForeColor = SystemColors.ControlText
        cmdOK.Location = New Point(384, 8)
        cmdOK.Name = "cmdOK"
        cmdOK.RightToLeft = RightToLeft.No
        cmdOK.Size = New Size(89, 33)
        cmdOK.TabIndex = 8
        cmdOK.Text = "&OK"
        cmdOK.UseVisualStyleBackColor = True
        ' 
        ' chkUsePage
        ' 
        chkUsePage.AutoSize = True
        chkUsePage.BackColor = SystemColors.Control
        chkUsePage.Cursor = Cursors.Default
        chkUsePage.ForeColor = SystemColors.ControlText
        chkUsePage.Location = New Point(52, 194)
        chkUsePage.Name = "chkUsePage"
        chkUsePage.RightToLeft = RightToLeft.No
        chkUsePage.Size = New Size(159, 21)
        chkUsePage.TabIndex = 7
        chkUsePage.Text = "Include &Page Numbers"
        chkUsePage.UseVisualStyleBackColor = True
        ' 
        ' chkUseDate
        ' 
        chkUseDate.AutoSize = True
        chkUseDate.BackColor = SystemColors.Control
        chkUseDate.Cursor = Cursors.Default
        chkUseDate.ForeColor = SystemColors.ControlText
        chkUseDate.Location = New Point(52, 168)
        chkUseDate.Name = "chkUseDate"
        chkUseDate.RightToLeft = RightToLeft.No
        chkUseDate.Size = New Size(147, 21)
        chkUseDate.TabIndex = 6
        chkUseDate.Text = "Include Today's &Date"
        chkUseDate.UseVisualStyleBackColor = True
        ' 
        ' txtHeader
        ' 
        txtHeader.AcceptsReturn = True
        txtHeader.BackColor = SystemColors.Window
        txtHeader.Cursor = Cursors.IBeam
        txtHeader.ForeColor = SystemColors.WindowText
        txtHeader.Location = New Point(12, 136)
        txtHeader.MaxLength = 0
        txtHeader.Name = "txtHeader"
        txtHeader.RightToLeft = RightToLeft.No
        txtHeader.Size = New Size(361, 25)
        txtHeader.TabIndex = 5
        ' 
        ' Frame1
        ' 
        Frame1.BackColor = SystemColors.Control
        Frame1.Controls.Add(chkFontItalics)
        Frame1.Controls.Add(chkFontBold)
        Frame1.Controls.Add(numFont)
        Frame1.Controls.Add(cboFont)
        Frame1.ForeColor = SystemColors.ControlText
        Frame1.Location = New Point(12, 8)
        Frame1.Name = "Frame1"
        Frame1.Padding = New Padding(0)
        Frame1.RightToLeft = RightToLeft.No
        Frame1.Size = New Size(361, 89)
        Frame1.TabIndex = 2
        Frame1.TabStop = False
        Frame1.Text = "Font"
        ' 
        ' chkFontItalics
        ' 
        chkFontItalics.AutoSize = True
        chkFontItalics.Location = New Point(146, 54)
        chkFontItalics.Name = "chkFontItalics"
        chkFontItalics.Size = New Size(59, 21)
        chkFontItalics.TabIndex = 79
        chkFontItalics.Text = "Italics"
        chkFontItalics.UseVisualStyleBackColor = True
        ' 
        ' chkFontBold
        ' 
        chkFontBold.AutoSize = True
        chkFontBold.Location = New Point(59, 54)
        chkFontBold.Name = "chkFontBold"
        chkFontBold.Size = New Size(53, 21)
        chkFontBold.TabIndex = 78
        chkFontBold.Text = "Bold"
        chkFontBold.UseVisualStyleBackColor = True
        ' 
        ' numFont
        ' 
        numFont.DecimalPlaces = 2
        numFont.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        numFont.Location = New Point(272, 22)
        numFont.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        numFont.Name = "numFont"
        numFont.Size = New Size(71, 25)
        numFont.TabIndex = 77
        numFont.TextAlign = HorizontalAlignment.Center
        numFont.Value = New Decimal(New Integer() {10, 0, 0, 0})
        ' 
        ' cboFont
        ' 
        cboFont.DropDownStyle = ComboBoxStyle.DropDownList
        cboFont.FormattingEnabled = True
        cboFont.Location = New Point(18, 22)
        cboFont.Name = "cboFont"
        cboFont.Size = New Size(248, 25)
        cboFont.TabIndex = 76
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.BackColor = SystemColors.Control
        Label1.Cursor = Cursors.Default
        Label1.ForeColor = SystemColors.ControlText
        Label1.Location = New Point(20, 112)
        Label1.Name = "Label1"
        Label1.RightToLeft = RightToLeft.No
        Label1.Size = New Size(78, 17)
        Label1.TabIndex = 4
        Label1.Text = "&Header Text"
        ' 
        ' btnPrinter
        ' 
        btnPrinter.Location = New Point(16, 236)
        btnPrinter.Name = "btnPrinter"
        btnPrinter.Size = New Size(93, 36)
        btnPrinter.TabIndex = 10
        btnPrinter.Text = "Printer"
        btnPrinter.UseVisualStyleBackColor = True
        ' 
        ' chkIsPrintPreview
        ' 
        chkIsPrintPreview.AutoSize = True
        chkIsPrintPreview.Location = New Point(140, 245)
        chkIsPrintPreview.Name = "chkIsPrintPreview"
        chkIsPrintPreview.Size = New Size(192, 21)
        chkIsPrintPreview.TabIndex = 11
        chkIsPrintPreview.Text = "Print Preview before Printing"
        chkIsPrintPreview.UseVisualStyleBackColor = True
        ' 
        ' lblPrinter
        ' 
        lblPrinter.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        lblPrinter.Location = New Point(27, 286)
        lblPrinter.Name = "lblPrinter"
        lblPrinter.Size = New Size(361, 59)
        lblPrinter.TabIndex = 12
        ' 
        ' frmPrintText20
        ' 
        AcceptButton = cmdOK
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        BackColor = SystemColors.Control
        CancelButton = cmdCancel
        ClientSize = New Size(482, 354)
        Controls.Add(lblPrinter)
        Controls.Add(chkIsPrintPreview)
        Controls.Add(btnPrinter)
        Controls.Add(cmdCancel)
        Controls.Add(cmdOK)
        Controls.Add(chkUsePage)
        Controls.Add(chkUseDate)
        Controls.Add(txtHeader)
        Controls.Add(Frame1)
        Controls.Add(Label1)
        Cursor = Cursors.Default
        Font = New System.Drawing.Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedDialog
        Location = New Point(3, 25)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmPrintText20"
        RightToLeft = RightToLeft.No
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "Print Options"
        Frame1.ResumeLayout(False)
        Frame1.PerformLayout()
        CType(numFont, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdOK As Button
    Private WithEvents chkUsePage As CheckBox
    Private WithEvents chkUseDate As CheckBox
    Private WithEvents txtHeader As TextBox
    Private WithEvents Frame1 As GroupBox
    Private WithEvents Label1 As Label
    Private WithEvents btnPrinter As Button
    Private WithEvents chkIsPrintPreview As CheckBox
    Private WithEvents lblPrinter As Label
    Private WithEvents numFont As NumericUpDown
    Private WithEvents cboFont As ComboBox
    Private WithEvents chkFontItalics As CheckBox
    Private WithEvents chkFontBold As CheckBox
End Class
End Namespace
