Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbAdvancedSearch
    Inherits rbControlBase

    'Component overrides dispose to clean up the component list.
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

    'Required by the component designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.    
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optCats2 = New System.Windows.Forms.RadioButton()
        Me.cmdClose = New rbDropArrow()
        Me.optCats0 = New System.Windows.Forms.RadioButton()
        Me.optCats1 = New System.Windows.Forms.RadioButton()
        Me.chkMultiCats = New System.Windows.Forms.CheckBox()
        Me.chkOrSearching = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'optCats2
        '
        Me.optCats2.AutoSize = True
        Me.optCats2.BackColor = System.Drawing.SystemColors.Control
        Me.optCats2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCats2.Enabled = False
        Me.optCats2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCats2.Location = New System.Drawing.Point(35, 194)
        Me.optCats2.Name = "optCats2"
        Me.optCats2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCats2.Size = New System.Drawing.Size(153, 21)
        Me.optCats2.TabIndex = 8
        Me.optCats2.TabStop = True
        Me.optCats2.Text = "NO selected category"
        Me.optCats2.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.ArrowDirection = rbDropArrow.rbArrowDirection.rbArrowDirection_Close
        Me.cmdClose.BorderIsThin = True
        Me.cmdClose.IsDown = False
        Me.cmdClose.Location = New System.Drawing.Point(248, 0)
        Me.cmdClose.MaxArrowWidth = 0
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(15, 15)
        Me.cmdClose.TabIndex = 9
        '
        'optCats0
        '
        Me.optCats0.AutoSize = True
        Me.optCats0.BackColor = System.Drawing.SystemColors.Control
        Me.optCats0.Checked = True
        Me.optCats0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCats0.Enabled = False
        Me.optCats0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCats0.Location = New System.Drawing.Point(35, 146)
        Me.optCats0.Name = "optCats0"
        Me.optCats0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCats0.Size = New System.Drawing.Size(202, 21)
        Me.optCats0.TabIndex = 7
        Me.optCats0.TabStop = True
        Me.optCats0.Text = "At least one selected category"
        Me.optCats0.UseVisualStyleBackColor = True
        '
        'optCats1
        '
        Me.optCats1.AutoSize = True
        Me.optCats1.BackColor = System.Drawing.SystemColors.Control
        Me.optCats1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCats1.Enabled = False
        Me.optCats1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCats1.Location = New System.Drawing.Point(35, 170)
        Me.optCats1.Name = "optCats1"
        Me.optCats1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCats1.Size = New System.Drawing.Size(163, 21)
        Me.optCats1.TabIndex = 5
        Me.optCats1.TabStop = True
        Me.optCats1.Text = "ALL selected categories"
        Me.optCats1.UseVisualStyleBackColor = True
        '
        'chkMultiCats
        '
        Me.chkMultiCats.AutoSize = True
        Me.chkMultiCats.BackColor = System.Drawing.SystemColors.Control
        Me.chkMultiCats.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMultiCats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMultiCats.Location = New System.Drawing.Point(16, 108)
        Me.chkMultiCats.Name = "chkMultiCats"
        Me.chkMultiCats.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMultiCats.Size = New System.Drawing.Size(224, 21)
        Me.chkMultiCats.TabIndex = 4
        Me.chkMultiCats.Text = "Enable Multi-Select on Categories"
        Me.chkMultiCats.UseVisualStyleBackColor = True
        '
        'chkOrSearching
        '
        Me.chkOrSearching.AutoSize = True
        Me.chkOrSearching.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrSearching.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOrSearching.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrSearching.Location = New System.Drawing.Point(16, 28)
        Me.chkOrSearching.Name = "chkOrSearching"
        Me.chkOrSearching.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOrSearching.Size = New System.Drawing.Size(244, 21)
        Me.chkOrSearching.TabIndex = 1
        Me.chkOrSearching.Text = "Enable 'OR' searching with semicolon"
        Me.chkOrSearching.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(185, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "where each contact must be in"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(212, 51)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "For example, to find all contacts in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CA or NY, you would e" & _
            "nter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         CA;NY"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(193, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "More Advanced Search Options"
        '
        'rbAdvancedSearch
        '
        Me.Controls.Add(Me.optCats2)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.optCats0)
        Me.Controls.Add(Me.optCats1)
        Me.Controls.Add(Me.chkMultiCats)
        Me.Controls.Add(Me.chkOrSearching)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "rbAdvancedSearch"
        Me.Size = New System.Drawing.Size(320, 240)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents optCats2 As System.Windows.Forms.RadioButton
    Private WithEvents cmdClose As rbDropArrow
    Private WithEvents optCats0 As System.Windows.Forms.RadioButton
    Private WithEvents optCats1 As System.Windows.Forms.RadioButton
    Private WithEvents chkMultiCats As System.Windows.Forms.CheckBox
    Private WithEvents chkOrSearching As System.Windows.Forms.CheckBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
