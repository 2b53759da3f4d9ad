Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportOptionsForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportOptionsForm))
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkMerge = New System.Windows.Forms.CheckBox()
        Me.GroupBoxDups = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkMergeCategory = New System.Windows.Forms.CheckBox()
        Me.chkMergeAddress = New System.Windows.Forms.CheckBox()
        Me.chkMergePhone = New System.Windows.Forms.CheckBox()
        Me.lblMerge = New System.Windows.Forms.Label()
        Me.chkDupName = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkDupEmail = New System.Windows.Forms.CheckBox()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.GroupBoxDups.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(342, 2)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(88, 34)
        Me.btnBack.TabIndex = 17
        Me.btnBack.Text = "<< Back"
        Me.ToolTip1.SetToolTip(Me.btnBack, "Go back to the previous step.")
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(530, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 34)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(436, 2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 34)
        Me.btnNext.TabIndex = 15
        Me.btnNext.Text = "Next >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'chkMerge
        '
        Me.chkMerge.AutoSize = True
        Me.chkMerge.Enabled = False
        Me.chkMerge.Location = New System.Drawing.Point(41, 184)
        Me.chkMerge.Name = "chkMerge"
        Me.chkMerge.Size = New System.Drawing.Size(463, 21)
        Me.chkMerge.TabIndex = 19
        Me.chkMerge.Text = "Merge the following data from the import contact into the existing contact:"
        Me.chkMerge.UseVisualStyleBackColor = True
        '
        'GroupBoxDups
        '
        Me.GroupBoxDups.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBoxDups.Controls.Add(Me.lblMerge)
        Me.GroupBoxDups.Controls.Add(Me.chkMerge)
        Me.GroupBoxDups.Controls.Add(Me.chkDupName)
        Me.GroupBoxDups.Controls.Add(Me.Label1)
        Me.GroupBoxDups.Controls.Add(Me.chkDupEmail)
        Me.GroupBoxDups.Location = New System.Drawing.Point(15, 147)
        Me.GroupBoxDups.Name = "GroupBoxDups"
        Me.GroupBoxDups.Size = New System.Drawing.Size(593, 345)
        Me.GroupBoxDups.TabIndex = 20
        Me.GroupBoxDups.TabStop = False
        Me.GroupBoxDups.Text = "Check for Duplicate Contacts"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkMergeCategory, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkMergeAddress, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkMergePhone, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(82, 226)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 113)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'chkMergeCategory
        '
        Me.chkMergeCategory.AutoSize = True
        Me.chkMergeCategory.Enabled = False
        Me.chkMergeCategory.Location = New System.Drawing.Point(3, 57)
        Me.chkMergeCategory.Name = "chkMergeCategory"
        Me.chkMergeCategory.Size = New System.Drawing.Size(90, 21)
        Me.chkMergeCategory.TabIndex = 23
        Me.chkMergeCategory.Text = "Categories"
        Me.chkMergeCategory.UseVisualStyleBackColor = True
        '
        'chkMergeAddress
        '
        Me.chkMergeAddress.AutoSize = True
        Me.chkMergeAddress.Enabled = False
        Me.chkMergeAddress.Location = New System.Drawing.Point(3, 3)
        Me.chkMergeAddress.Name = "chkMergeAddress"
        Me.chkMergeAddress.Size = New System.Drawing.Size(126, 21)
        Me.chkMergeAddress.TabIndex = 20
        Me.chkMergeAddress.Text = "Street Addresses"
        Me.chkMergeAddress.UseVisualStyleBackColor = True
        '
        'chkMergePhone
        '
        Me.chkMergePhone.AutoSize = True
        Me.chkMergePhone.Enabled = False
        Me.chkMergePhone.Location = New System.Drawing.Point(3, 30)
        Me.chkMergePhone.Name = "chkMergePhone"
        Me.chkMergePhone.Size = New System.Drawing.Size(121, 21)
        Me.chkMergePhone.TabIndex = 21
        Me.chkMergePhone.Text = "Phone Numbers"
        Me.chkMergePhone.UseVisualStyleBackColor = True
        '
        'lblMerge
        '
        Me.lblMerge.AutoSize = True
        Me.lblMerge.Location = New System.Drawing.Point(21, 153)
        Me.lblMerge.Name = "lblMerge"
        Me.lblMerge.Size = New System.Drawing.Size(261, 17)
        Me.lblMerge.TabIndex = 3
        Me.lblMerge.Text = "When an existing duplicate contact is found"
        '
        'chkDupName
        '
        Me.chkDupName.AutoSize = True
        Me.chkDupName.Enabled = False
        Me.chkDupName.Location = New System.Drawing.Point(76, 97)
        Me.chkDupName.Name = "chkDupName"
        Me.chkDupName.Size = New System.Drawing.Size(322, 21)
        Me.chkDupName.TabIndex = 2
        Me.chkDupName.Text = "and the exact same (non-blank) first and last name"
        Me.chkDupName.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(281, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "An existing contact is considered a duplicate if:"
        '
        'chkDupEmail
        '
        Me.chkDupEmail.AutoSize = True
        Me.chkDupEmail.Location = New System.Drawing.Point(41, 63)
        Me.chkDupEmail.Name = "chkDupEmail"
        Me.chkDupEmail.Size = New System.Drawing.Size(440, 21)
        Me.chkDupEmail.TabIndex = 0
        Me.chkDupEmail.Text = "It has exact same primary (first) email address as the contact to import"
        Me.chkDupEmail.UseVisualStyleBackColor = True
        '
        'lblHeading
        '
        Me.lblHeading.Location = New System.Drawing.Point(18, 54)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(582, 90)
        Me.lblHeading.TabIndex = 21
        Me.lblHeading.Text = resources.GetString("lblHeading.Text")
        '
        'ImportOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(620, 504)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.GroupBoxDups)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(636, 500)
        Me.Name = "ImportOptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Options"
        Me.GroupBoxDups.ResumeLayout(False)
        Me.GroupBoxDups.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnBack As Button
    Private WithEvents ToolTip1 As ToolTip
    Private WithEvents btnCancel As Button
    Private WithEvents btnNext As Button
    Friend WithEvents chkMerge As CheckBox
    Friend WithEvents GroupBoxDups As GroupBox
    Friend WithEvents lblMerge As Label
    Friend WithEvents chkDupName As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chkDupEmail As CheckBox
    Friend WithEvents lblHeading As Label
    Friend WithEvents chkMergePhone As CheckBox
    Friend WithEvents chkMergeAddress As CheckBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents chkMergeCategory As CheckBox
End Class
End Namespace
