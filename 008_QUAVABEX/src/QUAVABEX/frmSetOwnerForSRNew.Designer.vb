Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetOwnerForSRNew
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetOwnerForSRNew))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.fraTo = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lstTo = New System.Windows.Forms.ListBox()
        Me.optTo2 = New System.Windows.Forms.RadioButton()
        Me.optTo1 = New System.Windows.Forms.RadioButton()
        Me.optTo0 = New System.Windows.Forms.RadioButton()
        Me.fraFrom = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstFrom = New System.Windows.Forms.ListBox()
        Me.optFrom3 = New System.Windows.Forms.RadioButton()
        Me.optFrom2 = New System.Windows.Forms.RadioButton()
        Me.optFrom1 = New System.Windows.Forms.RadioButton()
        Me.optFrom0 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraTo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.fraFrom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(541, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(541, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'fraTo
        '
        Me.fraTo.BackColor = System.Drawing.SystemColors.Control
        Me.fraTo.Controls.Add(Me.Panel2)
        Me.fraTo.Controls.Add(Me.optTo2)
        Me.fraTo.Controls.Add(Me.optTo1)
        Me.fraTo.Controls.Add(Me.optTo0)
        Me.fraTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTo.Location = New System.Drawing.Point(275, 125)
        Me.fraTo.Name = "fraTo"
        Me.fraTo.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTo.Size = New System.Drawing.Size(257, 324)
        Me.fraTo.TabIndex = 6
        Me.fraTo.TabStop = False
        Me.fraTo.Text = "&Set Ownership To"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstTo)
        Me.Panel2.Location = New System.Drawing.Point(32, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(207, 205)
        Me.Panel2.TabIndex = 11
        '
        'lstTo
        '
        Me.lstTo.BackColor = System.Drawing.SystemColors.Window
        Me.lstTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTo.ItemHeight = 17
        Me.lstTo.Location = New System.Drawing.Point(0, 0)
        Me.lstTo.Name = "lstTo"
        Me.lstTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstTo.Size = New System.Drawing.Size(207, 205)
        Me.lstTo.Sorted = True
        Me.lstTo.TabIndex = 10
        '
        'optTo2
        '
        Me.optTo2.AutoSize = True
        Me.optTo2.BackColor = System.Drawing.SystemColors.Control
        Me.optTo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTo2.Location = New System.Drawing.Point(16, 76)
        Me.optTo2.Name = "optTo2"
        Me.optTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTo2.Size = New System.Drawing.Size(144, 21)
        Me.optTo2.TabIndex = 9
        Me.optTo2.TabStop = True
        Me.optTo2.Text = "Selected User Below"
        Me.optTo2.UseVisualStyleBackColor = True
        '
        'optTo1
        '
        Me.optTo1.AutoSize = True
        Me.optTo1.BackColor = System.Drawing.SystemColors.Control
        Me.optTo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTo1.Location = New System.Drawing.Point(16, 48)
        Me.optTo1.Name = "optTo1"
        Me.optTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTo1.Size = New System.Drawing.Size(92, 21)
        Me.optTo1.TabIndex = 8
        Me.optTo1.TabStop = True
        Me.optTo1.Text = "'No Owner'"
        Me.optTo1.UseVisualStyleBackColor = True
        '
        'optTo0
        '
        Me.optTo0.AutoSize = True
        Me.optTo0.BackColor = System.Drawing.SystemColors.Control
        Me.optTo0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTo0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTo0.Location = New System.Drawing.Point(16, 20)
        Me.optTo0.Name = "optTo0"
        Me.optTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTo0.Size = New System.Drawing.Size(45, 21)
        Me.optTo0.TabIndex = 7
        Me.optTo0.TabStop = True
        Me.optTo0.Text = "Me"
        Me.optTo0.UseVisualStyleBackColor = True
        '
        'fraFrom
        '
        Me.fraFrom.BackColor = System.Drawing.SystemColors.Control
        Me.fraFrom.Controls.Add(Me.Panel1)
        Me.fraFrom.Controls.Add(Me.optFrom3)
        Me.fraFrom.Controls.Add(Me.optFrom2)
        Me.fraFrom.Controls.Add(Me.optFrom1)
        Me.fraFrom.Controls.Add(Me.optFrom0)
        Me.fraFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFrom.Location = New System.Drawing.Point(12, 125)
        Me.fraFrom.Name = "fraFrom"
        Me.fraFrom.Padding = New System.Windows.Forms.Padding(0)
        Me.fraFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFrom.Size = New System.Drawing.Size(257, 324)
        Me.fraFrom.TabIndex = 0
        Me.fraFrom.TabStop = False
        Me.fraFrom.Text = "&Remove Ownership From"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstFrom)
        Me.Panel1.Location = New System.Drawing.Point(32, 132)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 177)
        Me.Panel1.TabIndex = 6
        '
        'lstFrom
        '
        Me.lstFrom.BackColor = System.Drawing.SystemColors.Window
        Me.lstFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFrom.ItemHeight = 17
        Me.lstFrom.Location = New System.Drawing.Point(0, 0)
        Me.lstFrom.Name = "lstFrom"
        Me.lstFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFrom.Size = New System.Drawing.Size(208, 177)
        Me.lstFrom.Sorted = True
        Me.lstFrom.TabIndex = 5
        '
        'optFrom3
        '
        Me.optFrom3.AutoSize = True
        Me.optFrom3.BackColor = System.Drawing.SystemColors.Control
        Me.optFrom3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFrom3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFrom3.Location = New System.Drawing.Point(16, 104)
        Me.optFrom3.Name = "optFrom3"
        Me.optFrom3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFrom3.Size = New System.Drawing.Size(136, 21)
        Me.optFrom3.TabIndex = 4
        Me.optFrom3.TabStop = True
        Me.optFrom3.Text = "Selected User Only"
        Me.optFrom3.UseVisualStyleBackColor = True
        '
        'optFrom2
        '
        Me.optFrom2.AutoSize = True
        Me.optFrom2.BackColor = System.Drawing.SystemColors.Control
        Me.optFrom2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFrom2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFrom2.Location = New System.Drawing.Point(16, 76)
        Me.optFrom2.Name = "optFrom2"
        Me.optFrom2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFrom2.Size = New System.Drawing.Size(78, 21)
        Me.optFrom2.TabIndex = 3
        Me.optFrom2.TabStop = True
        Me.optFrom2.Text = "Any User"
        Me.optFrom2.UseVisualStyleBackColor = True
        '
        'optFrom1
        '
        Me.optFrom1.AutoSize = True
        Me.optFrom1.BackColor = System.Drawing.SystemColors.Control
        Me.optFrom1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFrom1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFrom1.Location = New System.Drawing.Point(16, 48)
        Me.optFrom1.Name = "optFrom1"
        Me.optFrom1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFrom1.Size = New System.Drawing.Size(92, 21)
        Me.optFrom1.TabIndex = 2
        Me.optFrom1.TabStop = True
        Me.optFrom1.Text = "'No Owner'"
        Me.optFrom1.UseVisualStyleBackColor = True
        '
        'optFrom0
        '
        Me.optFrom0.AutoSize = True
        Me.optFrom0.BackColor = System.Drawing.SystemColors.Control
        Me.optFrom0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFrom0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFrom0.Location = New System.Drawing.Point(16, 20)
        Me.optFrom0.Name = "optFrom0"
        Me.optFrom0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFrom0.Size = New System.Drawing.Size(45, 21)
        Me.optFrom0.TabIndex = 1
        Me.optFrom0.TabStop = True
        Me.optFrom0.Text = "Me"
        Me.optFrom0.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(502, 113)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'frmSetOwnerForSRNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(634, 461)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraTo)
        Me.Controls.Add(Me.fraFrom)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetOwnerForSRNew"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Assign New Owner to Contacts in the Current Search Result"
        Me.fraTo.ResumeLayout(False)
        Me.fraTo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.fraFrom.ResumeLayout(False)
        Me.fraFrom.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents lstTo As System.Windows.Forms.ListBox
	Private WithEvents optTo2 As System.Windows.Forms.RadioButton
	Private WithEvents optTo1 As System.Windows.Forms.RadioButton
	Private WithEvents optTo0 As System.Windows.Forms.RadioButton
	Private WithEvents fraTo As System.Windows.Forms.GroupBox
    Private WithEvents lstFrom As System.Windows.Forms.ListBox
	Private WithEvents optFrom3 As System.Windows.Forms.RadioButton
	Private WithEvents optFrom2 As System.Windows.Forms.RadioButton
	Private WithEvents optFrom1 As System.Windows.Forms.RadioButton
	Private WithEvents optFrom0 As System.Windows.Forms.RadioButton
	Private WithEvents fraFrom As System.Windows.Forms.GroupBox
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Panel1 As Panel
#End Region
End Class
End Namespace
