Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMEmailMergeDocConsoleApi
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
        Me.ToolStripEdit = New QUAVABEX.ToolStripEx()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.sepNew = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.sepCopy = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.sepEdit = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.sepDelete = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUndelete = New System.Windows.Forms.ToolStripButton()
        Me.sepUndelete = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowInactive = New System.Windows.Forms.ToolStripButton()
        Me.sepShowInactive = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSelect = New QUAVABEX.ToolStripEx()
        Me.tslMessage = New System.Windows.Forms.ToolStripLabel()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New QUAVABEX.ToolStripEx()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lvwItems = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.ToolStripEdit.SuspendLayout()
        Me.ToolStripSelect.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripEdit
        '
        Me.ToolStripEdit.ClickThrough = True
        Me.ToolStripEdit.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEdit.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStripEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.sepNew, Me.tsbCopy, Me.sepCopy, Me.tsbEdit, Me.sepEdit, Me.tsbDelete, Me.sepDelete, Me.tsbUndelete, Me.sepUndelete, Me.tsbShowInactive, Me.sepShowInactive, Me.tsbRefresh})
        Me.ToolStripEdit.Location = New System.Drawing.Point(0, 39)
        Me.ToolStripEdit.Name = "ToolStripEdit"
        Me.ToolStripEdit.Size = New System.Drawing.Size(845, 44)
        Me.ToolStripEdit.TabIndex = 3
        Me.ToolStripEdit.Text = "ToolStrip1"
        '
        'tsbNew
        '
        Me.tsbNew.Image = My.Resources.Resources.s_New
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(35, 41)
        Me.tsbNew.Text = "New"
        Me.tsbNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepNew
        '
        Me.sepNew.Name = "sepNew"
        Me.sepNew.Size = New System.Drawing.Size(6, 44)
        '
        'tsbCopy
        '
        Me.tsbCopy.Image = My.Resources.Resources.s_NewCopy
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(66, 41)
        Me.tsbCopy.Text = "New Copy"
        Me.tsbCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepCopy
        '
        Me.sepCopy.Name = "sepCopy"
        Me.sepCopy.Size = New System.Drawing.Size(6, 44)
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.s_Edit
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(31, 41)
        Me.tsbEdit.Text = "Edit"
        Me.tsbEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepEdit
        '
        Me.sepEdit.Name = "sepEdit"
        Me.sepEdit.Size = New System.Drawing.Size(6, 44)
        '
        'tsbDelete
        '
        Me.tsbDelete.Image = My.Resources.Resources.s_Delete
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(44, 41)
        Me.tsbDelete.Text = "Delete"
        Me.tsbDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepDelete
        '
        Me.sepDelete.Name = "sepDelete"
        Me.sepDelete.Size = New System.Drawing.Size(6, 44)
        '
        'tsbUndelete
        '
        Me.tsbUndelete.Image = My.Resources.Resources.s_Undelete
        Me.tsbUndelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndelete.Name = "tsbUndelete"
        Me.tsbUndelete.Size = New System.Drawing.Size(58, 41)
        Me.tsbUndelete.Text = "Undelete"
        Me.tsbUndelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepUndelete
        '
        Me.sepUndelete.Name = "sepUndelete"
        Me.sepUndelete.Size = New System.Drawing.Size(6, 44)
        '
        'tsbShowInactive
        '
        Me.tsbShowInactive.Image = My.Resources.Resources.s_showinactive
        Me.tsbShowInactive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowInactive.Name = "tsbShowInactive"
        Me.tsbShowInactive.Size = New System.Drawing.Size(84, 41)
        Me.tsbShowInactive.Text = "Show Inactive"
        Me.tsbShowInactive.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tsbShowInactive.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbShowInactive.ToolTipText = "Show Inactive"
        '
        'sepShowInactive
        '
        Me.sepShowInactive.Name = "sepShowInactive"
        Me.sepShowInactive.Size = New System.Drawing.Size(6, 44)
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Image = My.Resources.Resources.s_refresh
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(50, 41)
        Me.tsbRefresh.Text = "Refresh"
        Me.tsbRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSelect
        '
        Me.ToolStripSelect.ClickThrough = True
        Me.ToolStripSelect.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripSelect.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripSelect.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslMessage, Me.tsbClose, Me.tsbOK})
        Me.ToolStripSelect.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSelect.Name = "ToolStripSelect"
        Me.ToolStripSelect.Size = New System.Drawing.Size(845, 39)
        Me.ToolStripSelect.TabIndex = 5
        Me.ToolStripSelect.Text = "ToolStrip2"
        '
        'tslMessage
        '
        Me.tslMessage.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslMessage.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.tslMessage.Name = "tslMessage"
        Me.tslMessage.Size = New System.Drawing.Size(171, 36)
        Me.tslMessage.Text = "Please select an item below."
        '
        'tsbClose
        '
        Me.tsbClose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbClose.Image = My.Resources.Resources.s_Close
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(72, 36)
        Me.tsbClose.Text = "Close"
        '
        'tsbOK
        '
        Me.tsbOK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbOK.Image = My.Resources.Resources.s_OK
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(59, 36)
        Me.tsbOK.Text = "OK"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Green
        Me.ToolStrip1.ClickThrough = True
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 83)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(845, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Lavender
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripLabel1.Text = "   Your Email Documents"
        '
        'lvwItems
        '
        Me.lvwItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwItems.FullRowSelect = True
        Me.lvwItems.HideSelection = False
        Me.lvwItems.Location = New System.Drawing.Point(0, 108)
        Me.lvwItems.MultiSelect = False
        Me.lvwItems.Name = "lvwItems"
        Me.lvwItems.Size = New System.Drawing.Size(845, 314)
        Me.lvwItems.SortingEnabled = True
        Me.lvwItems.TabIndex = 4
        Me.lvwItems.UseCompatibleStateImageBehavior = False
        Me.lvwItems.View = System.Windows.Forms.View.Details
        '
        'frmEMEmailMergeDocConsoleApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(845, 422)
        Me.Controls.Add(Me.lvwItems)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStripEdit)
        Me.Controls.Add(Me.ToolStripSelect)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmEMEmailMergeDocConsoleApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Marketing Email Documents"
        Me.ToolStripEdit.ResumeLayout(False)
        Me.ToolStripEdit.PerformLayout()
        Me.ToolStripSelect.ResumeLayout(False)
        Me.ToolStripSelect.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents ToolStripEdit As QUAVABEX.ToolStripEx
    Private WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Private WithEvents sepNew As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Private WithEvents sepEdit As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Private WithEvents sepDelete As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbShowInactive As System.Windows.Forms.ToolStripButton
    Private WithEvents lvwItems As QUAVABEX.CYVEVEXControls.cyvevexListView
    Private WithEvents tsbUndelete As System.Windows.Forms.ToolStripButton
    Private WithEvents sepUndelete As System.Windows.Forms.ToolStripSeparator
    Private WithEvents sepShowInactive As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSelect As QUAVABEX.ToolStripEx
    Private WithEvents tslMessage As System.Windows.Forms.ToolStripLabel
    Private WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Private WithEvents sepCopy As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStrip1 As QUAVABEX.ToolStripEx
    Private WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
End Class
End Namespace
