Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeTwoContactsForm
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(MergeTwoContactsForm))
        Me.txtContact2 = New System.Windows.Forms.TextBox()
        Me.cmdKeep2 = New System.Windows.Forms.Button()
        Me.cmdKeep1 = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtContact1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtContact2
        '
        Me.txtContact2.AcceptsReturn = True
        Me.txtContact2.BackColor = System.Drawing.SystemColors.Window
        Me.txtContact2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContact2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContact2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContact2.Location = New System.Drawing.Point(341, 36)
        Me.txtContact2.MaxLength = 0
        Me.txtContact2.Multiline = True
        Me.txtContact2.Name = "txtContact2"
        Me.txtContact2.ReadOnly = True
        Me.txtContact2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContact2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContact2.Size = New System.Drawing.Size(326, 377)
        Me.txtContact2.TabIndex = 6
        '
        'cmdKeep2
        '
        Me.cmdKeep2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeep2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKeep2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKeep2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKeep2.Location = New System.Drawing.Point(338, 0)
        Me.cmdKeep2.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdKeep2.Name = "cmdKeep2"
        Me.cmdKeep2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeep2.Size = New System.Drawing.Size(332, 33)
        Me.cmdKeep2.TabIndex = 5
        Me.cmdKeep2.Text = "Keep this Contact  (F5)"
        Me.cmdKeep2.UseVisualStyleBackColor = True
        '
        'cmdKeep1
        '
        Me.cmdKeep1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeep1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKeep1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKeep1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKeep1.Location = New System.Drawing.Point(0, 0)
        Me.cmdKeep1.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdKeep1.Name = "cmdKeep1"
        Me.cmdKeep1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeep1.Size = New System.Drawing.Size(332, 33)
        Me.cmdKeep1.TabIndex = 4
        Me.cmdKeep1.Text = "Keep this Contact  (F3)"
        Me.cmdKeep1.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(586, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'txtContact1
        '
        Me.txtContact1.AcceptsReturn = True
        Me.txtContact1.BackColor = System.Drawing.SystemColors.Window
        Me.txtContact1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContact1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtContact1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContact1.Location = New System.Drawing.Point(3, 36)
        Me.txtContact1.MaxLength = 0
        Me.txtContact1.Multiline = True
        Me.txtContact1.Name = "txtContact1"
        Me.txtContact1.ReadOnly = True
        Me.txtContact1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContact1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContact1.Size = New System.Drawing.Size(326, 377)
        Me.txtContact1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(564, 78)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdKeep1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtContact2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtContact1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdKeep2, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 90)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(670, 416)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'DupMergeContactsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(684, 511)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 480)
        Me.Name = "DupMergeContactsForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Merge Two Contacts"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtContact2 As TextBox
    Private WithEvents cmdKeep2 As Button
    Private WithEvents cmdKeep1 As Button
    Private WithEvents cmdCancel As Button
    Private WithEvents txtContact1 As TextBox
    Private WithEvents Label2 As Label
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
End Namespace
