Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCatNet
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdDeleteCat = New System.Windows.Forms.Button
        Me.cmdNewSubCat = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdProperties = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.tvCat = New System.Windows.Forms.TreeView
        Me.SuspendLayout()
        '
        'cmdDeleteCat
        '
        Me.cmdDeleteCat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteCat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteCat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteCat.Location = New System.Drawing.Point(328, 248)
        Me.cmdDeleteCat.Name = "cmdDeleteCat"
        Me.cmdDeleteCat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteCat.Size = New System.Drawing.Size(233, 33)
        Me.cmdDeleteCat.TabIndex = 5
        Me.cmdDeleteCat.TabStop = False
        Me.cmdDeleteCat.Text = "&Delete Category"
        Me.cmdDeleteCat.UseVisualStyleBackColor = True
        '
        'cmdNewSubCat
        '
        Me.cmdNewSubCat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewSubCat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewSubCat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewSubCat.Location = New System.Drawing.Point(328, 104)
        Me.cmdNewSubCat.Name = "cmdNewSubCat"
        Me.cmdNewSubCat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewSubCat.Size = New System.Drawing.Size(233, 33)
        Me.cmdNewSubCat.TabIndex = 3
        Me.cmdNewSubCat.TabStop = False
        Me.cmdNewSubCat.Text = "Create a New Empty &Subcategory"
        Me.cmdNewSubCat.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(480, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Exit"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(328, 72)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(233, 33)
        Me.cmdNew.TabIndex = 2
        Me.cmdNew.TabStop = False
        Me.cmdNew.Text = "Create a &New Empty Top Level Cat."
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdProperties
        '
        Me.cmdProperties.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProperties.Location = New System.Drawing.Point(328, 160)
        Me.cmdProperties.Name = "cmdProperties"
        Me.cmdProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProperties.Size = New System.Drawing.Size(233, 33)
        Me.cmdProperties.TabIndex = 4
        Me.cmdProperties.TabStop = False
        Me.cmdProperties.Text = "Modify Category &Properties"
        Me.cmdProperties.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.AutoSize = True
        Me.lblInstructions.BackColor = System.Drawing.Color.Transparent
        Me.lblInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInstructions.Location = New System.Drawing.Point(5, 9)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstructions.Size = New System.Drawing.Size(429, 34)
        Me.lblInstructions.TabIndex = 1
        Me.lblInstructions.Text = "Use this feature to modify the categories in the phone book.  These are " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "not the same categ" & _
            "ories that appear in the calendar."
        '
        'tvCat
        '
        Me.tvCat.Location = New System.Drawing.Point(12, 57)
        Me.tvCat.Name = "tvCat"
        Me.tvCat.Size = New System.Drawing.Size(301, 344)
        Me.tvCat.TabIndex = 7
        '
        'frmCatNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(570, 408)
        Me.Controls.Add(Me.tvCat)
        Me.Controls.Add(Me.cmdDeleteCat)
        Me.Controls.Add(Me.cmdNewSubCat)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdProperties)
        Me.Controls.Add(Me.lblInstructions)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(185, 63)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCatNet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modify Categories"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cmdDeleteCat As System.Windows.Forms.Button
    Private WithEvents cmdNewSubCat As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdNew As System.Windows.Forms.Button
    Private WithEvents cmdProperties As System.Windows.Forms.Button
    Private WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents tvCat As System.Windows.Forms.TreeView
#End Region 
End Class
End Namespace
