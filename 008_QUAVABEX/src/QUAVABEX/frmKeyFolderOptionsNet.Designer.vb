Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmKeyFolderOptionsNet
	Inherits System.Windows.Forms.Form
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
	Private WithEvents cmdCancel As Button
	Private WithEvents cmdSave As Button
	Private WithEvents lblMsg As Label
	Private WithEvents TabControl1 As TabControl
	Private WithEvents TabPageMy As TabPage
	Private WithEvents rtvMy As CYVEVEXControls.cyvevexTreeViewKeyFolders
	Private WithEvents Label1 As Label
	Private WithEvents TabPageFirm As TabPage
	Private WithEvents rtvFirm As CYVEVEXControls.cyvevexTreeViewKeyFolders
	Private WithEvents Label2 As Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it in the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeyFolderOptionsNet))
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.lblMsg = New System.Windows.Forms.Label()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPageMy = New System.Windows.Forms.TabPage()
		Me.rtvMy = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewKeyFolders()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.TabPageFirm = New System.Windows.Forms.TabPage()
		Me.rtvFirm = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewKeyFolders()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.TabControl1.SuspendLayout()
		Me.TabPageMy.SuspendLayout()
		Me.TabPageFirm.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(488, 48)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
		Me.cmdCancel.TabIndex = 4
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(488, 8)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(89, 33)
		Me.cmdSave.TabIndex = 3
		Me.cmdSave.Text = "&Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		'
		'lblMsg
		'
		Me.lblMsg.AutoSize = True
		Me.lblMsg.BackColor = System.Drawing.Color.Transparent
		Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMsg.Location = New System.Drawing.Point(12, 8)
		Me.lblMsg.Name = "lblMsg"
		Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMsg.Size = New System.Drawing.Size(444, 51)
		Me.lblMsg.TabIndex = 2
		Me.lblMsg.Text = resources.GetString("lblMsg.Text")
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPageMy)
		Me.TabControl1.Controls.Add(Me.TabPageFirm)
		Me.TabControl1.Location = New System.Drawing.Point(7, 67)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(473, 341)
		Me.TabControl1.TabIndex = 12
		'
		'TabPageMy
		'
		Me.TabPageMy.Controls.Add(Me.rtvMy)
		Me.TabPageMy.Controls.Add(Me.Label1)
		Me.TabPageMy.Location = New System.Drawing.Point(4, 26)
		Me.TabPageMy.Name = "TabPageMy"
		Me.TabPageMy.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageMy.Size = New System.Drawing.Size(465, 311)
		Me.TabPageMy.TabIndex = 0
		Me.TabPageMy.Text = "My Folders"
		Me.TabPageMy.UseVisualStyleBackColor = True
		'
		'rtvMy
		'
		Me.rtvMy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.rtvMy.CheckboxIsFolder = True
		Me.rtvMy.CheckboxIsFolderBlue = False
		Me.rtvMy.CheckboxIsFolderRed = False
		Me.rtvMy.CheckboxIsGreen = False
		Me.rtvMy.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtvMy.HotTracking = True
		Me.rtvMy.Location = New System.Drawing.Point(8, 32)
		Me.rtvMy.Name = "rtvMy"
		Me.rtvMy.PropagateCheckboxes = False
		Me.rtvMy.Size = New System.Drawing.Size(448, 274)
		Me.rtvMy.TabIndex = 8
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(341, 17)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "These Key Folders are personal and only appear for you."
		'
		'TabPageFirm
		'
		Me.TabPageFirm.Controls.Add(Me.rtvFirm)
		Me.TabPageFirm.Controls.Add(Me.Label2)
		Me.TabPageFirm.Location = New System.Drawing.Point(4, 26)
		Me.TabPageFirm.Name = "TabPageFirm"
		Me.TabPageFirm.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPageFirm.Size = New System.Drawing.Size(465, 311)
		Me.TabPageFirm.TabIndex = 1
		Me.TabPageFirm.Text = "Company Folders"
		Me.TabPageFirm.UseVisualStyleBackColor = True
		'
		'rtvFirm
		'
		Me.rtvFirm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.rtvFirm.CheckboxIsFolder = True
		Me.rtvFirm.CheckboxIsFolderBlue = False
		Me.rtvFirm.CheckboxIsFolderRed = False
		Me.rtvFirm.CheckboxIsGreen = False
		Me.rtvFirm.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtvFirm.HotTracking = True
		Me.rtvFirm.Location = New System.Drawing.Point(8, 32)
		Me.rtvFirm.Name = "rtvFirm"
		Me.rtvFirm.PropagateCheckboxes = False
		Me.rtvFirm.Size = New System.Drawing.Size(448, 274)
		Me.rtvFirm.TabIndex = 11
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(383, 17)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "These are Key Folders for any user that has access to the folder."
		'
		'frmKeyFolderOptionsNet
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(584, 411)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.lblMsg)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(600, 450)
		Me.Name = "frmKeyFolderOptionsNet"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Key Folders"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPageMy.ResumeLayout(False)
		Me.TabPageMy.PerformLayout()
		Me.TabPageFirm.ResumeLayout(False)
		Me.TabPageFirm.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
End Namespace
