Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CatEditPropsForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
	Private ToolTip1 As System.Windows.Forms.ToolTip
	Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents cboOwner As System.Windows.Forms.ComboBox
    Private WithEvents lblAccessOwner As System.Windows.Forms.Label
    Private WithEvents cmdEditName As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPageDetails As System.Windows.Forms.TabPage
    Private WithEvents TabPageAccess As System.Windows.Forms.TabPage
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents lblAccessDesc As System.Windows.Forms.Label
    Private WithEvents fraAccess As System.Windows.Forms.GroupBox
    Private WithEvents optAccess0 As System.Windows.Forms.RadioButton
    Private WithEvents optAccess1 As System.Windows.Forms.RadioButton
    Private WithEvents optAccess2 As System.Windows.Forms.RadioButton
    Private WithEvents optAccess3 As System.Windows.Forms.RadioButton
    Private WithEvents lblAccess2 As System.Windows.Forms.Label
    Private WithEvents lblAccess As System.Windows.Forms.Label
    Private WithEvents lblDetails As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cboOwner = New System.Windows.Forms.ComboBox()
        Me.lblAccessOwner = New System.Windows.Forms.Label()
        Me.cmdEditName = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageDetails = New System.Windows.Forms.TabPage()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.TabPageAccess = New System.Windows.Forms.TabPage()
        Me.lblAccessDesc = New System.Windows.Forms.Label()
        Me.fraAccess = New System.Windows.Forms.GroupBox()
        Me.optAccess0 = New System.Windows.Forms.RadioButton()
        Me.optAccess1 = New System.Windows.Forms.RadioButton()
        Me.optAccess2 = New System.Windows.Forms.RadioButton()
        Me.optAccess3 = New System.Windows.Forms.RadioButton()
        Me.lblAccess2 = New System.Windows.Forms.Label()
        Me.lblAccess = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageDetails.SuspendLayout()
        Me.TabPageAccess.SuspendLayout()
        Me.fraAccess.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(404, 47)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(404, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(81, 33)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cboOwner
        '
        Me.cboOwner.BackColor = System.Drawing.SystemColors.Window
        Me.cboOwner.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOwner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOwner.Location = New System.Drawing.Point(9, 98)
        Me.cboOwner.Name = "cboOwner"
        Me.cboOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOwner.Size = New System.Drawing.Size(361, 25)
        Me.cboOwner.Sorted = True
        Me.cboOwner.TabIndex = 16
        '
        'lblAccessOwner
        '
        Me.lblAccessOwner.AutoSize = True
        Me.lblAccessOwner.BackColor = System.Drawing.Color.Transparent
        Me.lblAccessOwner.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccessOwner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccessOwner.Location = New System.Drawing.Point(17, 77)
        Me.lblAccessOwner.Name = "lblAccessOwner"
        Me.lblAccessOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccessOwner.Size = New System.Drawing.Size(46, 17)
        Me.lblAccessOwner.TabIndex = 17
        Me.lblAccessOwner.Text = "Owner"
        '
        'cmdEditName
        '
        Me.cmdEditName.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditName.Location = New System.Drawing.Point(65, 14)
        Me.cmdEditName.Name = "cmdEditName"
        Me.cmdEditName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditName.Size = New System.Drawing.Size(57, 33)
        Me.cmdEditName.TabIndex = 3
        Me.cmdEditName.Text = "&Edit"
        Me.cmdEditName.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageDetails)
        Me.TabControl1.Controls.Add(Me.TabPageAccess)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(390, 375)
        Me.TabControl1.TabIndex = 6
        '
        'TabPageDetails
        '
        Me.TabPageDetails.Controls.Add(Me.lblDetails)
        Me.TabPageDetails.Controls.Add(Me.lblName)
        Me.TabPageDetails.Controls.Add(Me.cmdEditName)
        Me.TabPageDetails.Location = New System.Drawing.Point(4, 26)
        Me.TabPageDetails.Name = "TabPageDetails"
        Me.TabPageDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDetails.Size = New System.Drawing.Size(382, 345)
        Me.TabPageDetails.TabIndex = 0
        Me.TabPageDetails.Text = "Details"
        Me.TabPageDetails.UseVisualStyleBackColor = True
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(62, 70)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(93, 136)
        Me.lblDetails.TabIndex = 29
        Me.lblDetails.Text = "Owned by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  blah" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Create by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   blah on blee" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Edited by" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   blah on blee"
        Me.lblDetails.UseMnemonic = False
        '
        'lblName
        '
        Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.Location = New System.Drawing.Point(129, 14)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(247, 56)
        Me.lblName.TabIndex = 28
        Me.lblName.Text = "Label1"
        Me.lblName.UseMnemonic = False
        '
        'TabPageAccess
        '
        Me.TabPageAccess.Controls.Add(Me.lblAccessDesc)
        Me.TabPageAccess.Controls.Add(Me.fraAccess)
        Me.TabPageAccess.Controls.Add(Me.lblAccess)
        Me.TabPageAccess.Controls.Add(Me.cboOwner)
        Me.TabPageAccess.Controls.Add(Me.lblAccessOwner)
        Me.TabPageAccess.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAccess.Name = "TabPageAccess"
        Me.TabPageAccess.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccess.Size = New System.Drawing.Size(382, 345)
        Me.TabPageAccess.TabIndex = 1
        Me.TabPageAccess.Text = "Access"
        Me.TabPageAccess.UseVisualStyleBackColor = True
        '
        'lblAccessDesc
        '
        Me.lblAccessDesc.AutoSize = True
        Me.lblAccessDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblAccessDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccessDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccessDesc.Location = New System.Drawing.Point(17, 34)
        Me.lblAccessDesc.Name = "lblAccessDesc"
        Me.lblAccessDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccessDesc.Size = New System.Drawing.Size(224, 34)
        Me.lblAccessDesc.TabIndex = 15
        Me.lblAccessDesc.Text = "Use the settings below to limit which " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "users have access to this Category."
        '
        'fraAccess
        '
        Me.fraAccess.BackColor = System.Drawing.Color.Transparent
        Me.fraAccess.Controls.Add(Me.optAccess0)
        Me.fraAccess.Controls.Add(Me.optAccess1)
        Me.fraAccess.Controls.Add(Me.optAccess2)
        Me.fraAccess.Controls.Add(Me.optAccess3)
        Me.fraAccess.Controls.Add(Me.lblAccess2)
        Me.fraAccess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAccess.Location = New System.Drawing.Point(9, 138)
        Me.fraAccess.Name = "fraAccess"
        Me.fraAccess.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAccess.Size = New System.Drawing.Size(361, 201)
        Me.fraAccess.TabIndex = 18
        Me.fraAccess.TabStop = False
        Me.fraAccess.Text = "Category Access"
        '
        'optAccess0
        '
        Me.optAccess0.AutoSize = True
        Me.optAccess0.BackColor = System.Drawing.Color.Transparent
        Me.optAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess0.Location = New System.Drawing.Point(24, 48)
        Me.optAccess0.Name = "optAccess0"
        Me.optAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess0.Size = New System.Drawing.Size(94, 21)
        Me.optAccess0.TabIndex = 22
        Me.optAccess0.TabStop = True
        Me.optAccess0.Text = "Owner Only"
        Me.optAccess0.UseVisualStyleBackColor = True
        '
        'optAccess1
        '
        Me.optAccess1.AutoSize = True
        Me.optAccess1.BackColor = System.Drawing.Color.Transparent
        Me.optAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess1.Location = New System.Drawing.Point(24, 81)
        Me.optAccess1.Name = "optAccess1"
        Me.optAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess1.Size = New System.Drawing.Size(166, 21)
        Me.optAccess1.TabIndex = 21
        Me.optAccess1.TabStop = True
        Me.optAccess1.Text = "Owner and Proxies Only"
        Me.optAccess1.UseVisualStyleBackColor = True
        '
        'optAccess2
        '
        Me.optAccess2.AutoSize = True
        Me.optAccess2.BackColor = System.Drawing.Color.Transparent
        Me.optAccess2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess2.Location = New System.Drawing.Point(24, 114)
        Me.optAccess2.Name = "optAccess2"
        Me.optAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess2.Size = New System.Drawing.Size(79, 21)
        Me.optAccess2.TabIndex = 20
        Me.optAccess2.TabStop = True
        Me.optAccess2.Text = "Everyone"
        Me.optAccess2.UseVisualStyleBackColor = True
        '
        'optAccess3
        '
        Me.optAccess3.AutoSize = True
        Me.optAccess3.BackColor = System.Drawing.Color.Transparent
        Me.optAccess3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAccess3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAccess3.Location = New System.Drawing.Point(24, 147)
        Me.optAccess3.Name = "optAccess3"
        Me.optAccess3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAccess3.Size = New System.Drawing.Size(232, 38)
        Me.optAccess3.TabIndex = 19
        Me.optAccess3.TabStop = True
        Me.optAccess3.Text = "Full Access for Owners and Proxies," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Read-Only Access for Others"
        Me.optAccess3.UseVisualStyleBackColor = True
        '
        'lblAccess2
        '
        Me.lblAccess2.AutoSize = True
        Me.lblAccess2.BackColor = System.Drawing.Color.Transparent
        Me.lblAccess2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccess2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccess2.Location = New System.Drawing.Point(8, 24)
        Me.lblAccess2.Name = "lblAccess2"
        Me.lblAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccess2.Size = New System.Drawing.Size(252, 17)
        Me.lblAccess2.TabIndex = 23
        Me.lblAccess2.Text = "Who should have access to this category?"
        '
        'lblAccess
        '
        Me.lblAccess.AutoSize = True
        Me.lblAccess.BackColor = System.Drawing.Color.Transparent
        Me.lblAccess.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccess.Location = New System.Drawing.Point(9, 10)
        Me.lblAccess.Name = "lblAccess"
        Me.lblAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccess.Size = New System.Drawing.Size(104, 17)
        Me.lblAccess.TabIndex = 14
        Me.lblAccess.Text = "Category Access"
        '
        'CatEditPropsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(492, 390)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(508, 428)
        Me.Name = "CatEditPropsForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Properties"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageDetails.ResumeLayout(False)
        Me.TabPageDetails.PerformLayout()
        Me.TabPageAccess.ResumeLayout(False)
        Me.TabPageAccess.PerformLayout()
        Me.fraAccess.ResumeLayout(False)
        Me.fraAccess.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
End Namespace
