Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMCampaignGroupEditApi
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageName = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPageCampaigns = New System.Windows.Forms.TabPage()
        Me.btnAdd1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lstCampaigns = New System.Windows.Forms.ListBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPageName.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPageCampaigns.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(447, 54)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 34)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(447, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(79, 34)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageName)
        Me.TabControl1.Controls.Add(Me.TabPageCampaigns)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 406)
        Me.TabControl1.TabIndex = 6
        '
        'TabPageName
        '
        Me.TabPageName.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPageName.Location = New System.Drawing.Point(4, 26)
        Me.TabPageName.Name = "TabPageName"
        Me.TabPageName.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageName.Size = New System.Drawing.Size(423, 376)
        Me.TabPageName.TabIndex = 0
        Me.TabPageName.Text = "Name"
        Me.TabPageName.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtDescription, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtName, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 4)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(404, 362)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblName, 2)
        Me.lblName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(3, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(44, 17)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtDescription, 2)
        Me.txtDescription.Location = New System.Drawing.Point(3, 176)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(398, 25)
        Me.txtDescription.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Location = New System.Drawing.Point(3, 17)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(398, 34)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Enter a name that is unique for this group of campaigns. (This value is required." & _
    ")"
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Location = New System.Drawing.Point(3, 129)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(398, 34)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Use the description to further clarify the name of this campaign group. (This val" & _
    "ue is optional.)"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtName, 2)
        Me.txtName.Location = New System.Drawing.Point(3, 64)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(398, 25)
        Me.txtName.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label11, 2)
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 112)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 20, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 17)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Description"
        '
        'TabPageCampaigns
        '
        Me.TabPageCampaigns.Controls.Add(Me.btnAdd1)
        Me.TabPageCampaigns.Controls.Add(Me.Label1)
        Me.TabPageCampaigns.Controls.Add(Me.btnRemove)
        Me.TabPageCampaigns.Controls.Add(Me.lstCampaigns)
        Me.TabPageCampaigns.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCampaigns.Name = "TabPageCampaigns"
        Me.TabPageCampaigns.Size = New System.Drawing.Size(423, 376)
        Me.TabPageCampaigns.TabIndex = 2
        Me.TabPageCampaigns.Text = "Campaigns"
        Me.TabPageCampaigns.UseVisualStyleBackColor = True
        '
        'btnAdd1
        '
        Me.btnAdd1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd1.Location = New System.Drawing.Point(256, 6)
        Me.btnAdd1.Name = "btnAdd1"
        Me.btnAdd1.Size = New System.Drawing.Size(79, 34)
        Me.btnAdd1.TabIndex = 4
        Me.btnAdd1.Text = "Add"
        Me.btnAdd1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Campaigns in the Group"
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.Location = New System.Drawing.Point(341, 6)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(79, 34)
        Me.btnRemove.TabIndex = 1
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lstCampaigns
        '
        Me.lstCampaigns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstCampaigns.FormattingEnabled = True
        Me.lstCampaigns.ItemHeight = 17
        Me.lstCampaigns.Location = New System.Drawing.Point(3, 44)
        Me.lstCampaigns.Name = "lstCampaigns"
        Me.lstCampaigns.Size = New System.Drawing.Size(417, 327)
        Me.lstCampaigns.Sorted = True
        Me.lstCampaigns.TabIndex = 0
        '
        'frmEMCampaignGroupEditApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(534, 422)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(550, 461)
        Me.Name = "frmEMCampaignGroupEditApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Marketing Campaign Group Editor"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageName.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPageCampaigns.ResumeLayout(False)
        Me.TabPageCampaigns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents btnCancel As Button
    Private WithEvents btnSave As Button
    Private WithEvents TabControl1 As TabControl
    Private WithEvents TabPageName As TabPage
    Private WithEvents txtDescription As TextBox
    Private WithEvents Label10 As Label
    Private WithEvents Label11 As Label
    Private WithEvents txtName As TextBox
    Private WithEvents Label9 As Label
    Private WithEvents lblName As Label
    Private WithEvents TabPageCampaigns As TabPage
    Private WithEvents TableLayoutPanel3 As TableLayoutPanel
    Private WithEvents Label1 As Label
    Private WithEvents btnRemove As Button
    Private WithEvents lstCampaigns As ListBox
    Private WithEvents btnAdd1 As Button
End Class
End Namespace
