Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Drawing.ToolboxBitmap(GetType(rbComboBoxThin), "rbComboBoxThin.ToolboxBitmap")> _
Partial Class rbComboBoxThin
    Inherits rbControlBase

    'UserControl overrides dispose to clean up the component list.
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
        Me.rbArrow = New QUAVABEX.rbDropArrow()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'rbArrow
        '
        Me.rbArrow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbArrow.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.rbArrow.BorderIsThin = True
        Me.rbArrow.IsDown = False
        Me.rbArrow.Location = New System.Drawing.Point(158, 1)
        Me.rbArrow.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.rbArrow.MaxArrowWidth = 0
        Me.rbArrow.Name = "rbArrow"
        Me.rbArrow.Size = New System.Drawing.Size(15, 17)
        Me.rbArrow.TabIndex = 1
        Me.rbArrow.TabStop = False
        '
        'Text1
        '
        Me.Text1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(4, 1)
        Me.Text1.Margin = New System.Windows.Forms.Padding(0, 0, 2, 1)
        Me.Text1.MaxLength = 255
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(150, 18)
        Me.Text1.TabIndex = 0
        '
        'rbComboBoxThin
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.rbArrow)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "rbComboBoxThin"
        Me.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Size = New System.Drawing.Size(176, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents rbArrow As rbDropArrow
    Private WithEvents Text1 As TextBox
End Class
End Namespace
