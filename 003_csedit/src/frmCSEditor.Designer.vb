<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCSEditor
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCompile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToggleCompilerStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnFileNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFileOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnFileSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnProperties = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCompile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnCommands = New System.Windows.Forms.ToolStripButton()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtVars = New System.Windows.Forms.TextBox()
        Me.lblVariables = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.lblScriptCode = New System.Windows.Forms.Label()
        Me.txtCompile = New System.Windows.Forms.TextBox()
        Me.lblCompilerStatus = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDescription, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDesc, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer2, 0, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(870, 540)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(3, 58)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lblTitle.Size = New System.Drawing.Size(32, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.HELPToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(870, 27)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator1, Me.mnuProperties, Me.ToolStripSeparator3, Me.mnuCompile, Me.mnuToggleCompilerStatus, Me.ToolStripSeparator2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(42, 21)
        Me.mnuFile.Text = "&FILE"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Image = Global.csedit.My.Resources.Resources.s_New
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.Size = New System.Drawing.Size(256, 22)
        Me.mnuFileNew.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = Global.csedit.My.Resources.Resources.s_Edit
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(256, 22)
        Me.mnuFileOpen.Text = "&Open..."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = Global.csedit.My.Resources.Resources.save
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(256, 22)
        Me.mnuFileSave.Text = "&Save..."
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(256, 22)
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(253, 6)
        '
        'mnuProperties
        '
        Me.mnuProperties.Image = Global.csedit.My.Resources.Resources.s_properties
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuProperties.Size = New System.Drawing.Size(256, 22)
        Me.mnuProperties.Text = "Properties..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(253, 6)
        '
        'mnuCompile
        '
        Me.mnuCompile.Image = Global.csedit.My.Resources.Resources.s_refresh
        Me.mnuCompile.Name = "mnuCompile"
        Me.mnuCompile.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuCompile.Size = New System.Drawing.Size(256, 22)
        Me.mnuCompile.Text = "Compile"
        '
        'mnuToggleCompilerStatus
        '
        Me.mnuToggleCompilerStatus.Name = "mnuToggleCompilerStatus"
        Me.mnuToggleCompilerStatus.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnuToggleCompilerStatus.Size = New System.Drawing.Size(256, 22)
        Me.mnuToggleCompilerStatus.Text = "Show/Hide Compiler Status"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(253, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(256, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'HELPToolStripMenuItem
        '
        Me.HELPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSupport, Me.ToolStripMenuItem1, Me.mnuAbout})
        Me.HELPToolStripMenuItem.Name = "HELPToolStripMenuItem"
        Me.HELPToolStripMenuItem.Size = New System.Drawing.Size(49, 21)
        Me.HELPToolStripMenuItem.Text = "&HELP"
        '
        'mnuSupport
        '
        Me.mnuSupport.Name = "mnuSupport"
        Me.mnuSupport.Size = New System.Drawing.Size(259, 22)
        Me.mnuSupport.Text = "Online User Guide and Support"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(256, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(259, 22)
        Me.mnuAbout.Text = "About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnFileNew, Me.tsbtnFileOpen, Me.tsbtnFileSave, Me.ToolStripSeparator4, Me.tsbtnProperties, Me.tsbtnCompile, Me.ToolStripSeparator5, Me.tsbtnCommands})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 27)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(870, 31)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnFileNew
        '
        Me.tsbtnFileNew.Image = Global.csedit.My.Resources.Resources.s_New
        Me.tsbtnFileNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFileNew.Name = "tsbtnFileNew"
        Me.tsbtnFileNew.Size = New System.Drawing.Size(62, 28)
        Me.tsbtnFileNew.Text = "New"
        '
        'tsbtnFileOpen
        '
        Me.tsbtnFileOpen.Image = Global.csedit.My.Resources.Resources.s_Edit
        Me.tsbtnFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFileOpen.Name = "tsbtnFileOpen"
        Me.tsbtnFileOpen.Size = New System.Drawing.Size(68, 28)
        Me.tsbtnFileOpen.Text = "Open"
        '
        'tsbtnFileSave
        '
        Me.tsbtnFileSave.Image = Global.csedit.My.Resources.Resources.save
        Me.tsbtnFileSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnFileSave.Name = "tsbtnFileSave"
        Me.tsbtnFileSave.Size = New System.Drawing.Size(63, 28)
        Me.tsbtnFileSave.Text = "Save"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnProperties
        '
        Me.tsbtnProperties.Image = Global.csedit.My.Resources.Resources.s_properties
        Me.tsbtnProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnProperties.Name = "tsbtnProperties"
        Me.tsbtnProperties.Size = New System.Drawing.Size(96, 28)
        Me.tsbtnProperties.Text = "Properties"
        '
        'tsbtnCompile
        '
        Me.tsbtnCompile.Image = Global.csedit.My.Resources.Resources.s_refresh
        Me.tsbtnCompile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCompile.Name = "tsbtnCompile"
        Me.tsbtnCompile.Size = New System.Drawing.Size(84, 28)
        Me.tsbtnCompile.Text = "Compile"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbtnCommands
        '
        Me.tsbtnCommands.Image = Global.csedit.My.Resources.Resources.command
        Me.tsbtnCommands.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCommands.Name = "tsbtnCommands"
        Me.tsbtnCommands.Size = New System.Drawing.Size(119, 28)
        Me.tsbtnCommands.Text = "Command List"
        '
        'txtTitle
        '
        Me.txtTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTitle.Location = New System.Drawing.Point(3, 81)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(864, 25)
        Me.txtTitle.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(3, 109)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lblDescription.Size = New System.Drawing.Size(74, 20)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Description"
        '
        'txtDesc
        '
        Me.txtDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDesc.Location = New System.Drawing.Point(3, 132)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(864, 25)
        Me.txtDesc.TabIndex = 4
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 163)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer2.Panel1MinSize = 45
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtCompile)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblCompilerStatus)
        Me.SplitContainer2.Panel2MinSize = 45
        Me.SplitContainer2.Size = New System.Drawing.Size(864, 374)
        Me.SplitContainer2.SplitterDistance = 225
        Me.SplitContainer2.TabIndex = 5
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtVars)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblVariables)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtCode)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblScriptCode)
        Me.SplitContainer1.Size = New System.Drawing.Size(864, 225)
        Me.SplitContainer1.SplitterDistance = 264
        Me.SplitContainer1.TabIndex = 4
        '
        'txtVars
        '
        Me.txtVars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVars.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVars.Location = New System.Drawing.Point(0, 20)
        Me.txtVars.Multiline = True
        Me.txtVars.Name = "txtVars"
        Me.txtVars.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtVars.Size = New System.Drawing.Size(264, 205)
        Me.txtVars.TabIndex = 1
        '
        'lblVariables
        '
        Me.lblVariables.AutoSize = True
        Me.lblVariables.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVariables.Location = New System.Drawing.Point(0, 0)
        Me.lblVariables.Name = "lblVariables"
        Me.lblVariables.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lblVariables.Size = New System.Drawing.Size(61, 20)
        Me.lblVariables.TabIndex = 0
        Me.lblVariables.Text = "Variables"
        '
        'txtCode
        '
        Me.txtCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCode.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(0, 20)
        Me.txtCode.Multiline = True
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCode.Size = New System.Drawing.Size(596, 205)
        Me.txtCode.TabIndex = 1
        '
        'lblScriptCode
        '
        Me.lblScriptCode.AutoSize = True
        Me.lblScriptCode.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScriptCode.Location = New System.Drawing.Point(0, 0)
        Me.lblScriptCode.Name = "lblScriptCode"
        Me.lblScriptCode.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lblScriptCode.Size = New System.Drawing.Size(76, 20)
        Me.lblScriptCode.TabIndex = 0
        Me.lblScriptCode.Text = "Script Code"
        '
        'txtCompile
        '
        Me.txtCompile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompile.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompile.Location = New System.Drawing.Point(0, 20)
        Me.txtCompile.Multiline = True
        Me.txtCompile.Name = "txtCompile"
        Me.txtCompile.ReadOnly = True
        Me.txtCompile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCompile.Size = New System.Drawing.Size(864, 125)
        Me.txtCompile.TabIndex = 2
        '
        'lblCompilerStatus
        '
        Me.lblCompilerStatus.AutoSize = True
        Me.lblCompilerStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCompilerStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblCompilerStatus.Name = "lblCompilerStatus"
        Me.lblCompilerStatus.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.lblCompilerStatus.Size = New System.Drawing.Size(100, 20)
        Me.lblCompilerStatus.TabIndex = 1
        Me.lblCompilerStatus.Text = "Compiler Status"
        '
        'frmCSEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(870, 540)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmCSEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accelerator Tool Bar Script Editor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnFileOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCompile As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnFileSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCompile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtVars As System.Windows.Forms.TextBox
    Friend WithEvents lblVariables As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblScriptCode As System.Windows.Forms.Label
    Friend WithEvents txtCompile As System.Windows.Forms.TextBox
    Friend WithEvents lblCompilerStatus As System.Windows.Forms.Label
    Friend WithEvents mnuToggleCompilerStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileNew As ToolStripMenuItem
    Friend WithEvents tsbtnFileNew As ToolStripButton
    Friend WithEvents HELPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuSupport As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents mnuAbout As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsbtnCommands As ToolStripButton
End Class
