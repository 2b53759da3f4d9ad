Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactWebThin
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
        Me.cboField0 = New QUAVABEX.rbComboBoxThin()
        Me.cboField1 = New QUAVABEX.rbTextBoxThin()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.cboField0.Location = New System.Drawing.Point(0, 0)
        Me.cboField0.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField0.Name = "cboField0"
        Me.cboField0.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField0.SelLength = 0
        Me.cboField0.SelStart = 0
        Me.cboField0.SelText = ""
        Me.cboField0.Size = New System.Drawing.Size(49, 21)
        Me.cboField0.TabIndex = 0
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
        Me.cboField1.Location = New System.Drawing.Point(49, 0)
        Me.cboField1.Margin = New System.Windows.Forms.Padding(0)
        Me.cboField1.Name = "cboField1"
        Me.cboField1.Padding = New System.Windows.Forms.Padding(1)
        Me.cboField1.SelLength = 0
        Me.cboField1.SelStart = 0
        Me.cboField1.SelText = ""
        Me.cboField1.Size = New System.Drawing.Size(100, 21)
        Me.cboField1.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboField0, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboField1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(149, 21)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'apiContactWebThin
        '
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "apiContactWebThin"
        Me.Size = New System.Drawing.Size(149, 22)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cboField0 As rbComboBoxThin
    Private WithEvents cboField1 As rbTextBoxThin
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
End Namespace
