<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListItems
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents OKBut As System.Windows.Forms.Button
	Public WithEvents CanBut As System.Windows.Forms.Button
	Public WithEvents DialChk As System.Windows.Forms.CheckBox
	Public WithEvents NoTypeChk As System.Windows.Forms.CheckBox
	Public WithEvents SelList As System.Windows.Forms.ListBox
	Public WithEvents SelText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OKBut = New System.Windows.Forms.Button
        Me.CanBut = New System.Windows.Forms.Button
        Me.DialChk = New System.Windows.Forms.CheckBox
        Me.NoTypeChk = New System.Windows.Forms.CheckBox
        Me.SelList = New System.Windows.Forms.ListBox
        Me.SelText = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKBut
        '
        Me.OKBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKBut.BackColor = System.Drawing.SystemColors.Control
        Me.OKBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKBut.Location = New System.Drawing.Point(291, 8)
        Me.OKBut.Name = "OKBut"
        Me.OKBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKBut.Size = New System.Drawing.Size(81, 33)
        Me.OKBut.TabIndex = 4
        Me.OKBut.TabStop = False
        Me.OKBut.Text = "&OK"
        Me.OKBut.UseVisualStyleBackColor = True
        '
        'CanBut
        '
        Me.CanBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CanBut.BackColor = System.Drawing.SystemColors.Control
        Me.CanBut.Cursor = System.Windows.Forms.Cursors.Default
        Me.CanBut.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CanBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CanBut.Location = New System.Drawing.Point(291, 48)
        Me.CanBut.Name = "CanBut"
        Me.CanBut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CanBut.Size = New System.Drawing.Size(81, 33)
        Me.CanBut.TabIndex = 5
        Me.CanBut.TabStop = False
        Me.CanBut.Text = "Cancel"
        Me.CanBut.UseVisualStyleBackColor = True
        '
        'DialChk
        '
        Me.DialChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DialChk.AutoSize = True
        Me.DialChk.BackColor = System.Drawing.SystemColors.Control
        Me.DialChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.DialChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DialChk.Location = New System.Drawing.Point(24, 209)
        Me.DialChk.Name = "DialChk"
        Me.DialChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DialChk.Size = New System.Drawing.Size(133, 21)
        Me.DialChk.TabIndex = 3
        Me.DialChk.Text = "Format for &Dialing"
        Me.DialChk.UseVisualStyleBackColor = True
        '
        'NoTypeChk
        '
        Me.NoTypeChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NoTypeChk.AutoSize = True
        Me.NoTypeChk.BackColor = System.Drawing.SystemColors.Control
        Me.NoTypeChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoTypeChk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoTypeChk.Location = New System.Drawing.Point(24, 185)
        Me.NoTypeChk.Name = "NoTypeChk"
        Me.NoTypeChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoTypeChk.Size = New System.Drawing.Size(167, 21)
        Me.NoTypeChk.TabIndex = 2
        Me.NoTypeChk.Text = "&Remove the Phone Type"
        Me.NoTypeChk.UseVisualStyleBackColor = True
        '
        'SelList
        '
        Me.SelList.BackColor = System.Drawing.SystemColors.Window
        Me.SelList.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SelList.ItemHeight = 17
        Me.SelList.Location = New System.Drawing.Point(0, 0)
        Me.SelList.Name = "SelList"
        Me.SelList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelList.Size = New System.Drawing.Size(268, 123)
        Me.SelList.TabIndex = 0
        '
        'SelText
        '
        Me.SelText.AcceptsReturn = True
        Me.SelText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelText.BackColor = System.Drawing.SystemColors.Window
        Me.SelText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SelText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SelText.Location = New System.Drawing.Point(8, 8)
        Me.SelText.MaxLength = 0
        Me.SelText.Name = "SelText"
        Me.SelText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelText.Size = New System.Drawing.Size(268, 25)
        Me.SelText.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SelList)
        Me.Panel1.Location = New System.Drawing.Point(8, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(268, 123)
        Me.Panel1.TabIndex = 6
        '
        'frmListItems
        '
        Me.AcceptButton = Me.OKBut
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CanBut
        Me.ClientSize = New System.Drawing.Size(382, 240)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OKBut)
        Me.Controls.Add(Me.CanBut)
        Me.Controls.Add(Me.DialChk)
        Me.Controls.Add(Me.NoTypeChk)
        Me.Controls.Add(Me.SelText)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(149, 135)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 230)
        Me.Name = "frmListItems"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "x"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
