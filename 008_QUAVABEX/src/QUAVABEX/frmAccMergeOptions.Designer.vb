Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccMergeOptions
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
        Me.chkEmailAtt = New System.Windows.Forms.CheckBox()
        Me.fraDoc = New System.Windows.Forms.GroupBox()
        Me.btnRangeLast = New System.Windows.Forms.Button()
        Me.btnRangeNext = New System.Windows.Forms.Button()
        Me.btnRangePrev = New System.Windows.Forms.Button()
        Me.btnRangeFirst = New System.Windows.Forms.Button()
        Me.txtRangeSize = New System.Windows.Forms.TextBox()
        Me.txtRangeEnd = New System.Windows.Forms.TextBox()
        Me.txtRangeStart = New System.Windows.Forms.TextBox()
        Me.optRange1 = New System.Windows.Forms.RadioButton()
        Me.optRange0 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraMerge = New System.Windows.Forms.GroupBox()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.optSendOutputTo3 = New System.Windows.Forms.RadioButton()
        Me.txtEmailSubject = New System.Windows.Forms.TextBox()
        Me.optSendOutputTo1 = New System.Windows.Forms.RadioButton()
        Me.optSendOutputTo0 = New System.Windows.Forms.RadioButton()
        Me.optSendOutputTo2 = New System.Windows.Forms.RadioButton()
        Me.lblEmailSubject = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.fraDoc.SuspendLayout()
        Me.fraMerge.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkEmailAtt
        '
        Me.chkEmailAtt.AutoSize = True
        Me.chkEmailAtt.BackColor = System.Drawing.SystemColors.Control
        Me.chkEmailAtt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEmailAtt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEmailAtt.Location = New System.Drawing.Point(48, 190)
        Me.chkEmailAtt.Name = "chkEmailAtt"
        Me.chkEmailAtt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmailAtt.Size = New System.Drawing.Size(177, 21)
        Me.chkEmailAtt.TabIndex = 6
        Me.chkEmailAtt.Text = "Send Email as A&ttachment"
        Me.ToolTip1.SetToolTip(Me.chkEmailAtt, "Emails are sent as and Attachment or as Unformatted Text")
        Me.chkEmailAtt.UseVisualStyleBackColor = True
        Me.chkEmailAtt.Visible = False
        '
        'fraDoc
        '
        Me.fraDoc.BackColor = System.Drawing.SystemColors.Control
        Me.fraDoc.Controls.Add(Me.btnRangeLast)
        Me.fraDoc.Controls.Add(Me.btnRangeNext)
        Me.fraDoc.Controls.Add(Me.btnRangePrev)
        Me.fraDoc.Controls.Add(Me.btnRangeFirst)
        Me.fraDoc.Controls.Add(Me.txtRangeSize)
        Me.fraDoc.Controls.Add(Me.txtRangeEnd)
        Me.fraDoc.Controls.Add(Me.txtRangeStart)
        Me.fraDoc.Controls.Add(Me.optRange1)
        Me.fraDoc.Controls.Add(Me.optRange0)
        Me.fraDoc.Controls.Add(Me.Label2)
        Me.fraDoc.Controls.Add(Me.Label1)
        Me.fraDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDoc.Location = New System.Drawing.Point(8, 296)
        Me.fraDoc.Name = "fraDoc"
        Me.fraDoc.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDoc.Size = New System.Drawing.Size(473, 121)
        Me.fraDoc.TabIndex = 9
        Me.fraDoc.TabStop = False
        Me.fraDoc.Text = " Create Documents for these Contacts "
        '
        'btnRangeLast
        '
        Me.btnRangeLast.Location = New System.Drawing.Point(423, 79)
        Me.btnRangeLast.Name = "btnRangeLast"
        Me.btnRangeLast.Size = New System.Drawing.Size(35, 27)
        Me.btnRangeLast.TabIndex = 27
        Me.btnRangeLast.TabStop = False
        Me.btnRangeLast.Text = ">>"
        Me.btnRangeLast.UseVisualStyleBackColor = True
        '
        'btnRangeNext
        '
        Me.btnRangeNext.Location = New System.Drawing.Point(390, 79)
        Me.btnRangeNext.Name = "btnRangeNext"
        Me.btnRangeNext.Size = New System.Drawing.Size(35, 27)
        Me.btnRangeNext.TabIndex = 26
        Me.btnRangeNext.TabStop = False
        Me.btnRangeNext.Text = ">"
        Me.btnRangeNext.UseVisualStyleBackColor = True
        '
        'btnRangePrev
        '
        Me.btnRangePrev.Location = New System.Drawing.Point(306, 79)
        Me.btnRangePrev.Name = "btnRangePrev"
        Me.btnRangePrev.Size = New System.Drawing.Size(35, 27)
        Me.btnRangePrev.TabIndex = 25
        Me.btnRangePrev.TabStop = False
        Me.btnRangePrev.Text = "<"
        Me.btnRangePrev.UseVisualStyleBackColor = True
        '
        'btnRangeFirst
        '
        Me.btnRangeFirst.Location = New System.Drawing.Point(273, 79)
        Me.btnRangeFirst.Name = "btnRangeFirst"
        Me.btnRangeFirst.Size = New System.Drawing.Size(35, 27)
        Me.btnRangeFirst.TabIndex = 24
        Me.btnRangeFirst.TabStop = False
        Me.btnRangeFirst.Text = "<<"
        Me.btnRangeFirst.UseVisualStyleBackColor = True
        '
        'txtRangeSize
        '
        Me.txtRangeSize.AcceptsReturn = True
        Me.txtRangeSize.BackColor = System.Drawing.SystemColors.Window
        Me.txtRangeSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRangeSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRangeSize.Location = New System.Drawing.Point(341, 80)
        Me.txtRangeSize.MaxLength = 0
        Me.txtRangeSize.Name = "txtRangeSize"
        Me.txtRangeSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRangeSize.Size = New System.Drawing.Size(49, 25)
        Me.txtRangeSize.TabIndex = 21
        Me.txtRangeSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRangeEnd
        '
        Me.txtRangeEnd.AcceptsReturn = True
        Me.txtRangeEnd.BackColor = System.Drawing.SystemColors.Window
        Me.txtRangeEnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRangeEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRangeEnd.Location = New System.Drawing.Point(200, 80)
        Me.txtRangeEnd.MaxLength = 0
        Me.txtRangeEnd.Name = "txtRangeEnd"
        Me.txtRangeEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRangeEnd.Size = New System.Drawing.Size(65, 25)
        Me.txtRangeEnd.TabIndex = 15
        Me.txtRangeEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRangeStart
        '
        Me.txtRangeStart.AcceptsReturn = True
        Me.txtRangeStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtRangeStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRangeStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRangeStart.Location = New System.Drawing.Point(80, 80)
        Me.txtRangeStart.MaxLength = 0
        Me.txtRangeStart.Name = "txtRangeStart"
        Me.txtRangeStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRangeStart.Size = New System.Drawing.Size(65, 25)
        Me.txtRangeStart.TabIndex = 13
        Me.txtRangeStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optRange1
        '
        Me.optRange1.AutoSize = True
        Me.optRange1.BackColor = System.Drawing.SystemColors.Control
        Me.optRange1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRange1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRange1.Location = New System.Drawing.Point(24, 50)
        Me.optRange1.Name = "optRange1"
        Me.optRange1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRange1.Size = New System.Drawing.Size(173, 21)
        Me.optRange1.TabIndex = 11
        Me.optRange1.TabStop = True
        Me.optRange1.Text = "&Range of contacts below:"
        Me.optRange1.UseVisualStyleBackColor = True
        '
        'optRange0
        '
        Me.optRange0.AutoSize = True
        Me.optRange0.BackColor = System.Drawing.SystemColors.Control
        Me.optRange0.Checked = True
        Me.optRange0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRange0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRange0.Location = New System.Drawing.Point(24, 21)
        Me.optRange0.Name = "optRange0"
        Me.optRange0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRange0.Size = New System.Drawing.Size(127, 21)
        Me.optRange0.TabIndex = 10
        Me.optRange0.TabStop = True
        Me.optRange0.Text = "&All listed contacts"
        Me.optRange0.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(160, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(33, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "&End:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(32, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(38, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "&Start:"
        '
        'fraMerge
        '
        Me.fraMerge.BackColor = System.Drawing.SystemColors.Control
        Me.fraMerge.Controls.Add(Me.cboPrinter)
        Me.fraMerge.Controls.Add(Me.optSendOutputTo3)
        Me.fraMerge.Controls.Add(Me.txtEmailSubject)
        Me.fraMerge.Controls.Add(Me.chkEmailAtt)
        Me.fraMerge.Controls.Add(Me.optSendOutputTo1)
        Me.fraMerge.Controls.Add(Me.optSendOutputTo0)
        Me.fraMerge.Controls.Add(Me.optSendOutputTo2)
        Me.fraMerge.Controls.Add(Me.lblEmailSubject)
        Me.fraMerge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMerge.Location = New System.Drawing.Point(8, 8)
        Me.fraMerge.Name = "fraMerge"
        Me.fraMerge.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMerge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMerge.Size = New System.Drawing.Size(473, 281)
        Me.fraMerge.TabIndex = 0
        Me.fraMerge.TabStop = False
        Me.fraMerge.Text = " Document Merge Result Destination "
        '
        'cboPrinter
        '
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(48, 126)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(409, 25)
        Me.cboPrinter.TabIndex = 19
        '
        'optSendOutputTo3
        '
        Me.optSendOutputTo3.AutoSize = True
        Me.optSendOutputTo3.BackColor = System.Drawing.SystemColors.Control
        Me.optSendOutputTo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSendOutputTo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSendOutputTo3.Location = New System.Drawing.Point(24, 160)
        Me.optSendOutputTo3.Name = "optSendOutputTo3"
        Me.optSendOutputTo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSendOutputTo3.Size = New System.Drawing.Size(106, 21)
        Me.optSendOutputTo3.TabIndex = 4
        Me.optSendOutputTo3.Text = "Send to E&mail"
        Me.optSendOutputTo3.UseVisualStyleBackColor = True
        '
        'txtEmailSubject
        '
        Me.txtEmailSubject.AcceptsReturn = True
        Me.txtEmailSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmailSubject.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmailSubject.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmailSubject.Location = New System.Drawing.Point(48, 239)
        Me.txtEmailSubject.MaxLength = 0
        Me.txtEmailSubject.Name = "txtEmailSubject"
        Me.txtEmailSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmailSubject.Size = New System.Drawing.Size(409, 25)
        Me.txtEmailSubject.TabIndex = 8
        Me.txtEmailSubject.Visible = False
        '
        'optSendOutputTo1
        '
        Me.optSendOutputTo1.AutoSize = True
        Me.optSendOutputTo1.BackColor = System.Drawing.SystemColors.Control
        Me.optSendOutputTo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSendOutputTo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSendOutputTo1.Location = New System.Drawing.Point(24, 64)
        Me.optSendOutputTo1.Name = "optSendOutputTo1"
        Me.optSendOutputTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSendOutputTo1.Size = New System.Drawing.Size(155, 21)
        Me.optSendOutputTo1.TabIndex = 2
        Me.optSendOutputTo1.Text = "Print to &Default Printer"
        Me.optSendOutputTo1.UseVisualStyleBackColor = True
        '
        'optSendOutputTo0
        '
        Me.optSendOutputTo0.AutoSize = True
        Me.optSendOutputTo0.BackColor = System.Drawing.SystemColors.Control
        Me.optSendOutputTo0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSendOutputTo0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSendOutputTo0.Location = New System.Drawing.Point(24, 32)
        Me.optSendOutputTo0.Name = "optSendOutputTo0"
        Me.optSendOutputTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSendOutputTo0.Size = New System.Drawing.Size(180, 21)
        Me.optSendOutputTo0.TabIndex = 1
        Me.optSendOutputTo0.Text = "Display in &Word Processor"
        Me.optSendOutputTo0.UseVisualStyleBackColor = True
        '
        'optSendOutputTo2
        '
        Me.optSendOutputTo2.AutoSize = True
        Me.optSendOutputTo2.BackColor = System.Drawing.SystemColors.Control
        Me.optSendOutputTo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSendOutputTo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSendOutputTo2.Location = New System.Drawing.Point(24, 96)
        Me.optSendOutputTo2.Name = "optSendOutputTo2"
        Me.optSendOutputTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSendOutputTo2.Size = New System.Drawing.Size(147, 21)
        Me.optSendOutputTo2.TabIndex = 3
        Me.optSendOutputTo2.Text = "&Print to &Other Printer"
        Me.optSendOutputTo2.UseVisualStyleBackColor = True
        '
        'lblEmailSubject
        '
        Me.lblEmailSubject.AutoSize = True
        Me.lblEmailSubject.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailSubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmailSubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmailSubject.Location = New System.Drawing.Point(48, 218)
        Me.lblEmailSubject.Name = "lblEmailSubject"
        Me.lblEmailSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmailSubject.Size = New System.Drawing.Size(88, 17)
        Me.lblEmailSubject.TabIndex = 7
        Me.lblEmailSubject.Text = "Email S&ubject:"
        Me.lblEmailSubject.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(496, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(496, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "Continue"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmAccMergeOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(588, 426)
        Me.Controls.Add(Me.fraDoc)
        Me.Controls.Add(Me.fraMerge)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(152, 114)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccMergeOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Options"
        Me.fraDoc.ResumeLayout(False)
        Me.fraDoc.PerformLayout()
        Me.fraMerge.ResumeLayout(False)
        Me.fraMerge.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtRangeSize As System.Windows.Forms.TextBox
    Private WithEvents txtRangeEnd As System.Windows.Forms.TextBox
    Private WithEvents txtRangeStart As System.Windows.Forms.TextBox
    Private WithEvents optRange1 As System.Windows.Forms.RadioButton
    Private WithEvents optRange0 As System.Windows.Forms.RadioButton
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents fraDoc As System.Windows.Forms.GroupBox
    Private WithEvents optSendOutputTo3 As System.Windows.Forms.RadioButton
    Private WithEvents txtEmailSubject As System.Windows.Forms.TextBox
    Private WithEvents chkEmailAtt As System.Windows.Forms.CheckBox
    Private WithEvents optSendOutputTo1 As System.Windows.Forms.RadioButton
    Private WithEvents optSendOutputTo0 As System.Windows.Forms.RadioButton
    Private WithEvents optSendOutputTo2 As System.Windows.Forms.RadioButton
    Private WithEvents lblEmailSubject As System.Windows.Forms.Label
    Private WithEvents fraMerge As System.Windows.Forms.GroupBox
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Private WithEvents btnRangeFirst As Button
    Private WithEvents cmdCancel As Button
    Private WithEvents btnRangeLast As Button
    Private WithEvents btnRangeNext As Button
    Private WithEvents btnRangePrev As Button
    Private ToolTip1 As ToolTip
End Class
End Namespace
