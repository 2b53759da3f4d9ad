Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalNewCatForm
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
        Me.cmdColorBack = New System.Windows.Forms.Button()
        Me.cmdColorFore = New System.Windows.Forms.Button()
        Me.cmdNoColor = New System.Windows.Forms.Button()
        Me.picColor = New System.Windows.Forms.Panel()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblColor2 = New System.Windows.Forms.Label()
        Me.lblNoColor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picColor.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdColorBack
        '
        Me.cmdColorBack.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColorBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColorBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColorBack.Location = New System.Drawing.Point(248, 184)
        Me.cmdColorBack.Name = "cmdColorBack"
        Me.cmdColorBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColorBack.Size = New System.Drawing.Size(129, 33)
        Me.cmdColorBack.TabIndex = 6
        Me.cmdColorBack.Text = "Background"
        Me.cmdColorBack.UseVisualStyleBackColor = True
        '
        'cmdColorFore
        '
        Me.cmdColorFore.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColorFore.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColorFore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColorFore.Location = New System.Drawing.Point(128, 184)
        Me.cmdColorFore.Name = "cmdColorFore"
        Me.cmdColorFore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColorFore.Size = New System.Drawing.Size(121, 33)
        Me.cmdColorFore.TabIndex = 12
        Me.cmdColorFore.Text = "Text Color"
        Me.cmdColorFore.UseVisualStyleBackColor = True
        '
        'cmdNoColor
        '
        Me.cmdNoColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNoColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNoColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNoColor.Location = New System.Drawing.Point(8, 184)
        Me.cmdNoColor.Name = "cmdNoColor"
        Me.cmdNoColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNoColor.Size = New System.Drawing.Size(121, 33)
        Me.cmdNoColor.TabIndex = 11
        Me.cmdNoColor.Text = "No Color"
        Me.cmdNoColor.UseVisualStyleBackColor = True
        '
        'picColor
        '
        Me.picColor.BackColor = System.Drawing.Color.White
        Me.picColor.Controls.Add(Me.lblColor)
        Me.picColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.picColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picColor.Location = New System.Drawing.Point(352, 152)
        Me.picColor.Name = "picColor"
        Me.picColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picColor.Size = New System.Drawing.Size(161, 25)
        Me.picColor.TabIndex = 9
        Me.picColor.Visible = False
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.BackColor = System.Drawing.Color.Transparent
        Me.lblColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColor.Location = New System.Drawing.Point(2, 2)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColor.Size = New System.Drawing.Size(88, 17)
        Me.lblColor.TabIndex = 10
        Me.lblColor.Text = "Category Text"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(400, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(400, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(16, 37)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(361, 25)
        Me.txtName.TabIndex = 0
        '
        'lblColor2
        '
        Me.lblColor2.BackColor = System.Drawing.Color.White
        Me.lblColor2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColor2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColor2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColor2.Location = New System.Drawing.Point(376, 104)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColor2.Size = New System.Drawing.Size(73, 33)
        Me.lblColor2.TabIndex = 13
        Me.lblColor2.Visible = False
        '
        'lblNoColor
        '
        Me.lblNoColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoColor.BackColor = System.Drawing.Color.Transparent
        Me.lblNoColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoColor.Location = New System.Drawing.Point(144, 128)
        Me.lblNoColor.Name = "lblNoColor"
        Me.lblNoColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoColor.Size = New System.Drawing.Size(153, 25)
        Me.lblNoColor.TabIndex = 8
        Me.lblNoColor.Text = "No color selected"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(64, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 25)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Color"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Category Name"
        '
        'CalNewCatForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(490, 225)
        Me.Controls.Add(Me.cmdColorBack)
        Me.Controls.Add(Me.cmdColorFore)
        Me.Controls.Add(Me.cmdNoColor)
        Me.Controls.Add(Me.picColor)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblColor2)
        Me.Controls.Add(Me.lblNoColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalNewCatForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Category"
        Me.picColor.ResumeLayout(False)
        Me.picColor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents cmdColorBack As Button
    Private WithEvents cmdColorFore As Button
    Private WithEvents cmdNoColor As Button
    Private WithEvents lblColor As Label
    Private WithEvents picColor As Panel
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdSave As Button
    Private WithEvents txtName As TextBox
    Private WithEvents lblColor2 As Label
    Private WithEvents lblNoColor As Label
    Private WithEvents Label1 As Label
    Private WithEvents Label2 As Label
End Class
End Namespace
