Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactPhonesThin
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
        Me.lblPhoneExt = New System.Windows.Forms.Label
        Me.lblPhoneNumber = New System.Windows.Forms.Label
        Me.lblPhoneArea = New System.Windows.Forms.Label
        Me.lblPhoneCountry = New System.Windows.Forms.Label
        Me.lblPhoneType = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cboField19 = New QUAVABEX.rbTextBoxThin
        Me.cboField18 = New QUAVABEX.rbTextBoxThin
        Me.cboField17 = New QUAVABEX.rbTextBoxThin
        Me.cboField16 = New QUAVABEX.rbTextBoxThin
        Me.cboField15 = New QUAVABEX.rbComboBoxThin
        Me.cboField14 = New QUAVABEX.rbTextBoxThin
        Me.cboField13 = New QUAVABEX.rbTextBoxThin
        Me.cboField12 = New QUAVABEX.rbTextBoxThin
        Me.cboField11 = New QUAVABEX.rbTextBoxThin
        Me.cboField10 = New QUAVABEX.rbComboBoxThin
        Me.cboField9 = New QUAVABEX.rbTextBoxThin
        Me.cboField8 = New QUAVABEX.rbTextBoxThin
        Me.cboField7 = New QUAVABEX.rbTextBoxThin
        Me.cboField6 = New QUAVABEX.rbTextBoxThin
        Me.cboField5 = New QUAVABEX.rbComboBoxThin
        Me.cboField4 = New QUAVABEX.rbTextBoxThin
        Me.cboField3 = New QUAVABEX.rbTextBoxThin
        Me.cboField2 = New QUAVABEX.rbTextBoxThin
        Me.cboField1 = New QUAVABEX.rbTextBoxThin
        Me.cboField0 = New QUAVABEX.rbComboBoxThin
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPhoneExt
        '
        Me.lblPhoneExt.AutoSize = True
        Me.lblPhoneExt.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneExt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneExt.Location = New System.Drawing.Point(236, 0)
        Me.lblPhoneExt.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblPhoneExt.Name = "lblPhoneExt"
        Me.lblPhoneExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneExt.Size = New System.Drawing.Size(33, 17)
        Me.lblPhoneExt.TabIndex = 4
        Me.lblPhoneExt.Text = "Ext  "
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.AutoEllipsis = True
        Me.lblPhoneNumber.AutoSize = True
        Me.lblPhoneNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneNumber.Location = New System.Drawing.Point(176, 0)
        Me.lblPhoneNumber.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneNumber.Size = New System.Drawing.Size(56, 17)
        Me.lblPhoneNumber.TabIndex = 3
        Me.lblPhoneNumber.Text = "Number"
        '
        'lblPhoneArea
        '
        Me.lblPhoneArea.AutoSize = True
        Me.lblPhoneArea.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneArea.Location = New System.Drawing.Point(140, 0)
        Me.lblPhoneArea.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblPhoneArea.Name = "lblPhoneArea"
        Me.lblPhoneArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneArea.Size = New System.Drawing.Size(35, 17)
        Me.lblPhoneArea.TabIndex = 2
        Me.lblPhoneArea.Text = "Area"
        '
        'lblPhoneCountry
        '
        Me.lblPhoneCountry.AutoSize = True
        Me.lblPhoneCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneCountry.Location = New System.Drawing.Point(101, 0)
        Me.lblPhoneCountry.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblPhoneCountry.Name = "lblPhoneCountry"
        Me.lblPhoneCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneCountry.Size = New System.Drawing.Size(38, 17)
        Me.lblPhoneCountry.TabIndex = 1
        Me.lblPhoneCountry.Text = "Cntry"
        '
        'lblPhoneType
        '
        Me.lblPhoneType.AutoSize = True
        Me.lblPhoneType.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhoneType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhoneType.Location = New System.Drawing.Point(1, 0)
        Me.lblPhoneType.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.lblPhoneType.Name = "lblPhoneType"
        Me.lblPhoneType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhoneType.Size = New System.Drawing.Size(99, 17)
        Me.lblPhoneType.TabIndex = 0
        Me.lblPhoneType.Text = "Type                "
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPhoneType, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField19, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField18, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField17, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField16, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField15, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField14, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField13, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField12, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField11, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField10, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField9, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField8, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField7, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField6, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField4, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField3, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField0, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPhoneCountry, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPhoneArea, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPhoneNumber, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPhoneExt, 4, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(269, 105)
        Me.TableLayoutPanel1.TabIndex = 25
        '
        'cboField19
        '
        Me.cboField19.AutoSize = True
        Me.cboField19.BackColor = System.Drawing.SystemColors.Window
        Me.cboField19.CanEdit = False
        Me.cboField19.DefaultValue = ""
        Me.cboField19.DisableAutotext = False
        Me.cboField19.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField19.FieldID = ""
        Me.cboField19.FieldKey = ""
        Me.cboField19.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField19.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField19.Index = 0
        Me.cboField19.IsNonUSPhoneNumber = False
        Me.cboField19.IsPhoneNumber = False
        Me.cboField19.Location = New System.Drawing.Point(235, 83)
        Me.cboField19.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField19.Name = "cboField19"
        Me.cboField19.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField19.SelLength = 0
        Me.cboField19.SelStart = 0
        Me.cboField19.SelText = ""
        Me.cboField19.Size = New System.Drawing.Size(34, 21)
        Me.cboField19.TabIndex = 24
        '
        'cboField18
        '
        Me.cboField18.AutoSize = True
        Me.cboField18.BackColor = System.Drawing.SystemColors.Window
        Me.cboField18.CanEdit = False
        Me.cboField18.DefaultValue = ""
        Me.cboField18.DisableAutotext = False
        Me.cboField18.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField18.FieldID = ""
        Me.cboField18.FieldKey = ""
        Me.cboField18.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField18.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField18.Index = 0
        Me.cboField18.IsNonUSPhoneNumber = False
        Me.cboField18.IsPhoneNumber = False
        Me.cboField18.Location = New System.Drawing.Point(175, 83)
        Me.cboField18.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField18.Name = "cboField18"
        Me.cboField18.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField18.SelLength = 0
        Me.cboField18.SelStart = 0
        Me.cboField18.SelText = ""
        Me.cboField18.Size = New System.Drawing.Size(60, 21)
        Me.cboField18.TabIndex = 23
        '
        'cboField17
        '
        Me.cboField17.AutoSize = True
        Me.cboField17.BackColor = System.Drawing.SystemColors.Window
        Me.cboField17.CanEdit = False
        Me.cboField17.DefaultValue = ""
        Me.cboField17.DisableAutotext = False
        Me.cboField17.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField17.FieldID = ""
        Me.cboField17.FieldKey = ""
        Me.cboField17.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField17.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField17.Index = 0
        Me.cboField17.IsNonUSPhoneNumber = False
        Me.cboField17.IsPhoneNumber = False
        Me.cboField17.Location = New System.Drawing.Point(139, 83)
        Me.cboField17.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField17.Name = "cboField17"
        Me.cboField17.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField17.SelLength = 0
        Me.cboField17.SelStart = 0
        Me.cboField17.SelText = ""
        Me.cboField17.Size = New System.Drawing.Size(36, 21)
        Me.cboField17.TabIndex = 22
        '
        'cboField16
        '
        Me.cboField16.AutoSize = True
        Me.cboField16.BackColor = System.Drawing.SystemColors.Window
        Me.cboField16.CanEdit = False
        Me.cboField16.DefaultValue = ""
        Me.cboField16.DisableAutotext = False
        Me.cboField16.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField16.FieldID = ""
        Me.cboField16.FieldKey = ""
        Me.cboField16.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField16.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField16.Index = 0
        Me.cboField16.IsNonUSPhoneNumber = False
        Me.cboField16.IsPhoneNumber = False
        Me.cboField16.Location = New System.Drawing.Point(100, 83)
        Me.cboField16.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField16.Name = "cboField16"
        Me.cboField16.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField16.SelLength = 0
        Me.cboField16.SelStart = 0
        Me.cboField16.SelText = ""
        Me.cboField16.Size = New System.Drawing.Size(39, 21)
        Me.cboField16.TabIndex = 21
        '
        'cboField15
        '
        Me.cboField15.AutoSize = True
        Me.cboField15.BackColor = System.Drawing.SystemColors.Window
        Me.cboField15.CanEdit = False
        Me.cboField15.DefaultValue = ""
        Me.cboField15.DisableAutotext = False
        Me.cboField15.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField15.DropListBox = Nothing
        Me.cboField15.FieldID = ""
        Me.cboField15.FieldKey = ""
        Me.cboField15.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField15.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField15.Index = 0
        Me.cboField15.IsNonUSPhoneNumber = False
        Me.cboField15.IsPhoneNumber = False
        Me.cboField15.Location = New System.Drawing.Point(0, 83)
        Me.cboField15.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField15.Name = "cboField15"
        Me.cboField15.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField15.SelLength = 0
        Me.cboField15.SelStart = 0
        Me.cboField15.SelText = ""
        Me.cboField15.Size = New System.Drawing.Size(100, 21)
        Me.cboField15.TabIndex = 20
        '
        'cboField14
        '
        Me.cboField14.AutoSize = True
        Me.cboField14.BackColor = System.Drawing.SystemColors.Window
        Me.cboField14.CanEdit = False
        Me.cboField14.DefaultValue = ""
        Me.cboField14.DisableAutotext = False
        Me.cboField14.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField14.FieldID = ""
        Me.cboField14.FieldKey = ""
        Me.cboField14.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField14.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField14.Index = 0
        Me.cboField14.IsNonUSPhoneNumber = False
        Me.cboField14.IsPhoneNumber = False
        Me.cboField14.Location = New System.Drawing.Point(235, 61)
        Me.cboField14.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField14.Name = "cboField14"
        Me.cboField14.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField14.SelLength = 0
        Me.cboField14.SelStart = 0
        Me.cboField14.SelText = ""
        Me.cboField14.Size = New System.Drawing.Size(34, 21)
        Me.cboField14.TabIndex = 19
        '
        'cboField13
        '
        Me.cboField13.AutoSize = True
        Me.cboField13.BackColor = System.Drawing.SystemColors.Window
        Me.cboField13.CanEdit = False
        Me.cboField13.DefaultValue = ""
        Me.cboField13.DisableAutotext = False
        Me.cboField13.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField13.FieldID = ""
        Me.cboField13.FieldKey = ""
        Me.cboField13.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField13.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField13.Index = 0
        Me.cboField13.IsNonUSPhoneNumber = False
        Me.cboField13.IsPhoneNumber = False
        Me.cboField13.Location = New System.Drawing.Point(175, 61)
        Me.cboField13.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField13.Name = "cboField13"
        Me.cboField13.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField13.SelLength = 0
        Me.cboField13.SelStart = 0
        Me.cboField13.SelText = ""
        Me.cboField13.Size = New System.Drawing.Size(60, 21)
        Me.cboField13.TabIndex = 18
        '
        'cboField12
        '
        Me.cboField12.AutoSize = True
        Me.cboField12.BackColor = System.Drawing.SystemColors.Window
        Me.cboField12.CanEdit = False
        Me.cboField12.DefaultValue = ""
        Me.cboField12.DisableAutotext = False
        Me.cboField12.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField12.FieldID = ""
        Me.cboField12.FieldKey = ""
        Me.cboField12.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField12.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField12.Index = 0
        Me.cboField12.IsNonUSPhoneNumber = False
        Me.cboField12.IsPhoneNumber = False
        Me.cboField12.Location = New System.Drawing.Point(139, 61)
        Me.cboField12.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField12.Name = "cboField12"
        Me.cboField12.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField12.SelLength = 0
        Me.cboField12.SelStart = 0
        Me.cboField12.SelText = ""
        Me.cboField12.Size = New System.Drawing.Size(36, 21)
        Me.cboField12.TabIndex = 17
        '
        'cboField11
        '
        Me.cboField11.AutoSize = True
        Me.cboField11.BackColor = System.Drawing.SystemColors.Window
        Me.cboField11.CanEdit = False
        Me.cboField11.DefaultValue = ""
        Me.cboField11.DisableAutotext = False
        Me.cboField11.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField11.FieldID = ""
        Me.cboField11.FieldKey = ""
        Me.cboField11.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField11.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField11.Index = 0
        Me.cboField11.IsNonUSPhoneNumber = False
        Me.cboField11.IsPhoneNumber = False
        Me.cboField11.Location = New System.Drawing.Point(100, 61)
        Me.cboField11.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField11.Name = "cboField11"
        Me.cboField11.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField11.SelLength = 0
        Me.cboField11.SelStart = 0
        Me.cboField11.SelText = ""
        Me.cboField11.Size = New System.Drawing.Size(39, 21)
        Me.cboField11.TabIndex = 16
        '
        'cboField10
        '
        Me.cboField10.AutoSize = True
        Me.cboField10.BackColor = System.Drawing.SystemColors.Window
        Me.cboField10.CanEdit = False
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
        Me.cboField10.Location = New System.Drawing.Point(0, 61)
        Me.cboField10.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField10.Name = "cboField10"
        Me.cboField10.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField10.SelLength = 0
        Me.cboField10.SelStart = 0
        Me.cboField10.SelText = ""
        Me.cboField10.Size = New System.Drawing.Size(100, 21)
        Me.cboField10.TabIndex = 15
        '
        'cboField9
        '
        Me.cboField9.AutoSize = True
        Me.cboField9.BackColor = System.Drawing.SystemColors.Window
        Me.cboField9.CanEdit = False
        Me.cboField9.DefaultValue = ""
        Me.cboField9.DisableAutotext = False
        Me.cboField9.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField9.FieldID = ""
        Me.cboField9.FieldKey = ""
        Me.cboField9.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField9.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField9.Index = 0
        Me.cboField9.IsNonUSPhoneNumber = False
        Me.cboField9.IsPhoneNumber = False
        Me.cboField9.Location = New System.Drawing.Point(235, 39)
        Me.cboField9.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField9.Name = "cboField9"
        Me.cboField9.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField9.SelLength = 0
        Me.cboField9.SelStart = 0
        Me.cboField9.SelText = ""
        Me.cboField9.Size = New System.Drawing.Size(34, 21)
        Me.cboField9.TabIndex = 14
        '
        'cboField8
        '
        Me.cboField8.AutoSize = True
        Me.cboField8.BackColor = System.Drawing.SystemColors.Window
        Me.cboField8.CanEdit = False
        Me.cboField8.DefaultValue = ""
        Me.cboField8.DisableAutotext = False
        Me.cboField8.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField8.FieldID = ""
        Me.cboField8.FieldKey = ""
        Me.cboField8.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField8.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField8.Index = 0
        Me.cboField8.IsNonUSPhoneNumber = False
        Me.cboField8.IsPhoneNumber = False
        Me.cboField8.Location = New System.Drawing.Point(175, 39)
        Me.cboField8.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField8.Name = "cboField8"
        Me.cboField8.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField8.SelLength = 0
        Me.cboField8.SelStart = 0
        Me.cboField8.SelText = ""
        Me.cboField8.Size = New System.Drawing.Size(60, 21)
        Me.cboField8.TabIndex = 13
        '
        'cboField7
        '
        Me.cboField7.AutoSize = True
        Me.cboField7.BackColor = System.Drawing.SystemColors.Window
        Me.cboField7.CanEdit = False
        Me.cboField7.DefaultValue = ""
        Me.cboField7.DisableAutotext = False
        Me.cboField7.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField7.FieldID = ""
        Me.cboField7.FieldKey = ""
        Me.cboField7.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField7.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField7.Index = 0
        Me.cboField7.IsNonUSPhoneNumber = False
        Me.cboField7.IsPhoneNumber = False
        Me.cboField7.Location = New System.Drawing.Point(139, 39)
        Me.cboField7.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField7.Name = "cboField7"
        Me.cboField7.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField7.SelLength = 0
        Me.cboField7.SelStart = 0
        Me.cboField7.SelText = ""
        Me.cboField7.Size = New System.Drawing.Size(36, 21)
        Me.cboField7.TabIndex = 12
        '
        'cboField6
        '
        Me.cboField6.AutoSize = True
        Me.cboField6.BackColor = System.Drawing.SystemColors.Window
        Me.cboField6.CanEdit = False
        Me.cboField6.DefaultValue = ""
        Me.cboField6.DisableAutotext = False
        Me.cboField6.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField6.FieldID = ""
        Me.cboField6.FieldKey = ""
        Me.cboField6.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField6.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField6.Index = 0
        Me.cboField6.IsNonUSPhoneNumber = False
        Me.cboField6.IsPhoneNumber = False
        Me.cboField6.Location = New System.Drawing.Point(100, 39)
        Me.cboField6.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField6.Name = "cboField6"
        Me.cboField6.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField6.SelLength = 0
        Me.cboField6.SelStart = 0
        Me.cboField6.SelText = ""
        Me.cboField6.Size = New System.Drawing.Size(39, 21)
        Me.cboField6.TabIndex = 11
        '
        'cboField5
        '
        Me.cboField5.AutoSize = True
        Me.cboField5.BackColor = System.Drawing.SystemColors.Window
        Me.cboField5.CanEdit = False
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
        Me.cboField5.Location = New System.Drawing.Point(0, 39)
        Me.cboField5.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField5.Name = "cboField5"
        Me.cboField5.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField5.SelLength = 0
        Me.cboField5.SelStart = 0
        Me.cboField5.SelText = ""
        Me.cboField5.Size = New System.Drawing.Size(100, 21)
        Me.cboField5.TabIndex = 10
        '
        'cboField4
        '
        Me.cboField4.AutoSize = True
        Me.cboField4.BackColor = System.Drawing.SystemColors.Window
        Me.cboField4.CanEdit = False
        Me.cboField4.DefaultValue = ""
        Me.cboField4.DisableAutotext = False
        Me.cboField4.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField4.FieldID = ""
        Me.cboField4.FieldKey = ""
        Me.cboField4.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField4.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField4.Index = 0
        Me.cboField4.IsNonUSPhoneNumber = False
        Me.cboField4.IsPhoneNumber = False
        Me.cboField4.Location = New System.Drawing.Point(235, 17)
        Me.cboField4.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField4.Name = "cboField4"
        Me.cboField4.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField4.SelLength = 0
        Me.cboField4.SelStart = 0
        Me.cboField4.SelText = ""
        Me.cboField4.Size = New System.Drawing.Size(34, 21)
        Me.cboField4.TabIndex = 9
        '
        'cboField3
        '
        Me.cboField3.AutoSize = True
        Me.cboField3.BackColor = System.Drawing.SystemColors.Window
        Me.cboField3.CanEdit = False
        Me.cboField3.DefaultValue = ""
        Me.cboField3.DisableAutotext = False
        Me.cboField3.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField3.FieldID = ""
        Me.cboField3.FieldKey = ""
        Me.cboField3.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField3.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField3.Index = 0
        Me.cboField3.IsNonUSPhoneNumber = False
        Me.cboField3.IsPhoneNumber = False
        Me.cboField3.Location = New System.Drawing.Point(175, 17)
        Me.cboField3.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField3.Name = "cboField3"
        Me.cboField3.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField3.SelLength = 0
        Me.cboField3.SelStart = 0
        Me.cboField3.SelText = ""
        Me.cboField3.Size = New System.Drawing.Size(60, 21)
        Me.cboField3.TabIndex = 8
        '
        'cboField2
        '
        Me.cboField2.AutoSize = True
        Me.cboField2.BackColor = System.Drawing.SystemColors.Window
        Me.cboField2.CanEdit = False
        Me.cboField2.DefaultValue = ""
        Me.cboField2.DisableAutotext = False
        Me.cboField2.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField2.FieldID = ""
        Me.cboField2.FieldKey = ""
        Me.cboField2.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField2.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField2.Index = 0
        Me.cboField2.IsNonUSPhoneNumber = False
        Me.cboField2.IsPhoneNumber = False
        Me.cboField2.Location = New System.Drawing.Point(139, 17)
        Me.cboField2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField2.Name = "cboField2"
        Me.cboField2.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField2.SelLength = 0
        Me.cboField2.SelStart = 0
        Me.cboField2.SelText = ""
        Me.cboField2.Size = New System.Drawing.Size(36, 21)
        Me.cboField2.TabIndex = 7
        '
        'cboField1
        '
        Me.cboField1.AutoSize = True
        Me.cboField1.BackColor = System.Drawing.SystemColors.Window
        Me.cboField1.CanEdit = False
        Me.cboField1.DefaultValue = ""
        Me.cboField1.DisableAutotext = False
        Me.cboField1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboField1.FieldID = ""
        Me.cboField1.FieldKey = ""
        Me.cboField1.FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
        Me.cboField1.FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
        Me.cboField1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboField1.Index = 0
        Me.cboField1.IsNonUSPhoneNumber = False
        Me.cboField1.IsPhoneNumber = False
        Me.cboField1.Location = New System.Drawing.Point(100, 17)
        Me.cboField1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField1.Name = "cboField1"
        Me.cboField1.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField1.SelLength = 0
        Me.cboField1.SelStart = 0
        Me.cboField1.SelText = ""
        Me.cboField1.Size = New System.Drawing.Size(39, 21)
        Me.cboField1.TabIndex = 6
        '
        'cboField0
        '
        Me.cboField0.AutoSize = True
        Me.cboField0.BackColor = System.Drawing.SystemColors.Window
        Me.cboField0.CanEdit = False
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
        Me.cboField0.Location = New System.Drawing.Point(0, 17)
        Me.cboField0.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.cboField0.Name = "cboField0"
        Me.cboField0.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField0.SelLength = 0
        Me.cboField0.SelStart = 0
        Me.cboField0.SelText = ""
        Me.cboField0.Size = New System.Drawing.Size(100, 21)
        Me.cboField0.TabIndex = 5
        '
        'apiContactPhonesThin
        '
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "apiContactPhonesThin"
        Me.Size = New System.Drawing.Size(269, 109)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cboField0 As rbComboBoxThin
    Private WithEvents cboField1 As rbTextBoxThin
    Private WithEvents cboField2 As rbTextBoxThin
    Private WithEvents cboField3 As rbTextBoxThin
    Private WithEvents cboField4 As rbTextBoxThin
    Private WithEvents cboField5 As rbComboBoxThin
    Private WithEvents cboField6 As rbTextBoxThin
    Private WithEvents cboField7 As rbTextBoxThin
    Private WithEvents cboField8 As rbTextBoxThin
    Private WithEvents cboField9 As rbTextBoxThin
    Private WithEvents cboField10 As rbComboBoxThin
    Private WithEvents cboField11 As rbTextBoxThin
    Private WithEvents cboField12 As rbTextBoxThin
    Private WithEvents cboField13 As rbTextBoxThin
    Private WithEvents cboField14 As rbTextBoxThin
    Private WithEvents cboField15 As rbComboBoxThin
    Private WithEvents cboField16 As rbTextBoxThin
    Private WithEvents cboField17 As rbTextBoxThin
    Private WithEvents cboField18 As rbTextBoxThin
    Private WithEvents cboField19 As rbTextBoxThin
    Private WithEvents lblPhoneExt As System.Windows.Forms.Label
    Private WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Private WithEvents lblPhoneArea As System.Windows.Forms.Label
    Private WithEvents lblPhoneCountry As System.Windows.Forms.Label
    Private WithEvents lblPhoneType As System.Windows.Forms.Label
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
