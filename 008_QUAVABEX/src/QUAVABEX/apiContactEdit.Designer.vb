Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactEdit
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
        Me.components = New System.ComponentModel.Container()
        Me.timerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.lblDetailLeft = New System.Windows.Forms.Label()
        Me.lblDetailRight = New System.Windows.Forms.Label()
        Me.txtOwnerDesc = New System.Windows.Forms.TextBox()
        Me.fraContactAccess = New System.Windows.Forms.GroupBox()
        Me.optContactAccess0 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess1 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess2 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess3 = New System.Windows.Forms.RadioButton()
        Me.optContactAccess4 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblOwnerDesc1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPagePublic = New System.Windows.Forms.TabPage()
        Me.conDataPublic = New QUAVABEX.apiContactDataThin()
        Me.TabPageDetails = New System.Windows.Forms.TabPage()
        Me.TabPageAccess = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdName = New System.Windows.Forms.Button()
        Me.rbName = New QUAVABEX.apiContactNameThin()
        Me.fraContactAccess.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPagePublic.SuspendLayout()
        Me.TabPageDetails.SuspendLayout()
        Me.TabPageAccess.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'timerMessage
        '
        Me.timerMessage.Interval = 1
        '
        'lblDetailLeft
        '
        Me.lblDetailLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblDetailLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDetailLeft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDetailLeft.Location = New System.Drawing.Point(23, 20)
        Me.lblDetailLeft.Name = "lblDetailLeft"
        Me.lblDetailLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetailLeft.Size = New System.Drawing.Size(97, 217)
        Me.lblDetailLeft.TabIndex = 122
        Me.lblDetailLeft.Text = "Owner"
        Me.lblDetailLeft.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDetailRight
        '
        Me.lblDetailRight.AutoSize = True
        Me.lblDetailRight.BackColor = System.Drawing.Color.Transparent
        Me.lblDetailRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDetailRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDetailRight.Location = New System.Drawing.Point(127, 20)
        Me.lblDetailRight.Name = "lblDetailRight"
        Me.lblDetailRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetailRight.Size = New System.Drawing.Size(44, 17)
        Me.lblDetailRight.TabIndex = 121
        Me.lblDetailRight.Text = "owner"
        '
        'txtOwnerDesc
        '
        Me.txtOwnerDesc.AcceptsReturn = True
        Me.txtOwnerDesc.BackColor = System.Drawing.SystemColors.Control
        Me.txtOwnerDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOwnerDesc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOwnerDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOwnerDesc.Location = New System.Drawing.Point(332, 25)
        Me.txtOwnerDesc.MaxLength = 0
        Me.txtOwnerDesc.Multiline = True
        Me.txtOwnerDesc.Name = "txtOwnerDesc"
        Me.txtOwnerDesc.ReadOnly = True
        Me.txtOwnerDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOwnerDesc.Size = New System.Drawing.Size(211, 233)
        Me.txtOwnerDesc.TabIndex = 131
        Me.txtOwnerDesc.TabStop = False
        '
        'fraContactAccess
        '
        Me.fraContactAccess.BackColor = System.Drawing.SystemColors.Control
        Me.fraContactAccess.Controls.Add(Me.optContactAccess0)
        Me.fraContactAccess.Controls.Add(Me.optContactAccess1)
        Me.fraContactAccess.Controls.Add(Me.optContactAccess2)
        Me.fraContactAccess.Controls.Add(Me.optContactAccess3)
        Me.fraContactAccess.Controls.Add(Me.optContactAccess4)
        Me.fraContactAccess.Controls.Add(Me.Label2)
        Me.fraContactAccess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContactAccess.Location = New System.Drawing.Point(8, 5)
        Me.fraContactAccess.Name = "fraContactAccess"
        Me.fraContactAccess.Padding = New System.Windows.Forms.Padding(0)
        Me.fraContactAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraContactAccess.Size = New System.Drawing.Size(305, 249)
        Me.fraContactAccess.TabIndex = 111
        Me.fraContactAccess.TabStop = False
        Me.fraContactAccess.Text = "Contact Access"
        '
        'optContactAccess0
        '
        Me.optContactAccess0.AutoSize = True
        Me.optContactAccess0.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess0.Location = New System.Drawing.Point(24, 46)
        Me.optContactAccess0.Name = "optContactAccess0"
        Me.optContactAccess0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess0.Size = New System.Drawing.Size(94, 21)
        Me.optContactAccess0.TabIndex = 5
        Me.optContactAccess0.TabStop = True
        Me.optContactAccess0.Text = "Owner Only"
        Me.optContactAccess0.UseVisualStyleBackColor = True
        '
        'optContactAccess1
        '
        Me.optContactAccess1.AutoSize = True
        Me.optContactAccess1.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess1.Location = New System.Drawing.Point(24, 71)
        Me.optContactAccess1.Name = "optContactAccess1"
        Me.optContactAccess1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess1.Size = New System.Drawing.Size(166, 21)
        Me.optContactAccess1.TabIndex = 6
        Me.optContactAccess1.TabStop = True
        Me.optContactAccess1.Text = "Owner and Proxies Only"
        Me.optContactAccess1.UseVisualStyleBackColor = True
        '
        'optContactAccess2
        '
        Me.optContactAccess2.AutoSize = True
        Me.optContactAccess2.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess2.Location = New System.Drawing.Point(24, 96)
        Me.optContactAccess2.Name = "optContactAccess2"
        Me.optContactAccess2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess2.Size = New System.Drawing.Size(79, 21)
        Me.optContactAccess2.TabIndex = 7
        Me.optContactAccess2.TabStop = True
        Me.optContactAccess2.Text = "Everyone"
        Me.optContactAccess2.UseVisualStyleBackColor = True
        '
        'optContactAccess3
        '
        Me.optContactAccess3.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess3.Location = New System.Drawing.Point(24, 123)
        Me.optContactAccess3.Name = "optContactAccess3"
        Me.optContactAccess3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess3.Size = New System.Drawing.Size(273, 57)
        Me.optContactAccess3.TabIndex = 8
        Me.optContactAccess3.TabStop = True
        Me.optContactAccess3.Text = "Full Access for Owner and Proxies, Read-Only Access to All Contact data for Other" &
    "s"
        Me.optContactAccess3.UseVisualStyleBackColor = True
        '
        'optContactAccess4
        '
        Me.optContactAccess4.BackColor = System.Drawing.SystemColors.Control
        Me.optContactAccess4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optContactAccess4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optContactAccess4.Location = New System.Drawing.Point(24, 184)
        Me.optContactAccess4.Name = "optContactAccess4"
        Me.optContactAccess4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optContactAccess4.Size = New System.Drawing.Size(273, 57)
        Me.optContactAccess4.TabIndex = 9
        Me.optContactAccess4.TabStop = True
        Me.optContactAccess4.Text = "Full Access for Owner and Proxies, Read-Only Access to name, addresses, phones, " &
    "emails, and web sites for Others"
        Me.optContactAccess4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(243, 17)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "Who should have access to this contact?"
        '
        'lblOwnerDesc1
        '
        Me.lblOwnerDesc1.AutoSize = True
        Me.lblOwnerDesc1.BackColor = System.Drawing.Color.Transparent
        Me.lblOwnerDesc1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOwnerDesc1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOwnerDesc1.Location = New System.Drawing.Point(324, 5)
        Me.lblOwnerDesc1.Name = "lblOwnerDesc1"
        Me.lblOwnerDesc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOwnerDesc1.Size = New System.Drawing.Size(46, 17)
        Me.lblOwnerDesc1.TabIndex = 118
        Me.lblOwnerDesc1.Text = "Owner"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPagePublic)
        Me.TabControl1.Controls.Add(Me.TabPageDetails)
        Me.TabControl1.Controls.Add(Me.TabPageAccess)
        Me.TabControl1.Location = New System.Drawing.Point(215, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(630, 308)
        Me.TabControl1.TabIndex = 1
        '
        'TabPagePublic
        '
        Me.TabPagePublic.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePublic.Controls.Add(Me.conDataPublic)
        Me.TabPagePublic.Location = New System.Drawing.Point(4, 26)
        Me.TabPagePublic.Name = "TabPagePublic"
        Me.TabPagePublic.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TabPagePublic.Size = New System.Drawing.Size(622, 278)
        Me.TabPagePublic.TabIndex = 100
        Me.TabPagePublic.Tag = "PUBLIC"
        Me.TabPagePublic.Text = "Contact"
        '
        'conDataPublic
        '
        Me.conDataPublic.Contact = Nothing
        Me.conDataPublic.DisableAutotext = False
        Me.conDataPublic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.conDataPublic.DropListBox = Nothing
        Me.conDataPublic.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conDataPublic.Location = New System.Drawing.Point(3, 3)
        Me.conDataPublic.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.conDataPublic.Name = "conDataPublic"
        Me.conDataPublic.Size = New System.Drawing.Size(616, 243)
        Me.conDataPublic.TabIndex = 2
        '
        'TabPageDetails
        '
        Me.TabPageDetails.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDetails.Controls.Add(Me.lblDetailRight)
        Me.TabPageDetails.Controls.Add(Me.lblDetailLeft)
        Me.TabPageDetails.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDetails.Name = "TabPageDetails"
        Me.TabPageDetails.Size = New System.Drawing.Size(192, 74)
        Me.TabPageDetails.TabIndex = 103
        Me.TabPageDetails.Tag = "DETAILS"
        Me.TabPageDetails.Text = "Details"
        '
        'TabPageAccess
        '
        Me.TabPageAccess.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAccess.Controls.Add(Me.txtOwnerDesc)
        Me.TabPageAccess.Controls.Add(Me.fraContactAccess)
        Me.TabPageAccess.Controls.Add(Me.lblOwnerDesc1)
        Me.TabPageAccess.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAccess.Name = "TabPageAccess"
        Me.TabPageAccess.Size = New System.Drawing.Size(192, 74)
        Me.TabPageAccess.TabIndex = 104
        Me.TabPageAccess.Tag = "ACCESS"
        Me.TabPageAccess.Text = "User Access Level"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(848, 314)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.rbName, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(206, 308)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'cmdName
        '
        Me.cmdName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdName.Location = New System.Drawing.Point(3, 3)
        Me.cmdName.Name = "cmdName"
        Me.cmdName.Size = New System.Drawing.Size(200, 25)
        Me.cmdName.TabIndex = 0
        Me.cmdName.TabStop = False
        Me.cmdName.Text = "&Name"
        Me.cmdName.UseVisualStyleBackColor = True
        '
        'rbName
        '
        Me.rbName.AutoSize = True
        Me.rbName.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.rbName.DisableAutotext = False
        Me.rbName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbName.DropListBox = Nothing
        Me.rbName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbName.Location = New System.Drawing.Point(3, 34)
        Me.rbName.Name = "rbName"
        Me.rbName.NoTabOnEnter = False
        Me.rbName.Size = New System.Drawing.Size(200, 271)
        Me.rbName.TabIndex = 1
        '
        'apiContactEdit
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Name = "apiContactEdit"
        Me.Size = New System.Drawing.Size(848, 314)
        Me.fraContactAccess.ResumeLayout(False)
        Me.fraContactAccess.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPagePublic.ResumeLayout(False)
        Me.TabPageDetails.ResumeLayout(False)
        Me.TabPageDetails.PerformLayout()
        Me.TabPageAccess.ResumeLayout(False)
        Me.TabPageAccess.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents timerMessage As Timer
    Private WithEvents lblDetailLeft As Label
    Private WithEvents lblDetailRight As Label
    Private WithEvents txtOwnerDesc As TextBox
    Private WithEvents optContactAccess0 As RadioButton
    Private WithEvents optContactAccess1 As RadioButton
    Private WithEvents optContactAccess2 As RadioButton
    Private WithEvents optContactAccess3 As RadioButton
    Private WithEvents optContactAccess4 As RadioButton
    Private WithEvents Label2 As Label
    Private WithEvents fraContactAccess As GroupBox
    Private WithEvents lblOwnerDesc1 As Label
    Private WithEvents cmdName As Button
    Private WithEvents rbName As apiContactNameThin
    Private WithEvents conDataPublic As apiContactDataThin
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPagePublic As TabPage
    Private WithEvents TabPageDetails As TabPage
    Private WithEvents TabPageAccess As TabPage
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents TableLayoutPanel2 As TableLayoutPanel
End Class
End Namespace
