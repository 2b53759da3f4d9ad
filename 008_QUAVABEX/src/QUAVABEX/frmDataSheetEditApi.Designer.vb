Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataSheetEditApi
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
	Private WithEvents cmdCancel As System.Windows.Forms.Button
	Private WithEvents cmdSave As System.Windows.Forms.Button
	Private WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents TabPage3 As System.Windows.Forms.TabPage
    Private WithEvents RbDataSheet1 As rbDataSheet
    Private WithEvents RbDataSheet2 As rbDataSheet
    Private WithEvents RbDataSheet3 As rbDataSheet
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        cmdCancel = New Button()
        cmdSave = New Button()
        lblTitle = New Label()
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        RbDataSheet1 = New rbDataSheet()
        TabPage2 = New TabPage()
        RbDataSheet2 = New rbDataSheet()
        TabPage3 = New TabPage()
        RbDataSheet3 = New rbDataSheet()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        TabPage2.SuspendLayout()
        TabPage3.SuspendLayout()
        SuspendLayout()
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdCancel.BackColor = SystemColors.Control
        cmdCancel.Cursor = Cursors.Default
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.ForeColor = SystemColors.ControlText
        cmdCancel.Location = New Point(432, 8)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.RightToLeft = RightToLeft.No
        cmdCancel.Size = New Size(89, 33)
        cmdCancel.TabIndex = 3
        cmdCancel.Text = "Cancel"
        cmdCancel.UseVisualStyleBackColor = True
        ' 
        ' cmdSave
        ' 
        cmdSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdSave.BackColor = SystemColors.Control
        cmdSave.Cursor = Cursors.Default
        cmdSave.ForeColor = SystemColors.ControlText
        cmdSave.Location = New Point(528, 8)
        cmdSave.Name = "cmdSave"
        cmdSave.RightToLeft = RightToLeft.No
        cmdSave.Size = New Size(89, 33)
        cmdSave.TabIndex = 2
        cmdSave.Text = "&Save"
        cmdSave.UseVisualStyleBackColor = True
        ' 
        ' lblTitle
        ' 
        lblTitle.AutoSize = True
        lblTitle.BackColor = Color.Transparent
        lblTitle.Cursor = Cursors.Default
        lblTitle.ForeColor = SystemColors.ControlText
        lblTitle.Location = New Point(8, 8)
        lblTitle.Name = "lblTitle"
        lblTitle.RightToLeft = RightToLeft.No
        lblTitle.Size = New Size(71, 17)
        lblTitle.TabIndex = 1
        lblTitle.Text = "Data Sheet"
        ' 
        ' TabControl1
        ' 
        TabControl1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Location = New Point(11, 27)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(606, 457)
        TabControl1.TabIndex = 5
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = SystemColors.Control
        TabPage1.Controls.Add(RbDataSheet1)
        TabPage1.Location = New Point(4, 26)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New Size(598, 427)
        TabPage1.TabIndex = 0
        TabPage1.Text = "Your Relationship"
        ' 
        ' RbDataSheet1
        ' 
        RbDataSheet1.Dock = DockStyle.Fill
        RbDataSheet1.Location = New Point(3, 3)
        RbDataSheet1.Name = "RbDataSheet1"
        RbDataSheet1.Size = New Size(592, 421)
        RbDataSheet1.TabIndex = 0
        ' 
        ' TabPage2
        ' 
        TabPage2.BackColor = SystemColors.Control
        TabPage2.Controls.Add(RbDataSheet2)
        TabPage2.Location = New Point(4, 26)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Size(598, 427)
        TabPage2.TabIndex = 1
        TabPage2.Text = "Biographical"
        ' 
        ' RbDataSheet2
        ' 
        RbDataSheet2.Dock = DockStyle.Fill
        RbDataSheet2.Location = New Point(3, 3)
        RbDataSheet2.Name = "RbDataSheet2"
        RbDataSheet2.Size = New Size(592, 421)
        RbDataSheet2.TabIndex = 0
        ' 
        ' TabPage3
        ' 
        TabPage3.BackColor = SystemColors.Control
        TabPage3.Controls.Add(RbDataSheet3)
        TabPage3.Location = New Point(4, 26)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Size(598, 427)
        TabPage3.TabIndex = 2
        TabPage3.Text = "Interests"
        ' 
        ' RbDataSheet3
        ' 
        RbDataSheet3.Dock = DockStyle.Fill
        RbDataSheet3.Location = New Point(0, 0)
        RbDataSheet3.Name = "RbDataSheet3"
        RbDataSheet3.Size = New Size(598, 427)
        RbDataSheet3.TabIndex = 0
        ' 
        ' frmDataSheetEditApi
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        BackColor = SystemColors.Control
        CancelButton = cmdCancel
        ClientSize = New Size(627, 496)
        Controls.Add(cmdCancel)
        Controls.Add(cmdSave)
        Controls.Add(lblTitle)
        Controls.Add(TabControl1)
        Cursor = Cursors.Default
        Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Location = New Point(4, 23)
        MinimizeBox = False
        MinimumSize = New Size(643, 534)
        Name = "frmDataSheetEditApi"
        RightToLeft = RightToLeft.No
        StartPosition = FormStartPosition.CenterScreen
        Text = "Edit Data Sheet"
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        TabPage2.ResumeLayout(False)
        TabPage3.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub
#End Region
End Class
End Namespace
