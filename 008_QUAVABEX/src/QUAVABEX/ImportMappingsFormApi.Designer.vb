Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportMappingsFormApi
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
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cboFormat = New System.Windows.Forms.ComboBox()
		Me.lstImportFields = New System.Windows.Forms.ListBox()
		Me.btnFirstRecord = New System.Windows.Forms.Button()
		Me.btnNextRecord = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.rblvwFileRecord = New QUAVABEX.CYVEVEXControls.cyvevexListView()
		Me.btnNext = New System.Windows.Forms.Button()
		Me.btnBack = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.picReload = New System.Windows.Forms.PictureBox()
		Me.chkSkipHeader = New System.Windows.Forms.CheckBox()
		Me.cboMappings = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.btnSaveMapping = New System.Windows.Forms.Button()
		Me.btnDeleteMapping = New System.Windows.Forms.Button()
		Me.btnUpdateMapping = New System.Windows.Forms.Button()
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		CType(Me.picReload, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(22, 41)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(58, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "File Type"
		'
		'cboFormat
		'
		Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFormat.FormattingEnabled = True
		Me.cboFormat.Location = New System.Drawing.Point(12, 60)
		Me.cboFormat.Name = "cboFormat"
		Me.cboFormat.Size = New System.Drawing.Size(216, 25)
		Me.cboFormat.TabIndex = 1
		'
		'lstImportFields
		'
		Me.lstImportFields.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lstImportFields.FormattingEnabled = True
		Me.lstImportFields.ItemHeight = 17
		Me.lstImportFields.Location = New System.Drawing.Point(0, 0)
		Me.lstImportFields.Name = "lstImportFields"
		Me.lstImportFields.Size = New System.Drawing.Size(227, 358)
		Me.lstImportFields.TabIndex = 3
		'
		'btnFirstRecord
		'
		Me.btnFirstRecord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnFirstRecord.Location = New System.Drawing.Point(14, 487)
		Me.btnFirstRecord.Name = "btnFirstRecord"
		Me.btnFirstRecord.Size = New System.Drawing.Size(129, 27)
		Me.btnFirstRecord.TabIndex = 4
		Me.btnFirstRecord.Text = "First Record"
		Me.btnFirstRecord.UseVisualStyleBackColor = True
		'
		'btnNextRecord
		'
		Me.btnNextRecord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnNextRecord.Location = New System.Drawing.Point(149, 487)
		Me.btnNextRecord.Name = "btnNextRecord"
		Me.btnNextRecord.Size = New System.Drawing.Size(55, 27)
		Me.btnNextRecord.TabIndex = 5
		Me.btnNextRecord.Text = ">>"
		Me.btnNextRecord.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(210, 492)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(302, 17)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Use these buttons to show the records in your file."
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(547, 2)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(88, 34)
		Me.btnCancel.TabIndex = 9
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SplitContainer1.Location = New System.Drawing.Point(10, 115)
		Me.SplitContainer1.Name = "SplitContainer1"
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.rblvwFileRecord)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.lstImportFields)
		Me.SplitContainer1.Size = New System.Drawing.Size(617, 358)
		Me.SplitContainer1.SplitterDistance = 376
		Me.SplitContainer1.SplitterWidth = 14
		Me.SplitContainer1.TabIndex = 10
		'
		'rblvwFileRecord
		'
		Me.rblvwFileRecord.Dock = System.Windows.Forms.DockStyle.Fill
		Me.rblvwFileRecord.FullRowSelect = True
		Me.rblvwFileRecord.HideSelection = False
		Me.rblvwFileRecord.Location = New System.Drawing.Point(0, 0)
		Me.rblvwFileRecord.MultiSelect = False
		Me.rblvwFileRecord.Name = "rblvwFileRecord"
		Me.rblvwFileRecord.Size = New System.Drawing.Size(376, 358)
		Me.rblvwFileRecord.SortingEnabled = True
		Me.rblvwFileRecord.TabIndex = 7
		Me.rblvwFileRecord.UseCompatibleStateImageBehavior = False
		Me.rblvwFileRecord.View = System.Windows.Forms.View.Details
		'
		'btnNext
		'
		Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnNext.Location = New System.Drawing.Point(453, 2)
		Me.btnNext.Name = "btnNext"
		Me.btnNext.Size = New System.Drawing.Size(88, 34)
		Me.btnNext.TabIndex = 8
		Me.btnNext.Text = "Next >>"
		Me.ToolTip1.SetToolTip(Me.btnNext, "Preview the contact data.")
		Me.btnNext.UseVisualStyleBackColor = True
		'
		'btnBack
		'
		Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnBack.Location = New System.Drawing.Point(359, 2)
		Me.btnBack.Name = "btnBack"
		Me.btnBack.Size = New System.Drawing.Size(88, 34)
		Me.btnBack.TabIndex = 11
		Me.btnBack.Text = "<< Back"
		Me.ToolTip1.SetToolTip(Me.btnBack, "Go back to the previous step.")
		Me.btnBack.UseVisualStyleBackColor = True
		'
		'picReload
		'
		Me.picReload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.picReload.Image = Global.My.Resources.Resources.s_refresh
		Me.picReload.Location = New System.Drawing.Point(234, 58)
		Me.picReload.Name = "picReload"
		Me.picReload.Size = New System.Drawing.Size(28, 28)
		Me.picReload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.picReload.TabIndex = 18
		Me.picReload.TabStop = False
		Me.ToolTip1.SetToolTip(Me.picReload, "Reload the file")
		'
		'chkSkipHeader
		'
		Me.chkSkipHeader.AutoSize = True
		Me.chkSkipHeader.Location = New System.Drawing.Point(25, 90)
		Me.chkSkipHeader.Name = "chkSkipHeader"
		Me.chkSkipHeader.Size = New System.Drawing.Size(258, 21)
		Me.chkSkipHeader.TabIndex = 12
		Me.chkSkipHeader.Text = "Do not import the first record in the file"
		Me.chkSkipHeader.UseVisualStyleBackColor = True
		'
		'cboMappings
		'
		Me.cboMappings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMappings.FormattingEnabled = True
		Me.cboMappings.Location = New System.Drawing.Point(400, 60)
		Me.cboMappings.Name = "cboMappings"
		Me.cboMappings.Size = New System.Drawing.Size(218, 25)
		Me.cboMappings.TabIndex = 13
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(406, 41)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(137, 17)
		Me.Label3.TabIndex = 14
		Me.Label3.Text = "Saved Field Mappings"
		'
		'btnSaveMapping
		'
		Me.btnSaveMapping.Location = New System.Drawing.Point(409, 86)
		Me.btnSaveMapping.Name = "btnSaveMapping"
		Me.btnSaveMapping.Size = New System.Drawing.Size(65, 27)
		Me.btnSaveMapping.TabIndex = 15
		Me.btnSaveMapping.Text = "Save"
		Me.btnSaveMapping.UseVisualStyleBackColor = True
		'
		'btnDeleteMapping
		'
		Me.btnDeleteMapping.Location = New System.Drawing.Point(543, 86)
		Me.btnDeleteMapping.Name = "btnDeleteMapping"
		Me.btnDeleteMapping.Size = New System.Drawing.Size(65, 27)
		Me.btnDeleteMapping.TabIndex = 16
		Me.btnDeleteMapping.Text = "Delete"
		Me.btnDeleteMapping.UseVisualStyleBackColor = True
		'
		'btnUpdateMapping
		'
		Me.btnUpdateMapping.Location = New System.Drawing.Point(476, 86)
		Me.btnUpdateMapping.Name = "btnUpdateMapping"
		Me.btnUpdateMapping.Size = New System.Drawing.Size(65, 27)
		Me.btnUpdateMapping.TabIndex = 17
		Me.btnUpdateMapping.Text = "Update"
		Me.btnUpdateMapping.UseVisualStyleBackColor = True
		'
		'ImportFieldsForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(637, 524)
		Me.Controls.Add(Me.picReload)
		Me.Controls.Add(Me.btnUpdateMapping)
		Me.Controls.Add(Me.btnDeleteMapping)
		Me.Controls.Add(Me.btnSaveMapping)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.cboMappings)
		Me.Controls.Add(Me.chkSkipHeader)
		Me.Controls.Add(Me.btnBack)
		Me.Controls.Add(Me.SplitContainer1)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnNext)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnNextRecord)
		Me.Controls.Add(Me.btnFirstRecord)
		Me.Controls.Add(Me.cboFormat)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(636, 400)
		Me.Name = "ImportFieldsForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Import Fields"
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.ResumeLayout(False)
		CType(Me.picReload, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Private WithEvents Label1 As Label
	Private WithEvents cboFormat As ComboBox
	Private WithEvents lstImportFields As ListBox
	Private WithEvents btnFirstRecord As Button
	Private WithEvents btnNextRecord As Button
	Private WithEvents Label2 As Label
	Private WithEvents rblvwFileRecord As CYVEVEXControls.cyvevexListView
	Private WithEvents btnCancel As Button
	Private WithEvents SplitContainer1 As SplitContainer
	Private WithEvents btnNext As Button
	Private WithEvents ToolTip1 As ToolTip
	Private WithEvents btnBack As Button
	Private WithEvents chkSkipHeader As CheckBox
	Private WithEvents cboMappings As ComboBox
	Private WithEvents Label3 As Label
	Private WithEvents btnSaveMapping As Button
	Private WithEvents btnDeleteMapping As Button
	Private WithEvents btnUpdateMapping As Button
	Private WithEvents picReload As PictureBox
End Class
End Namespace
