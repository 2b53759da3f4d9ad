Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbComboBox
    Inherits System.Windows.Forms.UserControl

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
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.rbArrow = New QUAVABEX.rbDropArrow()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(160, 56)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(57, 25)
        Me.Picture1.TabIndex = 2
        Me.Picture1.TabStop = False
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(8, 8)
        Me.Text1.MaxLength = 255
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(193, 21)
        Me.Text1.TabIndex = 1
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(8, 32)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(193, 21)
        Me.Combo1.Sorted = True
        Me.Combo1.TabIndex = 0
        Me.Combo1.TabStop = False
        '
        'rbArrow
        '
        Me.rbArrow.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.rbArrow.BorderIsThin = False
        Me.rbArrow.IsDown = False
        Me.rbArrow.Location = New System.Drawing.Point(208, 8)
        Me.rbArrow.MaxArrowWidth = 0
        Me.rbArrow.Name = "rbArrow"
        Me.rbArrow.Size = New System.Drawing.Size(15, 33)
        Me.rbArrow.TabIndex = 3
        '
        'rbComboBox
        '
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.rbArrow)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Combo1)
        Me.Name = "rbComboBox"
        Me.Size = New System.Drawing.Size(287, 97)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Picture1 As System.Windows.Forms.PictureBox
    Private WithEvents rbArrow As rbDropArrow
    Private WithEvents Text1 As System.Windows.Forms.TextBox
    Private WithEvents Combo1 As System.Windows.Forms.ComboBox

End Class
End Namespace
