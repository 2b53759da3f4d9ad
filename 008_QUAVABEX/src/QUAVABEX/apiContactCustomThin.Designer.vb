Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactCustomThin

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPanels = New System.Windows.Forms.Label()
        Me.cboPanels = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblPanels, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboPanels, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VScrollBar1, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(297, 100)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'lblPanels
        '
        Me.lblPanels.AutoSize = True
        Me.lblPanels.BackColor = System.Drawing.Color.Transparent
        Me.lblPanels.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanels.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPanels.Location = New System.Drawing.Point(3, 4)
        Me.lblPanels.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblPanels.Name = "lblPanels"
        Me.lblPanels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanels.Size = New System.Drawing.Size(45, 17)
        Me.lblPanels.TabIndex = 4
        Me.lblPanels.Text = "Panels"
        '
        'cboPanels
        '
        Me.cboPanels.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboPanels, 2)
        Me.cboPanels.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPanels.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboPanels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPanels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPanels.Location = New System.Drawing.Point(54, 3)
        Me.cboPanels.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.cboPanels.Name = "cboPanels"
        Me.cboPanels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPanels.Size = New System.Drawing.Size(243, 25)
        Me.cboPanels.TabIndex = 0
        Me.cboPanels.TabStop = False
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 34)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(275, 63)
        Me.Panel1.TabIndex = 5
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VScrollBar1.Location = New System.Drawing.Point(275, 31)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(22, 69)
        Me.VScrollBar1.TabIndex = 6
        '
        'apiContactCustomThin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "apiContactCustomThin"
        Me.Size = New System.Drawing.Size(297, 100)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents lblPanels As Label
    Private WithEvents cboPanels As ComboBox
    Private WithEvents Panel1 As Panel
    Private WithEvents VScrollBar1 As VScrollBar
End Class
End Namespace
