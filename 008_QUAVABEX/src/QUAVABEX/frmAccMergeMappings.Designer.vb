Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccMergeMappings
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
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdNumber = New System.Windows.Forms.Button()
        Me.lstMapping = New System.Windows.Forms.ListBox()
        Me.cmdChange = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lstFields = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NLab = New System.Windows.Forms.Label()
        Me.lblMap = New System.Windows.Forms.Label()
        Me.lblField = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(3, 111)
        Me.cmdCopy.Margin = New System.Windows.Forms.Padding(3, 33, 3, 3)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(81, 52)
        Me.cmdCopy.TabIndex = 11
        Me.cmdCopy.Text = "&Copy to Clipboard"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'cmdNumber
        '
        Me.cmdNumber.AutoSize = True
        Me.cmdNumber.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNumber.Location = New System.Drawing.Point(261, 424)
        Me.cmdNumber.Name = "cmdNumber"
        Me.cmdNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNumber.Size = New System.Drawing.Size(88, 52)
        Me.cmdNumber.TabIndex = 1
        Me.cmdNumber.Text = "Set &Number"
        Me.cmdNumber.UseVisualStyleBackColor = True
        '
        'lstMapping
        '
        Me.lstMapping.BackColor = System.Drawing.SystemColors.Window
        Me.lstMapping.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstMapping.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMapping.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMapping.ItemHeight = 17
        Me.lstMapping.Location = New System.Drawing.Point(355, 94)
        Me.lstMapping.Name = "lstMapping"
        Me.lstMapping.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstMapping.Size = New System.Drawing.Size(252, 324)
        Me.lstMapping.TabIndex = 2
        '
        'cmdChange
        '
        Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChange.Location = New System.Drawing.Point(261, 124)
        Me.cmdChange.Margin = New System.Windows.Forms.Padding(3, 33, 3, 3)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChange.Size = New System.Drawing.Size(88, 52)
        Me.cmdChange.TabIndex = 3
        Me.cmdChange.TabStop = False
        Me.cmdChange.Text = "M&ap >>"
        Me.cmdChange.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(3, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(3, 42)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lstFields
        '
        Me.lstFields.BackColor = System.Drawing.SystemColors.Window
        Me.lstFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFields.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFields.ItemHeight = 17
        Me.lstFields.Location = New System.Drawing.Point(3, 94)
        Me.lstFields.Name = "lstFields"
        Me.lstFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TableLayoutPanel1.SetRowSpan(Me.lstFields, 2)
        Me.lstFields.Size = New System.Drawing.Size(252, 384)
        Me.lstFields.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(8, 8, 3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(353, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Map the Custom Fields for mail merges to the Phone Book."
        '
        'NLab
        '
        Me.NLab.AutoSize = True
        Me.NLab.BackColor = System.Drawing.Color.Transparent
        Me.NLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.NLab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NLab.Location = New System.Drawing.Point(355, 424)
        Me.NLab.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.NLab.Name = "NLab"
        Me.NLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NLab.Size = New System.Drawing.Size(252, 51)
        Me.NLab.TabIndex = 6
        Me.NLab.Text = "Use 'Set Number' to increase or decrease the number of custom field mappings you " & _
    "want to use in the list above."
        '
        'lblMap
        '
        Me.lblMap.AutoSize = True
        Me.lblMap.BackColor = System.Drawing.Color.Transparent
        Me.lblMap.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMap.Location = New System.Drawing.Point(360, 74)
        Me.lblMap.Margin = New System.Windows.Forms.Padding(8, 8, 3, 0)
        Me.lblMap.Name = "lblMap"
        Me.lblMap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMap.Size = New System.Drawing.Size(189, 17)
        Me.lblMap.TabIndex = 7
        Me.lblMap.Text = "Custom Merge Field Mappings"
        '
        'lblField
        '
        Me.lblField.AutoSize = True
        Me.lblField.BackColor = System.Drawing.Color.Transparent
        Me.lblField.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblField.Location = New System.Drawing.Point(8, 74)
        Me.lblField.Margin = New System.Windows.Forms.Padding(8, 8, 3, 0)
        Me.lblField.Name = "lblField"
        Me.lblField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField.Size = New System.Drawing.Size(97, 17)
        Me.lblField.TabIndex = 8
        Me.lblField.Text = "Available &Fields"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lstMapping, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lstFields, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdChange, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMap, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.NLab, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdNumber, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(704, 481)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdOK)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdCopy)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(613, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel1, 4)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(88, 291)
        Me.FlowLayoutPanel1.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 3)
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 8, 3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(253, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Accelerator Menu Add-In Custom Fields"
        '
        'frmAccMergeMappings
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(704, 481)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(45, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(720, 520)
        Me.Name = "frmAccMergeMappings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accelerator Menu Add-In Custom Fields"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdCopy As System.Windows.Forms.Button
    Private WithEvents cmdNumber As System.Windows.Forms.Button
    Private WithEvents lstMapping As System.Windows.Forms.ListBox
    Private WithEvents cmdChange As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents lstFields As System.Windows.Forms.ListBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents NLab As System.Windows.Forms.Label
    Private WithEvents lblMap As System.Windows.Forms.Label
    Private WithEvents lblField As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
