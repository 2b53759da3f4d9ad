Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrefGeneralNet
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
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.txtCSZFormat = New System.Windows.Forms.TextBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.chkUseTitle = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.chkPromptOnCloseForm = New System.Windows.Forms.CheckBox
        Me.chkPromptOnFileExit = New System.Windows.Forms.CheckBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.optDateFormatIsDMY1 = New System.Windows.Forms.RadioButton
        Me.optDateFormatIsDMY0 = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.optEditOnDblClick1 = New System.Windows.Forms.RadioButton
        Me.optEditOnDblClick0 = New System.Windows.Forms.RadioButton
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtCSZFormat)
        Me.Frame4.Controls.Add(Me.txtCountry)
        Me.Frame4.Controls.Add(Me.chkUseTitle)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 71)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(433, 113)
        Me.Frame4.TabIndex = 3
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Contact Data Formatting"
        '
        'txtCSZFormat
        '
        Me.txtCSZFormat.AcceptsReturn = True
        Me.txtCSZFormat.BackColor = System.Drawing.SystemColors.Window
        Me.txtCSZFormat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCSZFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCSZFormat.Location = New System.Drawing.Point(16, 42)
        Me.txtCSZFormat.MaxLength = 0
        Me.txtCSZFormat.Name = "txtCSZFormat"
        Me.txtCSZFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCSZFormat.Size = New System.Drawing.Size(193, 25)
        Me.txtCSZFormat.TabIndex = 5
        '
        'txtCountry
        '
        Me.txtCountry.AcceptsReturn = True
        Me.txtCountry.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountry.Location = New System.Drawing.Point(224, 42)
        Me.txtCountry.MaxLength = 0
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCountry.Size = New System.Drawing.Size(193, 25)
        Me.txtCountry.TabIndex = 7
        '
        'chkUseTitle
        '
        Me.chkUseTitle.AutoSize = True
        Me.chkUseTitle.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseTitle.Location = New System.Drawing.Point(16, 78)
        Me.chkUseTitle.Name = "chkUseTitle"
        Me.chkUseTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseTitle.Size = New System.Drawing.Size(324, 21)
        Me.chkUseTitle.TabIndex = 8
        Me.chkUseTitle.Text = "Name: Check to INCLUDE the &Title when Post exists"
        Me.chkUseTitle.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(16, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(79, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = " CS&Z Format"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(224, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(130, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = " Local &Country Name"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkPromptOnCloseForm)
        Me.Frame3.Controls.Add(Me.chkPromptOnFileExit)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 256)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(433, 105)
        Me.Frame3.TabIndex = 12
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Miscellaneous Options"
        '
        'chkPromptOnCloseForm
        '
        Me.chkPromptOnCloseForm.AutoSize = True
        Me.chkPromptOnCloseForm.BackColor = System.Drawing.SystemColors.Control
        Me.chkPromptOnCloseForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPromptOnCloseForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPromptOnCloseForm.Location = New System.Drawing.Point(16, 64)
        Me.chkPromptOnCloseForm.Name = "chkPromptOnCloseForm"
        Me.chkPromptOnCloseForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPromptOnCloseForm.Size = New System.Drawing.Size(372, 21)
        Me.chkPromptOnCloseForm.TabIndex = 14
        Me.chkPromptOnCloseForm.Text = "Prompt with 'Are you sure?' when E&xiting with the 'X' button"
        Me.chkPromptOnCloseForm.UseVisualStyleBackColor = True
        '
        'chkPromptOnFileExit
        '
        Me.chkPromptOnFileExit.AutoSize = True
        Me.chkPromptOnFileExit.BackColor = System.Drawing.SystemColors.Control
        Me.chkPromptOnFileExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPromptOnFileExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPromptOnFileExit.Location = New System.Drawing.Point(16, 32)
        Me.chkPromptOnFileExit.Name = "chkPromptOnFileExit"
        Me.chkPromptOnFileExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPromptOnFileExit.Size = New System.Drawing.Size(376, 21)
        Me.chkPromptOnFileExit.TabIndex = 13
        Me.chkPromptOnFileExit.Text = "Prompt with 'Are you sure?' when &Exiting from the File menu"
        Me.chkPromptOnFileExit.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optDateFormatIsDMY1)
        Me.Frame2.Controls.Add(Me.optDateFormatIsDMY0)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 192)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(433, 57)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Display and Input &Dates as"
        '
        'optDateFormatIsDMY1
        '
        Me.optDateFormatIsDMY1.AutoSize = True
        Me.optDateFormatIsDMY1.BackColor = System.Drawing.SystemColors.Control
        Me.optDateFormatIsDMY1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDateFormatIsDMY1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDateFormatIsDMY1.Location = New System.Drawing.Point(224, 23)
        Me.optDateFormatIsDMY1.Name = "optDateFormatIsDMY1"
        Me.optDateFormatIsDMY1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDateFormatIsDMY1.Size = New System.Drawing.Size(121, 21)
        Me.optDateFormatIsDMY1.TabIndex = 11
        Me.optDateFormatIsDMY1.TabStop = True
        Me.optDateFormatIsDMY1.Text = "Day/Month/Year"
        Me.optDateFormatIsDMY1.UseVisualStyleBackColor = True
        '
        'optDateFormatIsDMY0
        '
        Me.optDateFormatIsDMY0.AutoSize = True
        Me.optDateFormatIsDMY0.BackColor = System.Drawing.SystemColors.Control
        Me.optDateFormatIsDMY0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDateFormatIsDMY0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDateFormatIsDMY0.Location = New System.Drawing.Point(24, 24)
        Me.optDateFormatIsDMY0.Name = "optDateFormatIsDMY0"
        Me.optDateFormatIsDMY0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDateFormatIsDMY0.Size = New System.Drawing.Size(121, 21)
        Me.optDateFormatIsDMY0.TabIndex = 10
        Me.optDateFormatIsDMY0.TabStop = True
        Me.optDateFormatIsDMY0.Text = "Month/Day/Year"
        Me.optDateFormatIsDMY0.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optEditOnDblClick1)
        Me.Frame1.Controls.Add(Me.optEditOnDblClick0)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(433, 57)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Double clicking on Search &Result brings up the"
        '
        'optEditOnDblClick1
        '
        Me.optEditOnDblClick1.AutoSize = True
        Me.optEditOnDblClick1.BackColor = System.Drawing.SystemColors.Control
        Me.optEditOnDblClick1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEditOnDblClick1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEditOnDblClick1.Location = New System.Drawing.Point(224, 24)
        Me.optEditOnDblClick1.Name = "optEditOnDblClick1"
        Me.optEditOnDblClick1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEditOnDblClick1.Size = New System.Drawing.Size(91, 21)
        Me.optEditOnDblClick1.TabIndex = 2
        Me.optEditOnDblClick1.TabStop = True
        Me.optEditOnDblClick1.Text = "Edit Screen"
        Me.optEditOnDblClick1.UseVisualStyleBackColor = True
        '
        'optEditOnDblClick0
        '
        Me.optEditOnDblClick0.AutoSize = True
        Me.optEditOnDblClick0.BackColor = System.Drawing.SystemColors.Control
        Me.optEditOnDblClick0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEditOnDblClick0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEditOnDblClick0.Location = New System.Drawing.Point(24, 24)
        Me.optEditOnDblClick0.Name = "optEditOnDblClick0"
        Me.optEditOnDblClick0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEditOnDblClick0.Size = New System.Drawing.Size(109, 21)
        Me.optEditOnDblClick0.TabIndex = 1
        Me.optEditOnDblClick0.TabStop = True
        Me.optEditOnDblClick0.Text = "Review Screen"
        Me.optEditOnDblClick0.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(456, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(89, 33)
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(456, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmPrefGeneralNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(554, 374)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(95, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrefGeneralNet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "General Preferences"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtCSZFormat As TextBox
    Private WithEvents txtCountry As TextBox
    Private WithEvents chkUseTitle As CheckBox
    Private WithEvents Label3 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Frame4 As GroupBox
    Private WithEvents chkPromptOnCloseForm As CheckBox
    Private WithEvents chkPromptOnFileExit As CheckBox
    Private WithEvents Frame3 As GroupBox
    Private WithEvents optDateFormatIsDMY1 As RadioButton
    Private WithEvents optDateFormatIsDMY0 As RadioButton
    Private WithEvents Frame2 As GroupBox
    Private WithEvents optEditOnDblClick1 As RadioButton
    Private WithEvents optEditOnDblClick0 As RadioButton
    Private WithEvents Frame1 As GroupBox
    Private WithEvents cmdSave As Button
    Private WithEvents cmdCancel As Button
End Class
End Namespace
