Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DupAutoMergeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DupAutoMergeForm))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.radEmail = New System.Windows.Forms.RadioButton()
        Me.radPhone = New System.Windows.Forms.RadioButton()
        Me.radAddress = New System.Windows.Forms.RadioButton()
        Me.btnSearchSince = New System.Windows.Forms.Button()
        Me.txtCreateDate = New System.Windows.Forms.TextBox()
        Me.radUseNameOnly = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(584, 372)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(89, 33)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "Search"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(584, 420)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Location = New System.Drawing.Point(10, 10)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(663, 343)
        Me.TextBox1.TabIndex = 12
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 364)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Select one item below"
        '
        'radEmail
        '
        Me.radEmail.AutoSize = True
        Me.radEmail.Checked = True
        Me.radEmail.Location = New System.Drawing.Point(49, 394)
        Me.radEmail.Name = "radEmail"
        Me.radEmail.Size = New System.Drawing.Size(109, 21)
        Me.radEmail.TabIndex = 0
        Me.radEmail.TabStop = True
        Me.radEmail.Text = "Email Address"
        Me.radEmail.UseVisualStyleBackColor = True
        '
        'radPhone
        '
        Me.radPhone.AutoSize = True
        Me.radPhone.Location = New System.Drawing.Point(49, 430)
        Me.radPhone.Name = "radPhone"
        Me.radPhone.Size = New System.Drawing.Size(394, 21)
        Me.radPhone.TabIndex = 1
        Me.radPhone.Text = "Phone Number (does not compare area code or country code)"
        Me.radPhone.UseVisualStyleBackColor = True
        '
        'radAddress
        '
        Me.radAddress.AutoSize = True
        Me.radAddress.Location = New System.Drawing.Point(49, 467)
        Me.radAddress.Name = "radAddress"
        Me.radAddress.Size = New System.Drawing.Size(308, 21)
        Me.radAddress.TabIndex = 2
        Me.radAddress.Text = "Address (compares Street 1, City and State only)"
        Me.radAddress.UseVisualStyleBackColor = True
        '
        'btnSearchSince
        '
        Me.btnSearchSince.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchSince.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearchSince.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSearchSince.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSearchSince.Location = New System.Drawing.Point(423, 467)
        Me.btnSearchSince.Name = "btnSearchSince"
        Me.btnSearchSince.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSearchSince.Size = New System.Drawing.Size(124, 33)
        Me.btnSearchSince.TabIndex = 14
        Me.btnSearchSince.TabStop = False
        Me.btnSearchSince.Text = "Since Create Date"
        Me.btnSearchSince.UseVisualStyleBackColor = True
        Me.btnSearchSince.Visible = False
        '
        'txtCreateDate
        '
        Me.txtCreateDate.Location = New System.Drawing.Point(550, 472)
        Me.txtCreateDate.Name = "txtCreateDate"
        Me.txtCreateDate.Size = New System.Drawing.Size(122, 25)
        Me.txtCreateDate.TabIndex = 15
        Me.txtCreateDate.Text = "January 11, 2021"
        Me.txtCreateDate.Visible = False
        '
        'radUseNameOnly
        '
        Me.radUseNameOnly.AutoSize = True
        Me.radUseNameOnly.Location = New System.Drawing.Point(220, 364)
        Me.radUseNameOnly.Name = "radUseNameOnly"
        Me.radUseNameOnly.Size = New System.Drawing.Size(201, 21)
        Me.radUseNameOnly.TabIndex = 16
        Me.radUseNameOnly.Text = "Use Name Only (welnoza option)"
        Me.radUseNameOnly.UseVisualStyleBackColor = True
        Me.radUseNameOnly.Visible = False
        '
        'DupAutoMergeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(684, 511)
        Me.Controls.Add(Me.radUseNameOnly)
        Me.Controls.Add(Me.txtCreateDate)
        Me.Controls.Add(Me.btnSearchSince)
        Me.Controls.Add(Me.radAddress)
        Me.Controls.Add(Me.radPhone)
        Me.Controls.Add(Me.radEmail)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DupAutoMergeForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auto Duplicate Contact Merge"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents radEmail As RadioButton
    Friend WithEvents radPhone As RadioButton
    Friend WithEvents radAddress As RadioButton
    Private WithEvents btnSearchSince As Button
    Friend WithEvents txtCreateDate As TextBox
    Friend WithEvents radUseNameOnly As RadioButton
End Class
End Namespace
