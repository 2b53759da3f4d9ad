Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactAddressThin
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
        Me.cboField7 = New QUAVABEX.rbComboBoxThin()
        Me.lblField0 = New System.Windows.Forms.Label()
        Me.lblField1 = New System.Windows.Forms.Label()
        Me.lblField2 = New System.Windows.Forms.Label()
        Me.lblField3 = New System.Windows.Forms.Label()
        Me.lblField4 = New System.Windows.Forms.Label()
        Me.lblField5 = New System.Windows.Forms.Label()
        Me.lblField6 = New System.Windows.Forms.Label()
        Me.lblField7 = New System.Windows.Forms.Label()
        Me.lblField8 = New System.Windows.Forms.Label()
        Me.lblField9 = New System.Windows.Forms.Label()
        Me.lblField10 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboField0 = New QUAVABEX.rbComboBoxThin()
        Me.cboField10 = New QUAVABEX.rbComboBoxThin()
        Me.cboField9 = New QUAVABEX.rbComboBoxThin()
        Me.cboField8 = New QUAVABEX.rbComboBoxThin()
        Me.cboField6 = New QUAVABEX.rbComboBoxThin()
        Me.cboField5 = New QUAVABEX.rbComboBoxThin()
        Me.cboField4 = New QUAVABEX.rbComboBoxThin()
        Me.cboField3 = New QUAVABEX.rbComboBoxThin()
        Me.cboField2 = New QUAVABEX.rbComboBoxThin()
        Me.cboField1 = New QUAVABEX.rbComboBoxThin()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboField7
        '
        Me.cboField7.AutoSize = True
        Me.cboField7.BackColor = System.Drawing.SystemColors.Window
        Me.cboField7.CanEdit = False
        Me.cboField7.DefaultValue = ""
        Me.cboField7.DisableAutotext = False
        Me.cboField7.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField7.DropListBox = Nothing
        Me.cboField7.FieldID = ""
        Me.cboField7.FieldKey = ""
        Me.cboField7.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField7.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField7.Index = 0
        Me.cboField7.IsNonUSPhoneNumber = False
        Me.cboField7.IsPhoneNumber = False
        Me.cboField7.Location = New System.Drawing.Point(120, 126)
        Me.cboField7.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField7.Name = "cboField7"
        Me.cboField7.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField7.SelLength = 0
        Me.cboField7.SelStart = 0
        Me.cboField7.SelText = ""
        Me.cboField7.Size = New System.Drawing.Size(57, 21)
        Me.cboField7.TabIndex = 14
        '
        'lblField0
        '
        Me.lblField0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField0.AutoSize = True
        Me.lblField0.BackColor = System.Drawing.Color.Transparent
        Me.lblField0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField0.Location = New System.Drawing.Point(28, 1)
        Me.lblField0.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField0.Name = "lblField0"
        Me.lblField0.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField0.Size = New System.Drawing.Size(35, 18)
        Me.lblField0.TabIndex = 0
        Me.lblField0.Text = "Type"
        Me.lblField0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField1
        '
        Me.lblField1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField1.AutoSize = True
        Me.lblField1.BackColor = System.Drawing.Color.Transparent
        Me.lblField1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField1.Location = New System.Drawing.Point(9, 22)
        Me.lblField1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField1.Name = "lblField1"
        Me.lblField1.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField1.Size = New System.Drawing.Size(54, 18)
        Me.lblField1.TabIndex = 2
        Me.lblField1.Text = "Position"
        Me.lblField1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField2
        '
        Me.lblField2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField2.AutoSize = True
        Me.lblField2.BackColor = System.Drawing.Color.Transparent
        Me.lblField2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField2.Location = New System.Drawing.Point(0, 43)
        Me.lblField2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField2.Name = "lblField2"
        Me.lblField2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField2.Size = New System.Drawing.Size(63, 18)
        Me.lblField2.TabIndex = 4
        Me.lblField2.Text = "Company"
        '
        'lblField3
        '
        Me.lblField3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField3.AutoSize = True
        Me.lblField3.BackColor = System.Drawing.Color.Transparent
        Me.lblField3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField3.Location = New System.Drawing.Point(27, 64)
        Me.lblField3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField3.Name = "lblField3"
        Me.lblField3.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField3.Size = New System.Drawing.Size(36, 18)
        Me.lblField3.TabIndex = 6
        Me.lblField3.Text = "Dept"
        Me.lblField3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField4
        '
        Me.lblField4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField4.AutoSize = True
        Me.lblField4.BackColor = System.Drawing.Color.Transparent
        Me.lblField4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField4.Location = New System.Drawing.Point(21, 85)
        Me.lblField4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField4.Name = "lblField4"
        Me.lblField4.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField4.Size = New System.Drawing.Size(42, 18)
        Me.lblField4.TabIndex = 8
        Me.lblField4.Text = "Street"
        Me.lblField4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField5
        '
        Me.lblField5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField5.AutoSize = True
        Me.lblField5.BackColor = System.Drawing.Color.Transparent
        Me.lblField5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField5.Location = New System.Drawing.Point(21, 106)
        Me.lblField5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField5.Name = "lblField5"
        Me.lblField5.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField5.Size = New System.Drawing.Size(42, 18)
        Me.lblField5.TabIndex = 10
        Me.lblField5.Text = "Street"
        Me.lblField5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField6
        '
        Me.lblField6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField6.AutoSize = True
        Me.lblField6.BackColor = System.Drawing.Color.Transparent
        Me.lblField6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField6.Location = New System.Drawing.Point(0, 127)
        Me.lblField6.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField6.Name = "lblField6"
        Me.lblField6.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField6.Size = New System.Drawing.Size(63, 18)
        Me.lblField6.TabIndex = 12
        Me.lblField6.Text = "City/State"
        Me.lblField6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField7
        '
        Me.lblField7.BackColor = System.Drawing.Color.Transparent
        Me.lblField7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField7.Location = New System.Drawing.Point(0, 112)
        Me.lblField7.Name = "lblField7"
        Me.lblField7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField7.Size = New System.Drawing.Size(69, 20)
        Me.lblField7.TabIndex = 2
        Me.lblField7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField8
        '
        Me.lblField8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField8.AutoSize = True
        Me.lblField8.BackColor = System.Drawing.Color.Transparent
        Me.lblField8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField8.Location = New System.Drawing.Point(37, 148)
        Me.lblField8.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField8.Name = "lblField8"
        Me.lblField8.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField8.Size = New System.Drawing.Size(26, 18)
        Me.lblField8.TabIndex = 15
        Me.lblField8.Text = "Zip"
        Me.lblField8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField9
        '
        Me.lblField9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField9.AutoSize = True
        Me.lblField9.BackColor = System.Drawing.Color.Transparent
        Me.lblField9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField9.Location = New System.Drawing.Point(10, 169)
        Me.lblField9.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField9.Name = "lblField9"
        Me.lblField9.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField9.Size = New System.Drawing.Size(53, 18)
        Me.lblField9.TabIndex = 17
        Me.lblField9.Text = "Country"
        Me.lblField9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblField10
        '
        Me.lblField10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField10.AutoSize = True
        Me.lblField10.BackColor = System.Drawing.Color.Transparent
        Me.lblField10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField10.Location = New System.Drawing.Point(15, 190)
        Me.lblField10.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField10.Name = "lblField10"
        Me.lblField10.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField10.Size = New System.Drawing.Size(48, 18)
        Me.lblField10.TabIndex = 19
        Me.lblField10.Text = "County"
        Me.lblField10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboField0, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField10, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField10, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField9, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField9, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField8, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField8, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField6, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField0, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField7, 2, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(177, 210)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'cboField0
        '
        Me.cboField0.AutoSize = True
        Me.cboField0.BackColor = System.Drawing.SystemColors.Window
        Me.cboField0.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField0, 2)
        Me.cboField0.DefaultValue = ""
        Me.cboField0.DisableAutotext = False
        Me.cboField0.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField0.DropListBox = Nothing
        Me.cboField0.FieldID = ""
        Me.cboField0.FieldKey = ""
        Me.cboField0.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField0.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField0.Index = 0
        Me.cboField0.IsNonUSPhoneNumber = False
        Me.cboField0.IsPhoneNumber = False
        Me.cboField0.Location = New System.Drawing.Point(63, 0)
        Me.cboField0.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField0.Name = "cboField0"
        Me.cboField0.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField0.SelLength = 0
        Me.cboField0.SelStart = 0
        Me.cboField0.SelText = ""
        Me.cboField0.Size = New System.Drawing.Size(114, 21)
        Me.cboField0.TabIndex = 1
        '
        'cboField10
        '
        Me.cboField10.AutoSize = True
        Me.cboField10.BackColor = System.Drawing.SystemColors.Window
        Me.cboField10.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField10, 2)
        Me.cboField10.DefaultValue = ""
        Me.cboField10.DisableAutotext = False
        Me.cboField10.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField10.DropListBox = Nothing
        Me.cboField10.FieldID = ""
        Me.cboField10.FieldKey = ""
        Me.cboField10.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField10.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField10.Index = 0
        Me.cboField10.IsNonUSPhoneNumber = False
        Me.cboField10.IsPhoneNumber = False
        Me.cboField10.Location = New System.Drawing.Point(63, 189)
        Me.cboField10.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField10.Name = "cboField10"
        Me.cboField10.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField10.SelLength = 0
        Me.cboField10.SelStart = 0
        Me.cboField10.SelText = ""
        Me.cboField10.Size = New System.Drawing.Size(114, 21)
        Me.cboField10.TabIndex = 20
        '
        'cboField9
        '
        Me.cboField9.AutoSize = True
        Me.cboField9.BackColor = System.Drawing.SystemColors.Window
        Me.cboField9.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField9, 2)
        Me.cboField9.DefaultValue = ""
        Me.cboField9.DisableAutotext = False
        Me.cboField9.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField9.DropListBox = Nothing
        Me.cboField9.FieldID = ""
        Me.cboField9.FieldKey = ""
        Me.cboField9.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField9.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField9.Index = 0
        Me.cboField9.IsNonUSPhoneNumber = False
        Me.cboField9.IsPhoneNumber = False
        Me.cboField9.Location = New System.Drawing.Point(63, 168)
        Me.cboField9.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField9.Name = "cboField9"
        Me.cboField9.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField9.SelLength = 0
        Me.cboField9.SelStart = 0
        Me.cboField9.SelText = ""
        Me.cboField9.Size = New System.Drawing.Size(114, 21)
        Me.cboField9.TabIndex = 18
        '
        'cboField8
        '
        Me.cboField8.AutoSize = True
        Me.cboField8.BackColor = System.Drawing.SystemColors.Window
        Me.cboField8.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField8, 2)
        Me.cboField8.DefaultValue = ""
        Me.cboField8.DisableAutotext = False
        Me.cboField8.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField8.DropListBox = Nothing
        Me.cboField8.FieldID = ""
        Me.cboField8.FieldKey = ""
        Me.cboField8.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField8.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField8.Index = 0
        Me.cboField8.IsNonUSPhoneNumber = False
        Me.cboField8.IsPhoneNumber = False
        Me.cboField8.Location = New System.Drawing.Point(63, 147)
        Me.cboField8.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField8.Name = "cboField8"
        Me.cboField8.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField8.SelLength = 0
        Me.cboField8.SelStart = 0
        Me.cboField8.SelText = ""
        Me.cboField8.Size = New System.Drawing.Size(114, 21)
        Me.cboField8.TabIndex = 16
        '
        'cboField6
        '
        Me.cboField6.AutoSize = True
        Me.cboField6.BackColor = System.Drawing.SystemColors.Window
        Me.cboField6.CanEdit = False
        Me.cboField6.DefaultValue = ""
        Me.cboField6.DisableAutotext = False
        Me.cboField6.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField6.DropListBox = Nothing
        Me.cboField6.FieldID = ""
        Me.cboField6.FieldKey = ""
        Me.cboField6.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField6.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField6.Index = 0
        Me.cboField6.IsNonUSPhoneNumber = False
        Me.cboField6.IsPhoneNumber = False
        Me.cboField6.Location = New System.Drawing.Point(63, 126)
        Me.cboField6.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField6.Name = "cboField6"
        Me.cboField6.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField6.SelLength = 0
        Me.cboField6.SelStart = 0
        Me.cboField6.SelText = ""
        Me.cboField6.Size = New System.Drawing.Size(57, 21)
        Me.cboField6.TabIndex = 13
        '
        'cboField5
        '
        Me.cboField5.AutoSize = True
        Me.cboField5.BackColor = System.Drawing.SystemColors.Window
        Me.cboField5.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField5, 2)
        Me.cboField5.DefaultValue = ""
        Me.cboField5.DisableAutotext = False
        Me.cboField5.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField5.DropListBox = Nothing
        Me.cboField5.FieldID = ""
        Me.cboField5.FieldKey = ""
        Me.cboField5.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField5.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField5.Index = 0
        Me.cboField5.IsNonUSPhoneNumber = False
        Me.cboField5.IsPhoneNumber = False
        Me.cboField5.Location = New System.Drawing.Point(63, 105)
        Me.cboField5.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField5.Name = "cboField5"
        Me.cboField5.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField5.SelLength = 0
        Me.cboField5.SelStart = 0
        Me.cboField5.SelText = ""
        Me.cboField5.Size = New System.Drawing.Size(114, 21)
        Me.cboField5.TabIndex = 11
        '
        'cboField4
        '
        Me.cboField4.AutoSize = True
        Me.cboField4.BackColor = System.Drawing.SystemColors.Window
        Me.cboField4.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField4, 2)
        Me.cboField4.DefaultValue = ""
        Me.cboField4.DisableAutotext = False
        Me.cboField4.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField4.DropListBox = Nothing
        Me.cboField4.FieldID = ""
        Me.cboField4.FieldKey = ""
        Me.cboField4.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField4.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField4.Index = 0
        Me.cboField4.IsNonUSPhoneNumber = False
        Me.cboField4.IsPhoneNumber = False
        Me.cboField4.Location = New System.Drawing.Point(63, 84)
        Me.cboField4.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField4.Name = "cboField4"
        Me.cboField4.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField4.SelLength = 0
        Me.cboField4.SelStart = 0
        Me.cboField4.SelText = ""
        Me.cboField4.Size = New System.Drawing.Size(114, 21)
        Me.cboField4.TabIndex = 9
        '
        'cboField3
        '
        Me.cboField3.AutoSize = True
        Me.cboField3.BackColor = System.Drawing.SystemColors.Window
        Me.cboField3.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField3, 2)
        Me.cboField3.DefaultValue = ""
        Me.cboField3.DisableAutotext = False
        Me.cboField3.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField3.DropListBox = Nothing
        Me.cboField3.FieldID = ""
        Me.cboField3.FieldKey = ""
        Me.cboField3.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField3.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField3.Index = 0
        Me.cboField3.IsNonUSPhoneNumber = False
        Me.cboField3.IsPhoneNumber = False
        Me.cboField3.Location = New System.Drawing.Point(63, 63)
        Me.cboField3.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField3.Name = "cboField3"
        Me.cboField3.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField3.SelLength = 0
        Me.cboField3.SelStart = 0
        Me.cboField3.SelText = ""
        Me.cboField3.Size = New System.Drawing.Size(114, 21)
        Me.cboField3.TabIndex = 7
        '
        'cboField2
        '
        Me.cboField2.AutoSize = True
        Me.cboField2.BackColor = System.Drawing.SystemColors.Window
        Me.cboField2.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField2, 2)
        Me.cboField2.DefaultValue = ""
        Me.cboField2.DisableAutotext = False
        Me.cboField2.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField2.DropListBox = Nothing
        Me.cboField2.FieldID = ""
        Me.cboField2.FieldKey = ""
        Me.cboField2.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField2.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField2.Index = 0
        Me.cboField2.IsNonUSPhoneNumber = False
        Me.cboField2.IsPhoneNumber = False
        Me.cboField2.Location = New System.Drawing.Point(63, 42)
        Me.cboField2.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField2.Name = "cboField2"
        Me.cboField2.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField2.SelLength = 0
        Me.cboField2.SelStart = 0
        Me.cboField2.SelText = ""
        Me.cboField2.Size = New System.Drawing.Size(114, 21)
        Me.cboField2.TabIndex = 5
        '
        'cboField1
        '
        Me.cboField1.AutoSize = True
        Me.cboField1.BackColor = System.Drawing.SystemColors.Window
        Me.cboField1.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField1, 2)
        Me.cboField1.DefaultValue = ""
        Me.cboField1.DisableAutotext = False
        Me.cboField1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField1.DropListBox = Nothing
        Me.cboField1.FieldID = ""
        Me.cboField1.FieldKey = ""
        Me.cboField1.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField1.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField1.Index = 0
        Me.cboField1.IsNonUSPhoneNumber = False
        Me.cboField1.IsPhoneNumber = False
        Me.cboField1.Location = New System.Drawing.Point(63, 21)
        Me.cboField1.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField1.Name = "cboField1"
        Me.cboField1.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField1.SelLength = 0
        Me.cboField1.SelStart = 0
        Me.cboField1.SelText = ""
        Me.cboField1.Size = New System.Drawing.Size(114, 21)
        Me.cboField1.TabIndex = 3
        '
        'apiContactAddressThin
        '
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lblField7)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "apiContactAddressThin"
        Me.Size = New System.Drawing.Size(177, 220)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cboField7 As rbComboBoxThin
    Private WithEvents lblField10 As Label
    Private WithEvents lblField0 As Label
    Private WithEvents lblField1 As Label
    Private WithEvents lblField2 As Label
    Private WithEvents lblField3 As Label
    Private WithEvents lblField4 As Label
    Private WithEvents lblField5 As Label
    Private WithEvents lblField6 As Label
    Private WithEvents lblField7 As Label
    Private WithEvents lblField8 As Label
    Private WithEvents lblField9 As Label
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents cboField0 As rbComboBoxThin
    Private WithEvents cboField10 As rbComboBoxThin
    Private WithEvents cboField9 As rbComboBoxThin
    Private WithEvents cboField8 As rbComboBoxThin
    Private WithEvents cboField6 As rbComboBoxThin
    Private WithEvents cboField5 As rbComboBoxThin
    Private WithEvents cboField4 As rbComboBoxThin
    Private WithEvents cboField3 As rbComboBoxThin
    Private WithEvents cboField2 As rbComboBoxThin
    Private WithEvents cboField1 As rbComboBoxThin
End Class
End Namespace
