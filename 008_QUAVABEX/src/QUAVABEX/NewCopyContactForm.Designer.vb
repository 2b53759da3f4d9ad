Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NewCopyContactForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkCopyAddress = New System.Windows.Forms.CheckBox()
        Me.chkCopyPhone = New System.Windows.Forms.CheckBox()
        Me.chkCopyEmail = New System.Windows.Forms.CheckBox()
        Me.chkCopyWeb = New System.Windows.Forms.CheckBox()
        Me.chkCopyCats = New System.Windows.Forms.CheckBox()
        Me.chkCopyFolders = New System.Windows.Forms.CheckBox()
        Me.chkCopyCustom = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.chkAutoText = New System.Windows.Forms.CheckBox()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.lblSubHeading = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnSaveAndFind = New System.Windows.Forms.Button()
        Me.btnSaveAndEdit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkAddToMyPB = New System.Windows.Forms.CheckBox()
        Me.txtLast = New QUAVABEX.FieldTextBox()
        Me.txtFirst = New QUAVABEX.FieldTextBox()
        Me.txtMiddle = New QUAVABEX.FieldTextBox()
        Me.txtTitle = New QUAVABEX.FieldTextBox()
        Me.txtPost = New QUAVABEX.FieldTextBox()
        Me.txtCompany = New QUAVABEX.FieldTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHeading, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSubHeading, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkAddToMyPB, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 33, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 561)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 93)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(678, 465)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyAddress, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyPhone, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyEmail, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyWeb, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyCats, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyFolders, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.chkCopyCustom, 1, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(342, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(333, 203)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(0, 6, 0, 3)
        Me.Label16.Size = New System.Drawing.Size(100, 29)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Data to Copy"
        '
        'chkCopyAddress
        '
        Me.chkCopyAddress.AutoSize = True
        Me.chkCopyAddress.Location = New System.Drawing.Point(3, 32)
        Me.chkCopyAddress.Name = "chkCopyAddress"
        Me.chkCopyAddress.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyAddress.Size = New System.Drawing.Size(100, 24)
        Me.chkCopyAddress.TabIndex = 18
        Me.chkCopyAddress.Text = "Addresses"
        Me.chkCopyAddress.UseVisualStyleBackColor = True
        '
        'chkCopyPhone
        '
        Me.chkCopyPhone.AutoSize = True
        Me.chkCopyPhone.Location = New System.Drawing.Point(3, 62)
        Me.chkCopyPhone.Name = "chkCopyPhone"
        Me.chkCopyPhone.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyPhone.Size = New System.Drawing.Size(81, 24)
        Me.chkCopyPhone.TabIndex = 19
        Me.chkCopyPhone.Text = "Phones"
        Me.chkCopyPhone.UseVisualStyleBackColor = True
        '
        'chkCopyEmail
        '
        Me.chkCopyEmail.AutoSize = True
        Me.chkCopyEmail.Location = New System.Drawing.Point(3, 92)
        Me.chkCopyEmail.Name = "chkCopyEmail"
        Me.chkCopyEmail.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyEmail.Size = New System.Drawing.Size(76, 24)
        Me.chkCopyEmail.TabIndex = 20
        Me.chkCopyEmail.Text = "Emails"
        Me.chkCopyEmail.UseVisualStyleBackColor = True
        '
        'chkCopyWeb
        '
        Me.chkCopyWeb.AutoSize = True
        Me.chkCopyWeb.Location = New System.Drawing.Point(3, 122)
        Me.chkCopyWeb.Name = "chkCopyWeb"
        Me.chkCopyWeb.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyWeb.Size = New System.Drawing.Size(91, 24)
        Me.chkCopyWeb.TabIndex = 21
        Me.chkCopyWeb.Text = "Websites"
        Me.chkCopyWeb.UseVisualStyleBackColor = True
        '
        'chkCopyCats
        '
        Me.chkCopyCats.AutoSize = True
        Me.chkCopyCats.Location = New System.Drawing.Point(169, 32)
        Me.chkCopyCats.Name = "chkCopyCats"
        Me.chkCopyCats.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyCats.Size = New System.Drawing.Size(102, 24)
        Me.chkCopyCats.TabIndex = 22
        Me.chkCopyCats.Text = "Categories"
        Me.chkCopyCats.UseVisualStyleBackColor = True
        '
        'chkCopyFolders
        '
        Me.chkCopyFolders.AutoSize = True
        Me.chkCopyFolders.Location = New System.Drawing.Point(169, 62)
        Me.chkCopyFolders.Name = "chkCopyFolders"
        Me.chkCopyFolders.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyFolders.Size = New System.Drawing.Size(112, 24)
        Me.chkCopyFolders.TabIndex = 23
        Me.chkCopyFolders.Text = "Folders/Lists"
        Me.chkCopyFolders.UseVisualStyleBackColor = True
        '
        'chkCopyCustom
        '
        Me.chkCopyCustom.AutoSize = True
        Me.chkCopyCustom.Location = New System.Drawing.Point(169, 92)
        Me.chkCopyCustom.Name = "chkCopyCustom"
        Me.chkCopyCustom.Padding = New System.Windows.Forms.Padding(12, 3, 0, 0)
        Me.chkCopyCustom.Size = New System.Drawing.Size(120, 24)
        Me.chkCopyCustom.TabIndex = 24
        Me.chkCopyCustom.Text = "Custom Fields"
        Me.chkCopyCustom.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.txtLast, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtFirst, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.txtMiddle, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtTitle, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtPost, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtCompany, 1, 6)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 7
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(333, 203)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(3, 176)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Company"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(3, 114)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Last"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(3, 58)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "First"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Location = New System.Drawing.Point(3, 86)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(64, 20)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Middle"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Location = New System.Drawing.Point(3, 30)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(64, 20)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Title (Mr.)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(73, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(151, 26)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Name and Company"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Location = New System.Drawing.Point(3, 142)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(64, 20)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Post (Jr.)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel2.SetColumnSpan(Me.TableLayoutPanel6, 2)
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chkAutoText, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 212)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(672, 250)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label26.Size = New System.Drawing.Size(51, 26)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Notes"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel6.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.txtNotes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 223)
        Me.Panel1.TabIndex = 18
        '
        'txtNotes
        '
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(672, 223)
        Me.txtNotes.TabIndex = 0
        '
        'chkAutoText
        '
        Me.chkAutoText.AutoSize = True
        Me.chkAutoText.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAutoText.Location = New System.Drawing.Point(449, 3)
        Me.chkAutoText.Name = "chkAutoText"
        Me.chkAutoText.Size = New System.Drawing.Size(220, 21)
        Me.chkAutoText.TabIndex = 19
        Me.chkAutoText.Text = "Disable Auto Text Formatting (F2)"
        Me.chkAutoText.UseVisualStyleBackColor = True
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Margin = New System.Windows.Forms.Padding(8, 8, 3, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(121, 17)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "New Copy Contact"
        '
        'lblSubHeading
        '
        Me.lblSubHeading.AutoSize = True
        Me.lblSubHeading.Location = New System.Drawing.Point(8, 33)
        Me.lblSubHeading.Margin = New System.Windows.Forms.Padding(8, 0, 6, 13)
        Me.lblSubHeading.Name = "lblSubHeading"
        Me.lblSubHeading.Size = New System.Drawing.Size(403, 17)
        Me.lblSubHeading.TabIndex = 1
        Me.lblSubHeading.Text = "A copy of the contact will be saved with the new contact name below."
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOK)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSaveAndFind)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSaveAndEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(692, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel1, 4)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(89, 251)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(3, 3)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 43)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnSaveAndFind
        '
        Me.btnSaveAndFind.Location = New System.Drawing.Point(3, 67)
        Me.btnSaveAndFind.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnSaveAndFind.Name = "btnSaveAndFind"
        Me.btnSaveAndFind.Size = New System.Drawing.Size(83, 53)
        Me.btnSaveAndFind.TabIndex = 0
        Me.btnSaveAndFind.Text = "Save and Find"
        Me.btnSaveAndFind.UseVisualStyleBackColor = True
        '
        'btnSaveAndEdit
        '
        Me.btnSaveAndEdit.Location = New System.Drawing.Point(3, 141)
        Me.btnSaveAndEdit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 18)
        Me.btnSaveAndEdit.Name = "btnSaveAndEdit"
        Me.btnSaveAndEdit.Size = New System.Drawing.Size(83, 53)
        Me.btnSaveAndEdit.TabIndex = 2
        Me.btnSaveAndEdit.Text = "Save and Edit"
        Me.btnSaveAndEdit.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(3, 215)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(83, 33)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkAddToMyPB
        '
        Me.chkAddToMyPB.AutoSize = True
        Me.chkAddToMyPB.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkAddToMyPB.Location = New System.Drawing.Point(441, 66)
        Me.chkAddToMyPB.Name = "chkAddToMyPB"
        Me.chkAddToMyPB.Size = New System.Drawing.Size(240, 21)
        Me.chkAddToMyPB.TabIndex = 2
        Me.chkAddToMyPB.Text = "Add New Contact to My Phone Book"
        Me.chkAddToMyPB.UseVisualStyleBackColor = True
        '
        'txtLast
        '
        Me.txtLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLast.DisableAutoText = False
        Me.txtLast.FieldTextFormat = FTEXTFORM.Normal
        Me.txtLast.IsPhoneNumber = False
        Me.txtLast.ListItems = Nothing
        Me.txtLast.Location = New System.Drawing.Point(73, 113)
        Me.txtLast.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtLast.Name = "txtLast"
        Me.txtLast.Size = New System.Drawing.Size(257, 25)
        Me.txtLast.TabIndex = 3
        '
        'txtFirst
        '
        Me.txtFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirst.DisableAutoText = False
        Me.txtFirst.FieldTextFormat = FTEXTFORM.Normal
        Me.txtFirst.IsPhoneNumber = False
        Me.txtFirst.ListItems = Nothing
        Me.txtFirst.Location = New System.Drawing.Point(73, 57)
        Me.txtFirst.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(257, 25)
        Me.txtFirst.TabIndex = 1
        '
        'txtMiddle
        '
        Me.txtMiddle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMiddle.DisableAutoText = False
        Me.txtMiddle.FieldTextFormat = FTEXTFORM.Normal
        Me.txtMiddle.IsPhoneNumber = False
        Me.txtMiddle.ListItems = Nothing
        Me.txtMiddle.Location = New System.Drawing.Point(73, 85)
        Me.txtMiddle.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtMiddle.Name = "txtMiddle"
        Me.txtMiddle.Size = New System.Drawing.Size(257, 25)
        Me.txtMiddle.TabIndex = 2
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.DisableAutoText = False
        Me.txtTitle.FieldTextFormat = FTEXTFORM.Normal
        Me.txtTitle.IsPhoneNumber = False
        Me.txtTitle.ListItems = Nothing
        Me.txtTitle.Location = New System.Drawing.Point(73, 29)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(257, 25)
        Me.txtTitle.TabIndex = 0
        '
        'txtPost
        '
        Me.txtPost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPost.DisableAutoText = False
        Me.txtPost.FieldTextFormat = FTEXTFORM.Normal
        Me.txtPost.IsPhoneNumber = False
        Me.txtPost.ListItems = Nothing
        Me.txtPost.Location = New System.Drawing.Point(73, 141)
        Me.txtPost.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.txtPost.Name = "txtPost"
        Me.txtPost.Size = New System.Drawing.Size(257, 25)
        Me.txtPost.TabIndex = 4
        '
        'txtCompany
        '
        Me.txtCompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompany.DisableAutoText = False
        Me.txtCompany.FieldTextFormat = FTEXTFORM.Normal
        Me.txtCompany.IsPhoneNumber = False
        Me.txtCompany.ListItems = Nothing
        Me.txtCompany.Location = New System.Drawing.Point(73, 175)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(257, 25)
        Me.txtCompany.TabIndex = 18
        '
        'NewCopyContactForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "NewCopyContactForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Copy Contact"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblSubHeading As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents txtLast As FieldTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtFirst As FieldTextBox
    Friend WithEvents txtMiddle As FieldTextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtTitle As FieldTextBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtNotes As New TextBox
    Friend WithEvents btnSaveAndEdit As Button
    Friend WithEvents btnSaveAndFind As Button
    Friend WithEvents txtPost As FieldTextBox
    Friend WithEvents lblHeading As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Label16 As Label
    Friend WithEvents chkCopyAddress As CheckBox
    Friend WithEvents chkCopyPhone As CheckBox
    Friend WithEvents chkCopyEmail As CheckBox
    Friend WithEvents chkCopyWeb As CheckBox
    Friend WithEvents chkCopyCats As CheckBox
    Friend WithEvents chkCopyFolders As CheckBox
    Friend WithEvents chkCopyCustom As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCompany As FieldTextBox
    Friend WithEvents chkAutoText As CheckBox
    Friend WithEvents chkAddToMyPB As CheckBox
End Class
End Namespace
