Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportPreviewForm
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.rblvwRecords = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.rblvwFields = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 88)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.rblvwRecords)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.rblvwFields)
        Me.SplitContainer1.Size = New System.Drawing.Size(596, 412)
        Me.SplitContainer1.SplitterDistance = 290
        Me.SplitContainer1.SplitterWidth = 16
        Me.SplitContainer1.TabIndex = 0
        '
        'rblvwRecords
        '
        Me.rblvwRecords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rblvwRecords.FullRowSelect = True
        Me.rblvwRecords.HideSelection = False
        Me.rblvwRecords.Location = New System.Drawing.Point(0, 0)
        Me.rblvwRecords.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rblvwRecords.Name = "rblvwRecords"
        Me.rblvwRecords.Size = New System.Drawing.Size(290, 412)
        Me.rblvwRecords.SortingEnabled = False
        Me.rblvwRecords.TabIndex = 0
        Me.rblvwRecords.UseCompatibleStateImageBehavior = False
        Me.rblvwRecords.View = System.Windows.Forms.View.Details
        '
        'rblvwFields
        '
        Me.rblvwFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rblvwFields.FullRowSelect = True
        Me.rblvwFields.HideSelection = False
        Me.rblvwFields.Location = New System.Drawing.Point(0, 0)
        Me.rblvwFields.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rblvwFields.Name = "rblvwFields"
        Me.rblvwFields.Size = New System.Drawing.Size(290, 412)
        Me.rblvwFields.SortingEnabled = False
        Me.rblvwFields.TabIndex = 0
        Me.rblvwFields.UseCompatibleStateImageBehavior = False
        Me.rblvwFields.View = System.Windows.Forms.View.Details
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(342, 2)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(88, 34)
        Me.btnBack.TabIndex = 14
        Me.btnBack.Text = "<< Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Go back to the previous step.")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(530, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 34)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(436, 2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 34)
        Me.btnNext.TabIndex = 12
        Me.btnNext.Text = "Next >>"
        Me.ToolTip1.SetToolTip(Me.btnNext, "Show additional import options.")
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Location = New System.Drawing.Point(18, 64)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(98, 17)
        Me.lblTotal.TabIndex = 15
        Me.lblTotal.Text = "Total to Import:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(315, 44)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Review the contacts and make sure the data is importing to the correct fields."
        '
        'ImportPreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(620, 504)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(636, 400)
        Me.Name = "ImportPreviewForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Preview"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents rblvwRecords As QUAVABEX.CYVEVEXControls.cyvevexListView
    Private WithEvents rblvwFields As QUAVABEX.CYVEVEXControls.cyvevexListView
    Private WithEvents btnBack As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents lblTotal As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
