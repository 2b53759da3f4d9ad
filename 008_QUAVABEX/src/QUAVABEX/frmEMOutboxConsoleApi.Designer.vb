Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEMOutboxConsoleApi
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
        Me.ToolStripEdit = New ToolStripEx()
        Me.tsbAbort = New System.Windows.Forms.ToolStripButton()
        Me.sepAbort = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbResume = New System.Windows.Forms.ToolStripButton()
        Me.sepResume = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbProperties = New System.Windows.Forms.ToolStripButton()
        Me.sepProperties = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowInactive = New System.Windows.Forms.ToolStripButton()
        Me.sepShowInactive = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sepViewAll = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewAll = New System.Windows.Forms.ToolStripButton()
        Me.sepAssignOwner = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAssignOwner = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New ToolStripEx()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tslMessage = New System.Windows.Forms.ToolStripLabel()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSelect = New ToolStripEx()
        Me.lvwItems = New CYVEVEXControls.cyvevexListView()
        Me.ToolStripEdit.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStripSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripEdit
        '
        Me.ToolStripEdit.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEdit.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStripEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAbort, Me.sepAbort, Me.tsbResume, Me.sepResume, Me.tsbProperties, Me.sepProperties, Me.tsbShowInactive, Me.sepShowInactive, Me.tsbRefresh, Me.sepViewAll, Me.tsbViewAll, Me.sepAssignOwner, Me.tsbAssignOwner})
        Me.ToolStripEdit.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEdit.Name = "ToolStripEdit"
        Me.ToolStripEdit.Size = New System.Drawing.Size(783, 44)
        Me.ToolStripEdit.TabIndex = 3
        Me.ToolStripEdit.Text = "ToolStrip1"
        '
        'tsbAbort
        '
        Me.tsbAbort.Image = My.Resources.Resources.s_Delete
        Me.tsbAbort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAbort.Name = "tsbAbort"
        Me.tsbAbort.Size = New System.Drawing.Size(77, 41)
        Me.tsbAbort.Text = "Abort Group"
        Me.tsbAbort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepAbort
        '
        Me.sepAbort.Name = "sepAbort"
        Me.sepAbort.Size = New System.Drawing.Size(6, 44)
        '
        'tsbResume
        '
        Me.tsbResume.Image = My.Resources.Resources.s_Undelete
        Me.tsbResume.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbResume.Name = "tsbResume"
        Me.tsbResume.Size = New System.Drawing.Size(82, 41)
        Me.tsbResume.Text = "Resume Send"
        Me.tsbResume.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'sepResume
        '
        Me.sepResume.Name = "sepResume"
        Me.sepResume.Size = New System.Drawing.Size(6, 44)
        '
        'tsbProperties
        '
        Me.tsbProperties.Image = My.Resources.Resources.s_properties
        Me.tsbProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProperties.Name = "tsbProperties"
        Me.tsbProperties.Size = New System.Drawing.Size(64, 41)
        Me.tsbProperties.Text = "Properties"
        Me.tsbProperties.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProperties.Visible = False
        '
        'sepProperties
        '
        Me.sepProperties.Name = "sepProperties"
        Me.sepProperties.Size = New System.Drawing.Size(6, 44)
        Me.sepProperties.Visible = False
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
        Me.tsbShowInactive.Visible = False
        '
        'sepShowInactive
        '
        Me.sepShowInactive.Name = "sepShowInactive"
        Me.sepShowInactive.Size = New System.Drawing.Size(6, 44)
        Me.sepShowInactive.Visible = False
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
        'sepViewAll
        '
        Me.sepViewAll.Name = "sepViewAll"
        Me.sepViewAll.Size = New System.Drawing.Size(6, 44)
        Me.sepViewAll.Visible = False
        '
        'tsbViewAll
        '
        Me.tsbViewAll.Image = My.Resources.Resources.s_viewall
        Me.tsbViewAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewAll.Name = "tsbViewAll"
        Me.tsbViewAll.Size = New System.Drawing.Size(53, 41)
        Me.tsbViewAll.Text = "View All"
        Me.tsbViewAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbViewAll.Visible = False
        '
        'sepAssignOwner
        '
        Me.sepAssignOwner.Name = "sepAssignOwner"
        Me.sepAssignOwner.Size = New System.Drawing.Size(6, 44)
        Me.sepAssignOwner.Visible = False
        '
        'tsbAssignOwner
        '
        Me.tsbAssignOwner.Image = My.Resources.Resources.s_owner
        Me.tsbAssignOwner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAssignOwner.Name = "tsbAssignOwner"
        Me.tsbAssignOwner.Size = New System.Drawing.Size(62, 41)
        Me.tsbAssignOwner.Text = "Be Owner"
        Me.tsbAssignOwner.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbAssignOwner.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Green
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 44)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(783, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Lavender
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripLabel1.Text = "   Outbox Groups"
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
        'ToolStripSelect
        '
        Me.ToolStripSelect.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripSelect.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripSelect.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslMessage, Me.tsbClose, Me.tsbOK})
        Me.ToolStripSelect.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSelect.Name = "ToolStripSelect"
        Me.ToolStripSelect.Size = New System.Drawing.Size(738, 39)
        Me.ToolStripSelect.TabIndex = 5
        Me.ToolStripSelect.Text = "ToolStrip2"
        Me.ToolStripSelect.Visible = False
        '
        'lvwItems
        '
        Me.lvwItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwItems.FullRowSelect = True
        Me.lvwItems.Location = New System.Drawing.Point(0, 69)
        Me.lvwItems.MultiSelect = False
        Me.lvwItems.Name = "lvwItems"
        Me.lvwItems.Size = New System.Drawing.Size(783, 353)
        Me.lvwItems.SortingEnabled = True
        Me.lvwItems.TabIndex = 4
        Me.lvwItems.UseCompatibleStateImageBehavior = False
        Me.lvwItems.View = System.Windows.Forms.View.Details
        '
        'frmEMOutboxConsoleApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(783, 422)
        Me.Controls.Add(Me.lvwItems)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStripEdit)
        Me.Controls.Add(Me.ToolStripSelect)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmEMOutboxConsoleApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Marketing Outbox"
        Me.ToolStripEdit.ResumeLayout(False)
        Me.ToolStripEdit.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStripSelect.ResumeLayout(False)
        Me.ToolStripSelect.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents ToolStripEdit As ToolStripEx
    Private WithEvents tsbAbort As System.Windows.Forms.ToolStripButton
    Private WithEvents sepAbort As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbProperties As System.Windows.Forms.ToolStripButton
    Private WithEvents sepProperties As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbShowInactive As System.Windows.Forms.ToolStripButton
    Private WithEvents lvwItems As CYVEVEXControls.cyvevexListView
    Private WithEvents tsbResume As System.Windows.Forms.ToolStripButton
    Private WithEvents sepResume As System.Windows.Forms.ToolStripSeparator
    Private WithEvents sepShowInactive As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStrip1 As ToolStripEx
    Private WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents sepViewAll As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepAssignOwner As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAssignOwner As System.Windows.Forms.ToolStripButton
    Private WithEvents tslMessage As System.Windows.Forms.ToolStripLabel
    Private WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSelect As ToolStripEx
End Class
End Namespace
