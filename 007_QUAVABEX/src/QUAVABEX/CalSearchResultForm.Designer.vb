Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalSearchResultForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdDeleteAll = New System.Windows.Forms.Button()
        Me.cmdDayAndEdit = New System.Windows.Forms.Button()
        Me.cmdGoToDay = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUnselectAll = New System.Windows.Forms.Button()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.rbWebPrint = New QUAVABEX.rbWebBrowser()
        Me.cmdWait = New QUAVABEX.rbButtonThin()
        Me.rbGrid1 = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.panelHidePrintPreview = New System.Windows.Forms.Panel()
        Me.StatusBar1.SuspendLayout()
        Me.panelHidePrintPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(668, 224)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(89, 33)
        Me.cmdRemove.TabIndex = 12
        Me.cmdRemove.Text = "Remove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(668, 184)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(89, 33)
        Me.cmdPrint.TabIndex = 11
        Me.cmdPrint.Text = "&Print..."
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(668, 144)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(89, 33)
        Me.cmdEdit.TabIndex = 10
        Me.cmdEdit.Text = "&Edit Item"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(668, 368)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(89, 24)
        Me.cmdSelectAll.TabIndex = 6
        Me.cmdSelectAll.Text = "Check All"
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAll.Location = New System.Drawing.Point(668, 296)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteAll.Size = New System.Drawing.Size(89, 65)
        Me.cmdDeleteAll.TabIndex = 5
        Me.cmdDeleteAll.Text = "Delete Checked Items"
        Me.cmdDeleteAll.UseVisualStyleBackColor = True
        '
        'cmdDayAndEdit
        '
        Me.cmdDayAndEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDayAndEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDayAndEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDayAndEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDayAndEdit.Location = New System.Drawing.Point(668, 96)
        Me.cmdDayAndEdit.Name = "cmdDayAndEdit"
        Me.cmdDayAndEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDayAndEdit.Size = New System.Drawing.Size(89, 49)
        Me.cmdDayAndEdit.TabIndex = 4
        Me.cmdDayAndEdit.Text = "Go to &Day and Edit "
        Me.cmdDayAndEdit.UseVisualStyleBackColor = True
        '
        'cmdGoToDay
        '
        Me.cmdGoToDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGoToDay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGoToDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGoToDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGoToDay.Location = New System.Drawing.Point(668, 64)
        Me.cmdGoToDay.Name = "cmdGoToDay"
        Me.cmdGoToDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGoToDay.Size = New System.Drawing.Size(89, 33)
        Me.cmdGoToDay.TabIndex = 3
        Me.cmdGoToDay.Text = "&Go to Day"
        Me.cmdGoToDay.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(668, 8)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 33)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdUnselectAll
        '
        Me.cmdUnselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUnselectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnselectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnselectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnselectAll.Location = New System.Drawing.Point(668, 392)
        Me.cmdUnselectAll.Name = "cmdUnselectAll"
        Me.cmdUnselectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnselectAll.Size = New System.Drawing.Size(89, 24)
        Me.cmdUnselectAll.TabIndex = 7
        Me.cmdUnselectAll.Text = "Uncheck All"
        Me.cmdUnselectAll.UseVisualStyleBackColor = True
        '
        'StatusBar1
        '
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
        Me.StatusBar1.Location = New System.Drawing.Point(0, 556)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(764, 25)
        Me.StatusBar1.TabIndex = 8
        '
        '_StatusBar1_Panel1
        '
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(749, 25)
        Me._StatusBar1_Panel1.Spring = True
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(92, 17)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "Search Results"
        '
        'rbWebPrint
        '
        Me.rbWebPrint.AllowDrop = True
        Me.rbWebPrint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.rbWebPrint.DisableHyperlinks = False
        Me.rbWebPrint.DroppedEventEnabled = True
        Me.rbWebPrint.EditMode = False
        Me.rbWebPrint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbWebPrint.Location = New System.Drawing.Point(552, 263)
        Me.rbWebPrint.Name = "rbWebPrint"
        Me.rbWebPrint.PrintBackgroundForceOff = False
        Me.rbWebPrint.PrintBackgroundForceOn = False
        Me.rbWebPrint.PrintPageSetupFooter = Nothing
        Me.rbWebPrint.PrintPageSetupHeader = Nothing
        Me.rbWebPrint.PrintPageSetupOverride = False
        Me.rbWebPrint.Size = New System.Drawing.Size(42, 27)
        Me.rbWebPrint.TabIndex = 13
        Me.rbWebPrint.Visible = False
        '
        'cmdWait
        '
        Me.cmdWait.Alignment = QUAVABEX.rbButtonThin.AlignConstants.rbCenter
        Me.cmdWait.Caption = "Processing your request..."
        Me.cmdWait.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWait.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWait.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdWait.HighlightWidth = 0
        Me.cmdWait.Location = New System.Drawing.Point(130, 136)
        Me.cmdWait.Name = "cmdWait"
        Me.cmdWait.Size = New System.Drawing.Size(281, 121)
        Me.cmdWait.TabIndex = 14
        Me.cmdWait.Visible = False
        '
        'rbGrid1
        '
        Me.rbGrid1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rbGrid1.FullRowSelect = True
        Me.rbGrid1.HideSelection = False
        Me.rbGrid1.Location = New System.Drawing.Point(8, 24)
        Me.rbGrid1.MultiSelect = False
        Me.rbGrid1.Name = "rbGrid1"
        Me.rbGrid1.Size = New System.Drawing.Size(654, 520)
        Me.rbGrid1.SortingEnabled = True
        Me.rbGrid1.TabIndex = 0
        Me.rbGrid1.UseCompatibleStateImageBehavior = False
        Me.rbGrid1.View = System.Windows.Forms.View.Details
        '
        'panelHidePrintPreview
        '
        Me.panelHidePrintPreview.Controls.Add(Me.rbWebPrint)
        Me.panelHidePrintPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelHidePrintPreview.Location = New System.Drawing.Point(0, 0)
        Me.panelHidePrintPreview.Name = "panelHidePrintPreview"
        Me.panelHidePrintPreview.Size = New System.Drawing.Size(764, 581)
        Me.panelHidePrintPreview.TabIndex = 16
        '
        'CalSearchResultForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(764, 581)
        Me.Controls.Add(Me.cmdWait)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.cmdDeleteAll)
        Me.Controls.Add(Me.cmdDayAndEdit)
        Me.Controls.Add(Me.cmdGoToDay)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUnselectAll)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.rbGrid1)
        Me.Controls.Add(Me.panelHidePrintPreview)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 491)
        Me.Name = "CalSearchResultForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calendar Search Results"
        Me.StatusBar1.ResumeLayout(False)
        Me.StatusBar1.PerformLayout()
        Me.panelHidePrintPreview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdWait As rbButtonThin
    Private WithEvents cmdPrint As System.Windows.Forms.Button
    Private WithEvents cmdRemove As System.Windows.Forms.Button
    Private WithEvents cmdEdit As System.Windows.Forms.Button
    Private WithEvents cmdSelectAll As System.Windows.Forms.Button
    Private WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Private WithEvents cmdDayAndEdit As System.Windows.Forms.Button
    Private WithEvents cmdGoToDay As System.Windows.Forms.Button
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents rbGrid1 As QUAVABEX.CYVEVEXControls.cyvevexListView
    Private WithEvents cmdUnselectAll As System.Windows.Forms.Button
    Private WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Private WithEvents rbWebPrint As rbWebBrowser
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents panelHidePrintPreview As System.Windows.Forms.Panel
#End Region
End Class
End Namespace
