Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactNameThin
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
        Me.chkCompLinked = New System.Windows.Forms.CheckBox()
        Me.cboField0 = New QUAVABEX.rbComboBoxThin()
        Me.cboField1 = New QUAVABEX.rbComboBoxThin()
        Me.cboField2 = New QUAVABEX.rbComboBoxThin()
        Me.cboField3 = New QUAVABEX.rbComboBoxThin()
        Me.cboField4 = New QUAVABEX.rbComboBoxThin()
        Me.cboField5 = New QUAVABEX.rbComboBoxThin()
        Me.cboField6 = New QUAVABEX.rbComboBoxThin()
        Me.cboField7 = New QUAVABEX.rbComboBoxThin()
        Me.lblField7 = New System.Windows.Forms.Label()
        Me.lblField6 = New System.Windows.Forms.Label()
        Me.lblField0 = New System.Windows.Forms.Label()
        Me.lblField1 = New System.Windows.Forms.Label()
        Me.lblField2 = New System.Windows.Forms.Label()
        Me.lblField3 = New System.Windows.Forms.Label()
        Me.lblField4 = New System.Windows.Forms.Label()
        Me.lblField5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCompLinked
        '
        Me.chkCompLinked.AutoSize = True
        Me.chkCompLinked.BackColor = System.Drawing.SystemColors.Control
        Me.chkCompLinked.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCompLinked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCompLinked.Location = New System.Drawing.Point(121, 138)
        Me.chkCompLinked.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.chkCompLinked.Name = "chkCompLinked"
        Me.chkCompLinked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCompLinked.Size = New System.Drawing.Size(64, 21)
        Me.chkCompLinked.TabIndex = 13
        Me.chkCompLinked.Text = "Linked"
        Me.chkCompLinked.UseVisualStyleBackColor = True
        '
        'cboField0
        '
        Me.cboField0.AutoSize = True
        Me.cboField0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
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
        Me.cboField0.Location = New System.Drawing.Point(74, 0)
        Me.cboField0.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField0.Name = "cboField0"
        Me.cboField0.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField0.SelLength = 0
        Me.cboField0.SelStart = 0
        Me.cboField0.SelText = ""
        Me.cboField0.Size = New System.Drawing.Size(114, 22)
        Me.cboField0.TabIndex = 1
        '
        'cboField1
        '
        Me.cboField1.AutoSize = True
        Me.cboField1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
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
        Me.cboField1.Location = New System.Drawing.Point(74, 22)
        Me.cboField1.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField1.Name = "cboField1"
        Me.cboField1.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField1.SelLength = 0
        Me.cboField1.SelStart = 0
        Me.cboField1.SelText = ""
        Me.cboField1.Size = New System.Drawing.Size(114, 22)
        Me.cboField1.TabIndex = 3
        '
        'cboField2
        '
        Me.cboField2.AutoSize = True
        Me.cboField2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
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
        Me.cboField2.Location = New System.Drawing.Point(74, 44)
        Me.cboField2.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField2.Name = "cboField2"
        Me.cboField2.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField2.SelLength = 0
        Me.cboField2.SelStart = 0
        Me.cboField2.SelText = ""
        Me.cboField2.Size = New System.Drawing.Size(114, 22)
        Me.cboField2.TabIndex = 5
        '
        'cboField3
        '
        Me.cboField3.AutoSize = True
        Me.cboField3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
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
        Me.cboField3.Location = New System.Drawing.Point(74, 66)
        Me.cboField3.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField3.Name = "cboField3"
        Me.cboField3.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField3.SelLength = 0
        Me.cboField3.SelStart = 0
        Me.cboField3.SelText = ""
        Me.cboField3.Size = New System.Drawing.Size(114, 22)
        Me.cboField3.TabIndex = 7
        '
        'cboField4
        '
        Me.cboField4.AutoSize = True
        Me.cboField4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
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
        Me.cboField4.Location = New System.Drawing.Point(74, 88)
        Me.cboField4.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField4.Name = "cboField4"
        Me.cboField4.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField4.SelLength = 0
        Me.cboField4.SelStart = 0
        Me.cboField4.SelText = ""
        Me.cboField4.Size = New System.Drawing.Size(114, 22)
        Me.cboField4.TabIndex = 9
        '
        'cboField5
        '
        Me.cboField5.AutoSize = True
        Me.cboField5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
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
        Me.cboField5.Location = New System.Drawing.Point(74, 110)
        Me.cboField5.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField5.Name = "cboField5"
        Me.cboField5.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField5.SelLength = 0
        Me.cboField5.SelStart = 0
        Me.cboField5.SelText = ""
        Me.cboField5.Size = New System.Drawing.Size(114, 22)
        Me.cboField5.TabIndex = 11
        '
        'cboField6
        '
        Me.cboField6.AutoSize = True
        Me.cboField6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cboField6.BackColor = System.Drawing.SystemColors.Window
        Me.cboField6.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField6, 3)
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
        Me.cboField6.Location = New System.Drawing.Point(0, 162)
        Me.cboField6.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField6.Name = "cboField6"
        Me.cboField6.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField6.SelLength = 0
        Me.cboField6.SelStart = 0
        Me.cboField6.SelText = ""
        Me.cboField6.Size = New System.Drawing.Size(188, 22)
        Me.cboField6.TabIndex = 14
        '
        'cboField7
        '
        Me.cboField7.AutoSize = True
        Me.cboField7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cboField7.BackColor = System.Drawing.SystemColors.Window
        Me.cboField7.CanEdit = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboField7, 3)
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
        Me.cboField7.Location = New System.Drawing.Point(0, 210)
        Me.cboField7.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField7.Name = "cboField7"
        Me.cboField7.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField7.SelLength = 0
        Me.cboField7.SelStart = 0
        Me.cboField7.SelText = ""
        Me.cboField7.Size = New System.Drawing.Size(188, 22)
        Me.cboField7.TabIndex = 16
        '
        'lblField7
        '
        Me.lblField7.AutoSize = True
        Me.lblField7.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblField7, 2)
        Me.lblField7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField7.Location = New System.Drawing.Point(3, 190)
        Me.lblField7.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.lblField7.Name = "lblField7"
        Me.lblField7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField7.Size = New System.Drawing.Size(77, 17)
        Me.lblField7.TabIndex = 15
        Me.lblField7.Text = "Referred by"
        '
        'lblField6
        '
        Me.lblField6.AutoSize = True
        Me.lblField6.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblField6, 2)
        Me.lblField6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField6.Location = New System.Drawing.Point(3, 140)
        Me.lblField6.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lblField6.Name = "lblField6"
        Me.lblField6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField6.Size = New System.Drawing.Size(104, 17)
        Me.lblField6.TabIndex = 12
        Me.lblField6.Text = "Company Listing"
        '
        'lblField0
        '
        Me.lblField0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField0.AutoSize = True
        Me.lblField0.BackColor = System.Drawing.SystemColors.Control
        Me.lblField0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField0.Location = New System.Drawing.Point(10, 1)
        Me.lblField0.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField0.Name = "lblField0"
        Me.lblField0.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField0.Size = New System.Drawing.Size(64, 18)
        Me.lblField0.TabIndex = 0
        Me.lblField0.Text = "Title (Mr.)"
        '
        'lblField1
        '
        Me.lblField1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField1.AutoSize = True
        Me.lblField1.BackColor = System.Drawing.SystemColors.Control
        Me.lblField1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField1.Location = New System.Drawing.Point(42, 23)
        Me.lblField1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField1.Name = "lblField1"
        Me.lblField1.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField1.Size = New System.Drawing.Size(32, 18)
        Me.lblField1.TabIndex = 2
        Me.lblField1.Text = "First"
        '
        'lblField2
        '
        Me.lblField2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField2.AutoSize = True
        Me.lblField2.BackColor = System.Drawing.SystemColors.Control
        Me.lblField2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField2.Location = New System.Drawing.Point(25, 45)
        Me.lblField2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField2.Name = "lblField2"
        Me.lblField2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField2.Size = New System.Drawing.Size(49, 18)
        Me.lblField2.TabIndex = 4
        Me.lblField2.Text = "Middle"
        '
        'lblField3
        '
        Me.lblField3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField3.AutoSize = True
        Me.lblField3.BackColor = System.Drawing.SystemColors.Control
        Me.lblField3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField3.Location = New System.Drawing.Point(43, 67)
        Me.lblField3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField3.Name = "lblField3"
        Me.lblField3.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField3.Size = New System.Drawing.Size(31, 18)
        Me.lblField3.TabIndex = 6
        Me.lblField3.Text = "Last"
        '
        'lblField4
        '
        Me.lblField4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField4.AutoSize = True
        Me.lblField4.BackColor = System.Drawing.SystemColors.Control
        Me.lblField4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField4.Location = New System.Drawing.Point(0, 89)
        Me.lblField4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField4.Name = "lblField4"
        Me.lblField4.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField4.Size = New System.Drawing.Size(74, 18)
        Me.lblField4.TabIndex = 8
        Me.lblField4.Text = "Post (Ph.D.)"
        '
        'lblField5
        '
        Me.lblField5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblField5.AutoSize = True
        Me.lblField5.BackColor = System.Drawing.SystemColors.Control
        Me.lblField5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblField5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblField5.Location = New System.Drawing.Point(9, 111)
        Me.lblField5.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField5.Name = "lblField5"
        Me.lblField5.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblField5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblField5.Size = New System.Drawing.Size(65, 18)
        Me.lblField5.TabIndex = 10
        Me.lblField5.Text = "Nickname"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblField0, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkCompLinked, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField7, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField6, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField0, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblField7, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(188, 232)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'apiContactNameThin
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "apiContactNameThin"
        Me.Size = New System.Drawing.Size(188, 232)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkCompLinked As System.Windows.Forms.CheckBox
    Private WithEvents cboField0 As rbComboBoxThin
    Private WithEvents cboField1 As rbComboBoxThin
    Private WithEvents cboField2 As rbComboBoxThin
    Private WithEvents cboField3 As rbComboBoxThin
    Private WithEvents cboField4 As rbComboBoxThin
    Private WithEvents cboField5 As rbComboBoxThin
    Private WithEvents cboField6 As rbComboBoxThin
    Private WithEvents cboField7 As rbComboBoxThin
    Private WithEvents lblField7 As System.Windows.Forms.Label
    Private WithEvents lblField6 As System.Windows.Forms.Label
    Private WithEvents lblField0 As System.Windows.Forms.Label
    Private WithEvents lblField1 As System.Windows.Forms.Label
    Private WithEvents lblField2 As System.Windows.Forms.Label
    Private WithEvents lblField3 As System.Windows.Forms.Label
    Private WithEvents lblField4 As System.Windows.Forms.Label
    Private WithEvents lblField5 As System.Windows.Forms.Label
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
End Namespace
