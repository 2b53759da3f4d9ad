Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMSelectItemApi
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
        Me.TabControlContacts = New System.Windows.Forms.TabControl()
        Me.TabPageFolder = New System.Windows.Forms.TabPage()
        Me.tvwFolders = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewFoldersNet()
        Me.TabPageMailingList = New System.Windows.Forms.TabPage()
        Me.tvwMailingLists = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewKeyFolders()
        Me.TabPageCat = New System.Windows.Forms.TabPage()
        Me.TabPageWebsite = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tvWebsites = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.cboWebsites = New System.Windows.Forms.ComboBox()
        Me.TabPageCampaign = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tvCampaigns = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.cboCampaigns = New System.Windows.Forms.ComboBox()
        Me.TabPageSR = New System.Windows.Forms.TabPage()
        Me.radSRContact = New System.Windows.Forms.RadioButton()
        Me.radSRChecked = New System.Windows.Forms.RadioButton()
        Me.radSRAll = New System.Windows.Forms.RadioButton()
        Me.TabPageCampaignGroup = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tvCampaignGroups = New QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect()
        Me.cboCampaignGroups = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tvCat = New System.Windows.Forms.TreeView()
        Me.TabControlContacts.SuspendLayout()
        Me.TabPageFolder.SuspendLayout()
        Me.TabPageMailingList.SuspendLayout()
        Me.TabPageCat.SuspendLayout()
        Me.TabPageWebsite.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPageCampaign.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPageSR.SuspendLayout()
        Me.TabPageCampaignGroup.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlContacts
        '
        Me.TabControlContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlContacts.Controls.Add(Me.TabPageFolder)
        Me.TabControlContacts.Controls.Add(Me.TabPageMailingList)
        Me.TabControlContacts.Controls.Add(Me.TabPageCat)
        Me.TabControlContacts.Controls.Add(Me.TabPageWebsite)
        Me.TabControlContacts.Controls.Add(Me.TabPageCampaign)
        Me.TabControlContacts.Controls.Add(Me.TabPageSR)
        Me.TabControlContacts.Controls.Add(Me.TabPageCampaignGroup)
        Me.TabControlContacts.Location = New System.Drawing.Point(2, 2)
        Me.TabControlContacts.Name = "TabControlContacts"
        Me.TabControlContacts.SelectedIndex = 0
        Me.TabControlContacts.Size = New System.Drawing.Size(449, 419)
        Me.TabControlContacts.TabIndex = 39
        '
        'TabPageFolder
        '
        Me.TabPageFolder.Controls.Add(Me.tvwFolders)
        Me.TabPageFolder.Location = New System.Drawing.Point(4, 26)
        Me.TabPageFolder.Name = "TabPageFolder"
        Me.TabPageFolder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFolder.Size = New System.Drawing.Size(441, 389)
        Me.TabPageFolder.TabIndex = 0
        Me.TabPageFolder.Text = "Folders"
        Me.TabPageFolder.UseVisualStyleBackColor = True
        '
        'tvwFolders
        '
        Me.tvwFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwFolders.HideSelection = False
        Me.tvwFolders.Location = New System.Drawing.Point(3, 3)
        Me.tvwFolders.Name = "tvwFolders"
        Me.tvwFolders.Size = New System.Drawing.Size(435, 383)
        Me.tvwFolders.TabIndex = 0
        '
        'TabPageMailingList
        '
        Me.TabPageMailingList.Controls.Add(Me.tvwMailingLists)
        Me.TabPageMailingList.Location = New System.Drawing.Point(4, 26)
        Me.TabPageMailingList.Name = "TabPageMailingList"
        Me.TabPageMailingList.Size = New System.Drawing.Size(441, 389)
        Me.TabPageMailingList.TabIndex = 4
        Me.TabPageMailingList.Text = "Mailing Lists"
        Me.TabPageMailingList.UseVisualStyleBackColor = True
        '
        'tvwMailingLists
        '
        Me.tvwMailingLists.CheckboxIsFolder = True
        Me.tvwMailingLists.CheckboxIsFolderBlue = False
        Me.tvwMailingLists.CheckboxIsFolderRed = False
        Me.tvwMailingLists.CheckboxIsGreen = False
        Me.tvwMailingLists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwMailingLists.HideSelection = False
        Me.tvwMailingLists.HotTracking = True
        Me.tvwMailingLists.Location = New System.Drawing.Point(0, 0)
        Me.tvwMailingLists.Name = "tvwMailingLists"
        Me.tvwMailingLists.PropagateCheckboxes = True
        Me.tvwMailingLists.Size = New System.Drawing.Size(441, 389)
        Me.tvwMailingLists.TabIndex = 0
        '
        'TabPageCat
        '
        Me.TabPageCat.Controls.Add(Me.tvCat)
        Me.TabPageCat.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCat.Name = "TabPageCat"
        Me.TabPageCat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCat.Size = New System.Drawing.Size(441, 389)
        Me.TabPageCat.TabIndex = 1
        Me.TabPageCat.Text = "Categories"
        Me.TabPageCat.UseVisualStyleBackColor = True
        '
        'TabPageWebsite
        '
        Me.TabPageWebsite.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPageWebsite.Location = New System.Drawing.Point(4, 26)
        Me.TabPageWebsite.Name = "TabPageWebsite"
        Me.TabPageWebsite.Size = New System.Drawing.Size(441, 389)
        Me.TabPageWebsite.TabIndex = 5
        Me.TabPageWebsite.Text = "Marketing Website Folders"
        Me.TabPageWebsite.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.tvWebsites, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cboWebsites, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(441, 389)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'tvWebsites
        '
        Me.tvWebsites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvWebsites.HideSelection = False
        Me.tvWebsites.Location = New System.Drawing.Point(3, 34)
        Me.tvWebsites.Name = "tvWebsites"
        Me.tvWebsites.Size = New System.Drawing.Size(435, 354)
        Me.tvWebsites.TabIndex = 1
        '
        'cboWebsites
        '
        Me.cboWebsites.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboWebsites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebsites.FormattingEnabled = True
        Me.cboWebsites.Location = New System.Drawing.Point(3, 3)
        Me.cboWebsites.Name = "cboWebsites"
        Me.cboWebsites.Size = New System.Drawing.Size(435, 25)
        Me.cboWebsites.TabIndex = 0
        '
        'TabPageCampaign
        '
        Me.TabPageCampaign.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageCampaign.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCampaign.Name = "TabPageCampaign"
        Me.TabPageCampaign.Size = New System.Drawing.Size(441, 389)
        Me.TabPageCampaign.TabIndex = 2
        Me.TabPageCampaign.Text = "Sent Email Campaign Folders"
        Me.TabPageCampaign.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tvCampaigns, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCampaigns, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(441, 389)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tvCampaigns
        '
        Me.tvCampaigns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCampaigns.HideSelection = False
        Me.tvCampaigns.Location = New System.Drawing.Point(3, 34)
        Me.tvCampaigns.Name = "tvCampaigns"
        Me.tvCampaigns.Size = New System.Drawing.Size(435, 354)
        Me.tvCampaigns.TabIndex = 1
        '
        'cboCampaigns
        '
        Me.cboCampaigns.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCampaigns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCampaigns.FormattingEnabled = True
        Me.cboCampaigns.Location = New System.Drawing.Point(3, 3)
        Me.cboCampaigns.Name = "cboCampaigns"
        Me.cboCampaigns.Size = New System.Drawing.Size(435, 25)
        Me.cboCampaigns.TabIndex = 0
        '
        'TabPageSR
        '
        Me.TabPageSR.Controls.Add(Me.radSRContact)
        Me.TabPageSR.Controls.Add(Me.radSRChecked)
        Me.TabPageSR.Controls.Add(Me.radSRAll)
        Me.TabPageSR.Location = New System.Drawing.Point(4, 26)
        Me.TabPageSR.Name = "TabPageSR"
        Me.TabPageSR.Size = New System.Drawing.Size(441, 389)
        Me.TabPageSR.TabIndex = 3
        Me.TabPageSR.Text = "Search Result"
        Me.TabPageSR.UseVisualStyleBackColor = True
        '
        'radSRContact
        '
        Me.radSRContact.AutoSize = True
        Me.radSRContact.Location = New System.Drawing.Point(72, 128)
        Me.radSRContact.Name = "radSRContact"
        Me.radSRContact.Size = New System.Drawing.Size(153, 21)
        Me.radSRContact.TabIndex = 2
        Me.radSRContact.TabStop = True
        Me.radSRContact.Text = "Selected Contact Only"
        Me.radSRContact.UseVisualStyleBackColor = True
        '
        'radSRChecked
        '
        Me.radSRChecked.AutoSize = True
        Me.radSRChecked.Location = New System.Drawing.Point(72, 86)
        Me.radSRChecked.Name = "radSRChecked"
        Me.radSRChecked.Size = New System.Drawing.Size(159, 21)
        Me.radSRChecked.TabIndex = 1
        Me.radSRChecked.TabStop = True
        Me.radSRChecked.Text = "Checked Contacts Only"
        Me.radSRChecked.UseVisualStyleBackColor = True
        '
        'radSRAll
        '
        Me.radSRAll.AutoSize = True
        Me.radSRAll.Checked = True
        Me.radSRAll.Location = New System.Drawing.Point(72, 44)
        Me.radSRAll.Name = "radSRAll"
        Me.radSRAll.Size = New System.Drawing.Size(94, 21)
        Me.radSRAll.TabIndex = 0
        Me.radSRAll.TabStop = True
        Me.radSRAll.Text = "All Contacts"
        Me.radSRAll.UseVisualStyleBackColor = True
        '
        'TabPageCampaignGroup
        '
        Me.TabPageCampaignGroup.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPageCampaignGroup.Location = New System.Drawing.Point(4, 26)
        Me.TabPageCampaignGroup.Name = "TabPageCampaignGroup"
        Me.TabPageCampaignGroup.Size = New System.Drawing.Size(441, 389)
        Me.TabPageCampaignGroup.TabIndex = 6
        Me.TabPageCampaignGroup.Text = "Sent Email Campaign Group Folders"
        Me.TabPageCampaignGroup.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.tvCampaignGroups, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cboCampaignGroups, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(441, 389)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'tvCampaignGroups
        '
        Me.tvCampaignGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCampaignGroups.HideSelection = False
        Me.tvCampaignGroups.Location = New System.Drawing.Point(3, 34)
        Me.tvCampaignGroups.Name = "tvCampaignGroups"
        Me.tvCampaignGroups.Size = New System.Drawing.Size(435, 354)
        Me.tvCampaignGroups.TabIndex = 1
        '
        'cboCampaignGroups
        '
        Me.cboCampaignGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCampaignGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCampaignGroups.FormattingEnabled = True
        Me.cboCampaignGroups.Location = New System.Drawing.Point(3, 3)
        Me.cboCampaignGroups.Name = "cboCampaignGroups"
        Me.cboCampaignGroups.Size = New System.Drawing.Size(435, 25)
        Me.cboCampaignGroups.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(457, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(71, 32)
        Me.btnOK.TabIndex = 40
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(457, 48)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 32)
        Me.btnCancel.TabIndex = 41
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tvCat
        '
        Me.tvCat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCat.Location = New System.Drawing.Point(3, 3)
        Me.tvCat.Name = "tvCat"
        Me.tvCat.Size = New System.Drawing.Size(435, 383)
        Me.tvCat.TabIndex = 0
        '
        'frmEMSelectItemApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(534, 422)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControlContacts)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmEMSelectItemApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Item"
        Me.TabControlContacts.ResumeLayout(False)
        Me.TabPageFolder.ResumeLayout(False)
        Me.TabPageMailingList.ResumeLayout(False)
        Me.TabPageCat.ResumeLayout(False)
        Me.TabPageWebsite.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabPageCampaign.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabPageSR.ResumeLayout(False)
        Me.TabPageSR.PerformLayout()
        Me.TabPageCampaignGroup.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents tvwFolders As QUAVABEX.CYVEVEXControls.cyvevexTreeViewFoldersNet
    Private WithEvents TabControlContacts As System.Windows.Forms.TabControl
    Private WithEvents TabPageFolder As System.Windows.Forms.TabPage
    Private WithEvents TabPageMailingList As System.Windows.Forms.TabPage
    Private WithEvents TabPageCat As System.Windows.Forms.TabPage
    Private WithEvents TabPageCampaign As System.Windows.Forms.TabPage
    Private WithEvents TabPageSR As System.Windows.Forms.TabPage
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents tvwMailingLists As QUAVABEX.CYVEVEXControls.cyvevexTreeViewKeyFolders
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents tvCampaigns As QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect
    Private WithEvents cboCampaigns As System.Windows.Forms.ComboBox
    Private WithEvents radSRContact As System.Windows.Forms.RadioButton
    Private WithEvents radSRChecked As System.Windows.Forms.RadioButton
    Private WithEvents radSRAll As System.Windows.Forms.RadioButton
    Private WithEvents TabPageWebsite As System.Windows.Forms.TabPage
    Private WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents tvWebsites As QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect
    Private WithEvents cboWebsites As System.Windows.Forms.ComboBox
    Private WithEvents TabPageCampaignGroup As System.Windows.Forms.TabPage
    Private WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents tvCampaignGroups As QUAVABEX.CYVEVEXControls.cyvevexTreeViewSelect
    Private WithEvents cboCampaignGroups As System.Windows.Forms.ComboBox
    Friend WithEvents tvCat As System.Windows.Forms.TreeView
End Class
End Namespace
