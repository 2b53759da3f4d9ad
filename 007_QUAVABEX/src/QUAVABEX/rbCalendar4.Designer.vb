Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class rbCalendar4
    Inherits rbControlBase

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lstYear = New System.Windows.Forms.ListBox()
        Me.cmdMonthNext = New System.Windows.Forms.Label()
        Me.cmdMonthBack = New System.Windows.Forms.Label()
        Me.cmdDrop = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lstYear
        '
        Me.lstYear.BackColor = System.Drawing.SystemColors.Window
        Me.lstYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstYear.ColumnWidth = 37
        Me.lstYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstYear.ItemHeight = 17
        Me.lstYear.Location = New System.Drawing.Point(8, 96)
        Me.lstYear.MultiColumn = True
        Me.lstYear.Name = "lstYear"
        Me.lstYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstYear.Size = New System.Drawing.Size(145, 53)
        Me.lstYear.TabIndex = 1
        Me.lstYear.Visible = False
        '
        'cmdMonthNext
        '
        Me.cmdMonthNext.AutoSize = True
        Me.cmdMonthNext.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdMonthNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMonthNext.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonthNext.Location = New System.Drawing.Point(40, 8)
        Me.cmdMonthNext.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonthNext.Name = "cmdMonthNext"
        Me.cmdMonthNext.Size = New System.Drawing.Size(22, 19)
        Me.cmdMonthNext.TabIndex = 2
        Me.cmdMonthNext.Text = "🡆"
        Me.cmdMonthNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdMonthNext.Visible = False
        '
        'cmdMonthBack
        '
        Me.cmdMonthBack.AutoSize = True
        Me.cmdMonthBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdMonthBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMonthBack.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonthBack.Location = New System.Drawing.Point(0, 8)
        Me.cmdMonthBack.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonthBack.Name = "cmdMonthBack"
        Me.cmdMonthBack.Size = New System.Drawing.Size(22, 19)
        Me.cmdMonthBack.TabIndex = 3
        Me.cmdMonthBack.Text = "🡄"
        Me.cmdMonthBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdMonthBack.Visible = False
        '
        'cmdDrop
        '
        Me.cmdDrop.AutoSize = True
        Me.cmdDrop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDrop.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDrop.Location = New System.Drawing.Point(88, 48)
        Me.cmdDrop.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdDrop.Name = "cmdDrop"
        Me.cmdDrop.Size = New System.Drawing.Size(20, 17)
        Me.cmdDrop.TabIndex = 4
        Me.cmdDrop.Text = "🡇"
        Me.cmdDrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdDrop.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.AutoSize = True
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(136, 32)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(21, 17)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "⨉"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdClose.Visible = False
        '
        'rbCalendar4
        '
        Me.AllowDrop = True
        Me.Controls.Add(Me.lstYear)
        Me.Controls.Add(Me.cmdMonthNext)
        Me.Controls.Add(Me.cmdMonthBack)
        Me.Controls.Add(Me.cmdDrop)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "rbCalendar4"
        Me.Size = New System.Drawing.Size(192, 195)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lstYear As System.Windows.Forms.ListBox
    Private WithEvents cmdMonthNext As Label
    Private WithEvents cmdMonthBack As Label
    Private WithEvents cmdDrop As Label
    Private WithEvents cmdClose As Label
End Class
End Namespace
