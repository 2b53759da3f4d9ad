Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrintDefCal20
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
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.lblFormatName = New System.Windows.Forms.Label()
        Me.txtFormatName = New System.Windows.Forms.TextBox()
        Me.lblOrient = New System.Windows.Forms.Label()
        Me.cboOrient = New System.Windows.Forms.ComboBox()
        Me.lblPageWidth = New System.Windows.Forms.Label()
        Me.numPageWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblPageHeight = New System.Windows.Forms.Label()
        Me.numPageHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblTopMargin = New System.Windows.Forms.Label()
        Me.numTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblSideMargin = New System.Windows.Forms.Label()
        Me.numSideMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblFormWidth = New System.Windows.Forms.Label()
        Me.numFormWidth = New System.Windows.Forms.NumericUpDown()
        Me.lblFormHeight = New System.Windows.Forms.Label()
        Me.numFormHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblHorizPitch = New System.Windows.Forms.Label()
        Me.numHorizPitch = New System.Windows.Forms.NumericUpDown()
        Me.lblVertPitch = New System.Windows.Forms.Label()
        Me.numVertPitch = New System.Windows.Forms.NumericUpDown()
        Me.lblNumAcross = New System.Windows.Forms.Label()
        Me.numNumAcross = New System.Windows.Forms.NumericUpDown()
        Me.lblNumDown = New System.Windows.Forms.Label()
        Me.numNumDown = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.numPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSideMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFormWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFormHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHorizPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numVertPitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNumAcross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNumDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCategory
        '
        Me.lblCategory.Location = New System.Drawing.Point(12, 15)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(110, 22)
        Me.lblCategory.TabIndex = 0
        Me.lblCategory.Text = "Category"
        '
        'cboCategory
        '
        Me.cboCategory.Location = New System.Drawing.Point(126, 12)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(250, 24)
        Me.cboCategory.TabIndex = 1
        '
        'lblFormatName
        '
        Me.lblFormatName.Location = New System.Drawing.Point(12, 45)
        Me.lblFormatName.Name = "lblFormatName"
        Me.lblFormatName.Size = New System.Drawing.Size(110, 22)
        Me.lblFormatName.TabIndex = 2
        Me.lblFormatName.Text = "Format Name"
        '
        'txtFormatName
        '
        Me.txtFormatName.Location = New System.Drawing.Point(126, 42)
        Me.txtFormatName.Name = "txtFormatName"
        Me.txtFormatName.Size = New System.Drawing.Size(250, 24)
        Me.txtFormatName.TabIndex = 3
        '
        'lblOrient
        '
        Me.lblOrient.Location = New System.Drawing.Point(12, 75)
        Me.lblOrient.Name = "lblOrient"
        Me.lblOrient.Size = New System.Drawing.Size(110, 22)
        Me.lblOrient.TabIndex = 4
        Me.lblOrient.Text = "Orientation"
        '
        'cboOrient
        '
        Me.cboOrient.Items.AddRange(New Object() {"Printer Default", "Portrait", "Landscape"})
        Me.cboOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrient.Location = New System.Drawing.Point(126, 72)
        Me.cboOrient.Name = "cboOrient"
        Me.cboOrient.Size = New System.Drawing.Size(150, 24)
        Me.cboOrient.TabIndex = 5
        '
        'lblPageWidth
        '
        Me.lblPageWidth.Location = New System.Drawing.Point(12, 105)
        Me.lblPageWidth.Name = "lblPageWidth"
        Me.lblPageWidth.Size = New System.Drawing.Size(110, 22)
        Me.lblPageWidth.TabIndex = 6
        Me.lblPageWidth.Text = "Page Width"
        '
        'numPageWidth
        '
        Me.numPageWidth.DecimalPlaces = 2
        Me.numPageWidth.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numPageWidth.Location = New System.Drawing.Point(126, 102)
        Me.numPageWidth.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numPageWidth.Name = "numPageWidth"
        Me.numPageWidth.Size = New System.Drawing.Size(90, 24)
        Me.numPageWidth.TabIndex = 7
        '
        'lblPageHeight
        '
        Me.lblPageHeight.Location = New System.Drawing.Point(12, 135)
        Me.lblPageHeight.Name = "lblPageHeight"
        Me.lblPageHeight.Size = New System.Drawing.Size(110, 22)
        Me.lblPageHeight.TabIndex = 8
        Me.lblPageHeight.Text = "Page Height"
        '
        'numPageHeight
        '
        Me.numPageHeight.DecimalPlaces = 2
        Me.numPageHeight.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numPageHeight.Location = New System.Drawing.Point(126, 132)
        Me.numPageHeight.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numPageHeight.Name = "numPageHeight"
        Me.numPageHeight.Size = New System.Drawing.Size(90, 24)
        Me.numPageHeight.TabIndex = 9
        '
        'lblTopMargin
        '
        Me.lblTopMargin.Location = New System.Drawing.Point(12, 165)
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.Size = New System.Drawing.Size(110, 22)
        Me.lblTopMargin.TabIndex = 10
        Me.lblTopMargin.Text = "Top Margin"
        '
        'numTopMargin
        '
        Me.numTopMargin.DecimalPlaces = 2
        Me.numTopMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numTopMargin.Location = New System.Drawing.Point(126, 162)
        Me.numTopMargin.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numTopMargin.Name = "numTopMargin"
        Me.numTopMargin.Size = New System.Drawing.Size(90, 24)
        Me.numTopMargin.TabIndex = 11
        '
        'lblSideMargin
        '
        Me.lblSideMargin.Location = New System.Drawing.Point(12, 195)
        Me.lblSideMargin.Name = "lblSideMargin"
        Me.lblSideMargin.Size = New System.Drawing.Size(110, 22)
        Me.lblSideMargin.TabIndex = 12
        Me.lblSideMargin.Text = "Side Margin"
        '
        'numSideMargin
        '
        Me.numSideMargin.DecimalPlaces = 2
        Me.numSideMargin.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numSideMargin.Location = New System.Drawing.Point(126, 192)
        Me.numSideMargin.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numSideMargin.Name = "numSideMargin"
        Me.numSideMargin.Size = New System.Drawing.Size(90, 24)
        Me.numSideMargin.TabIndex = 13
        '
        'lblFormWidth
        '
        Me.lblFormWidth.Location = New System.Drawing.Point(12, 225)
        Me.lblFormWidth.Name = "lblFormWidth"
        Me.lblFormWidth.Size = New System.Drawing.Size(110, 22)
        Me.lblFormWidth.TabIndex = 14
        Me.lblFormWidth.Text = "Form Width"
        '
        'numFormWidth
        '
        Me.numFormWidth.DecimalPlaces = 2
        Me.numFormWidth.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numFormWidth.Location = New System.Drawing.Point(126, 222)
        Me.numFormWidth.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numFormWidth.Name = "numFormWidth"
        Me.numFormWidth.Size = New System.Drawing.Size(90, 24)
        Me.numFormWidth.TabIndex = 15
        '
        'lblFormHeight
        '
        Me.lblFormHeight.Location = New System.Drawing.Point(12, 255)
        Me.lblFormHeight.Name = "lblFormHeight"
        Me.lblFormHeight.Size = New System.Drawing.Size(110, 22)
        Me.lblFormHeight.TabIndex = 16
        Me.lblFormHeight.Text = "Form Height"
        '
        'numFormHeight
        '
        Me.numFormHeight.DecimalPlaces = 2
        Me.numFormHeight.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numFormHeight.Location = New System.Drawing.Point(126, 252)
        Me.numFormHeight.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numFormHeight.Name = "numFormHeight"
        Me.numFormHeight.Size = New System.Drawing.Size(90, 24)
        Me.numFormHeight.TabIndex = 17
        '
        'lblHorizPitch
        '
        Me.lblHorizPitch.Location = New System.Drawing.Point(12, 285)
        Me.lblHorizPitch.Name = "lblHorizPitch"
        Me.lblHorizPitch.Size = New System.Drawing.Size(110, 22)
        Me.lblHorizPitch.TabIndex = 18
        Me.lblHorizPitch.Text = "Across Pitch"
        '
        'numHorizPitch
        '
        Me.numHorizPitch.DecimalPlaces = 2
        Me.numHorizPitch.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numHorizPitch.Location = New System.Drawing.Point(126, 282)
        Me.numHorizPitch.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numHorizPitch.Name = "numHorizPitch"
        Me.numHorizPitch.Size = New System.Drawing.Size(90, 24)
        Me.numHorizPitch.TabIndex = 19
        '
        'lblVertPitch
        '
        Me.lblVertPitch.Location = New System.Drawing.Point(12, 315)
        Me.lblVertPitch.Name = "lblVertPitch"
        Me.lblVertPitch.Size = New System.Drawing.Size(110, 22)
        Me.lblVertPitch.TabIndex = 20
        Me.lblVertPitch.Text = "Down Pitch"
        '
        'numVertPitch
        '
        Me.numVertPitch.DecimalPlaces = 2
        Me.numVertPitch.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.numVertPitch.Location = New System.Drawing.Point(126, 312)
        Me.numVertPitch.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numVertPitch.Name = "numVertPitch"
        Me.numVertPitch.Size = New System.Drawing.Size(90, 24)
        Me.numVertPitch.TabIndex = 21
        '
        'lblNumAcross
        '
        Me.lblNumAcross.Location = New System.Drawing.Point(12, 345)
        Me.lblNumAcross.Name = "lblNumAcross"
        Me.lblNumAcross.Size = New System.Drawing.Size(110, 22)
        Me.lblNumAcross.TabIndex = 22
        Me.lblNumAcross.Text = "Forms Across"
        '
        'numNumAcross
        '
        Me.numNumAcross.Location = New System.Drawing.Point(126, 342)
        Me.numNumAcross.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numNumAcross.Name = "numNumAcross"
        Me.numNumAcross.Size = New System.Drawing.Size(90, 24)
        Me.numNumAcross.TabIndex = 23
        '
        'lblNumDown
        '
        Me.lblNumDown.Location = New System.Drawing.Point(12, 375)
        Me.lblNumDown.Name = "lblNumDown"
        Me.lblNumDown.Size = New System.Drawing.Size(110, 22)
        Me.lblNumDown.TabIndex = 24
        Me.lblNumDown.Text = "Forms Down"
        '
        'numNumDown
        '
        Me.numNumDown.Location = New System.Drawing.Point(126, 372)
        Me.numNumDown.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numNumDown.Name = "numNumDown"
        Me.numNumDown.Size = New System.Drawing.Size(90, 24)
        Me.numNumDown.TabIndex = 25
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(316, 410)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(84, 30)
        Me.cmdOK.TabIndex = 26
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(406, 410)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 30)
        Me.cmdCancel.TabIndex = 27
        Me.cmdCancel.Text = "Cancel"
        '
        'frmPrintDefCal20
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(502, 452)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.lblFormatName)
        Me.Controls.Add(Me.txtFormatName)
        Me.Controls.Add(Me.lblOrient)
        Me.Controls.Add(Me.cboOrient)
        Me.Controls.Add(Me.lblPageWidth)
        Me.Controls.Add(Me.numPageWidth)
        Me.Controls.Add(Me.lblPageHeight)
        Me.Controls.Add(Me.numPageHeight)
        Me.Controls.Add(Me.lblTopMargin)
        Me.Controls.Add(Me.numTopMargin)
        Me.Controls.Add(Me.lblSideMargin)
        Me.Controls.Add(Me.numSideMargin)
        Me.Controls.Add(Me.lblFormWidth)
        Me.Controls.Add(Me.numFormWidth)
        Me.Controls.Add(Me.lblFormHeight)
        Me.Controls.Add(Me.numFormHeight)
        Me.Controls.Add(Me.lblHorizPitch)
        Me.Controls.Add(Me.numHorizPitch)
        Me.Controls.Add(Me.lblVertPitch)
        Me.Controls.Add(Me.numVertPitch)
        Me.Controls.Add(Me.lblNumAcross)
        Me.Controls.Add(Me.numNumAcross)
        Me.Controls.Add(Me.lblNumDown)
        Me.Controls.Add(Me.numNumDown)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDefCal20"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Format"
        CType(Me.numPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSideMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFormWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFormHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHorizPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numVertPitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNumAcross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNumDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblFormatName As System.Windows.Forms.Label
    Friend WithEvents txtFormatName As System.Windows.Forms.TextBox
    Friend WithEvents lblOrient As System.Windows.Forms.Label
    Friend WithEvents cboOrient As System.Windows.Forms.ComboBox
    Friend WithEvents lblPageWidth As System.Windows.Forms.Label
    Friend WithEvents numPageWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPageHeight As System.Windows.Forms.Label
    Friend WithEvents numPageHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTopMargin As System.Windows.Forms.Label
    Friend WithEvents numTopMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSideMargin As System.Windows.Forms.Label
    Friend WithEvents numSideMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFormWidth As System.Windows.Forms.Label
    Friend WithEvents numFormWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFormHeight As System.Windows.Forms.Label
    Friend WithEvents numFormHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHorizPitch As System.Windows.Forms.Label
    Friend WithEvents numHorizPitch As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVertPitch As System.Windows.Forms.Label
    Friend WithEvents numVertPitch As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNumAcross As System.Windows.Forms.Label
    Friend WithEvents numNumAcross As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNumDown As System.Windows.Forms.Label
    Friend WithEvents numNumDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
End Namespace
