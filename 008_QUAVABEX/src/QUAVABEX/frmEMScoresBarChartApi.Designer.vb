Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEMScoresBarChartApi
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.panelGetStarted = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.RbWebBrowser1 = New QUAVABEX.rbWebBrowser()
        Me.ToolStrip1 = New QUAVABEX.ToolStripEx()
        Me.btnSelectCampaigns = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSelectCampaignGroups = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnRotate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnShowTotals = New System.Windows.Forms.ToolStripButton()
        Me.btnShowPercent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnShowValues = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.panelGetStarted.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelGetStarted
        '
        Me.panelGetStarted.AutoSize = True
        Me.panelGetStarted.BackColor = System.Drawing.Color.PowderBlue
        Me.panelGetStarted.ColumnCount = 1
        Me.panelGetStarted.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.panelGetStarted.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelGetStarted.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panelGetStarted.Controls.Add(Me.Label1, 0, 0)
        Me.panelGetStarted.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelGetStarted.Location = New System.Drawing.Point(0, 44)
        Me.panelGetStarted.Name = "panelGetStarted"
        Me.panelGetStarted.RowCount = 1
        Me.panelGetStarted.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.panelGetStarted.Size = New System.Drawing.Size(734, 31)
        Me.panelGetStarted.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(453, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Use the 'Select Campaign' or 'Select Group' button above to get started."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 75)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Chart1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.RbWebBrowser1)
        Me.SplitContainer1.Size = New System.Drawing.Size(734, 447)
        Me.SplitContainer1.SplitterDistance = 207
        Me.SplitContainer1.SplitterWidth = 8
        Me.SplitContainer1.TabIndex = 4
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(734, 207)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'RbWebBrowser1
        '
        Me.RbWebBrowser1.AllowDrop = True
        Me.RbWebBrowser1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RbWebBrowser1.DisableHyperlinks = False
        Me.RbWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RbWebBrowser1.DroppedEventEnabled = True
        Me.RbWebBrowser1.EditMode = False
        Me.RbWebBrowser1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbWebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.RbWebBrowser1.Name = "RbWebBrowser1"
        Me.RbWebBrowser1.PrintBackgroundForceOff = False
        Me.RbWebBrowser1.PrintBackgroundForceOn = False
        Me.RbWebBrowser1.PrintPageSetupFooter = ""
        Me.RbWebBrowser1.PrintPageSetupHeader = ""
        Me.RbWebBrowser1.PrintPageSetupOverride = False
        Me.RbWebBrowser1.Size = New System.Drawing.Size(734, 232)
        Me.RbWebBrowser1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ClickThrough = True
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSelectCampaigns, Me.ToolStripSeparator1, Me.btnSelectCampaignGroups, Me.ToolStripSeparator5, Me.btnRotate, Me.ToolStripSeparator2, Me.btnShowTotals, Me.btnShowPercent, Me.ToolStripSeparator3, Me.btnShowValues, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(734, 44)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSelectCampaigns
        '
        Me.btnSelectCampaigns.Image = My.Resources.Resources.m_select
        Me.btnSelectCampaigns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelectCampaigns.Name = "btnSelectCampaigns"
        Me.btnSelectCampaigns.Size = New System.Drawing.Size(100, 41)
        Me.btnSelectCampaigns.Text = "Select Campaign"
        Me.btnSelectCampaigns.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
        '
        'btnSelectCampaignGroups
        '
        Me.btnSelectCampaignGroups.Image = My.Resources.Resources.m_selectgroup
        Me.btnSelectCampaignGroups.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSelectCampaignGroups.Name = "btnSelectCampaignGroups"
        Me.btnSelectCampaignGroups.Size = New System.Drawing.Size(78, 41)
        Me.btnSelectCampaignGroups.Text = "Select Group"
        Me.btnSelectCampaignGroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 44)
        '
        'btnRotate
        '
        Me.btnRotate.Image = My.Resources.Resources.m_rotate
        Me.btnRotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.Size = New System.Drawing.Size(86, 41)
        Me.btnRotate.Text = "Rotate Display"
        Me.btnRotate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'btnShowTotals
        '
        Me.btnShowTotals.Image = My.Resources.Resources.m_total
        Me.btnShowTotals.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowTotals.Name = "btnShowTotals"
        Me.btnShowTotals.Size = New System.Drawing.Size(74, 41)
        Me.btnShowTotals.Text = "Show Totals"
        Me.btnShowTotals.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnShowPercent
        '
        Me.btnShowPercent.Image = My.Resources.Resources.m_percent
        Me.btnShowPercent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowPercent.Name = "btnShowPercent"
        Me.btnShowPercent.Size = New System.Drawing.Size(102, 41)
        Me.btnShowPercent.Text = "Show Percentage"
        Me.btnShowPercent.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnShowPercent.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'btnShowValues
        '
        Me.btnShowValues.Image = My.Resources.Resources.m_values
        Me.btnShowValues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowValues.Name = "btnShowValues"
        Me.btnShowValues.Size = New System.Drawing.Size(76, 41)
        Me.btnShowValues.Text = "Show Values"
        Me.btnShowValues.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'frmEMScoresBarChartApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(734, 522)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.panelGetStarted)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmEMScoresBarChartApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OA Attraction Score Data"
        Me.panelGetStarted.ResumeLayout(False)
        Me.panelGetStarted.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents panelGetStarted As System.Windows.Forms.TableLayoutPanel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents ToolStrip1 As QUAVABEX.ToolStripEx
    Private WithEvents btnSelectCampaigns As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnShowTotals As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnRotate As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents RbWebBrowser1 As QUAVABEX.rbWebBrowser
    Private WithEvents btnShowPercent As System.Windows.Forms.ToolStripButton
    Private WithEvents btnShowValues As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btnSelectCampaignGroups As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
