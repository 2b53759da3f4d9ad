Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSearchByZipDistance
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
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDistance = New System.Windows.Forms.TextBox()
        Me.btnFindZips = New System.Windows.Forms.Button()
        Me.chkExcludeMilitary = New System.Windows.Forms.CheckBox()
        Me.chkExcludePOBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtZips = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkCurrentFolder = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(406, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearch.Location = New System.Drawing.Point(37, 402)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearch.Size = New System.Drawing.Size(147, 33)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.Text = "&Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(213, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "1. Enter a Zip Code and a Distance."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Zip Code Distance Search"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Zip Code"
        '
        'txtZipCode
        '
        Me.txtZipCode.Location = New System.Drawing.Point(26, 103)
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(100, 25)
        Me.txtZipCode.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(175, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Distance (in miles)"
        '
        'txtDistance
        '
        Me.txtDistance.Location = New System.Drawing.Point(178, 103)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Size = New System.Drawing.Size(100, 25)
        Me.txtDistance.TabIndex = 8
        '
        'btnFindZips
        '
        Me.btnFindZips.BackColor = System.Drawing.SystemColors.Control
        Me.btnFindZips.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFindZips.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFindZips.Location = New System.Drawing.Point(37, 234)
        Me.btnFindZips.Name = "btnFindZips"
        Me.btnFindZips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnFindZips.Size = New System.Drawing.Size(147, 33)
        Me.btnFindZips.TabIndex = 9
        Me.btnFindZips.TabStop = False
        Me.btnFindZips.Text = "&Find Zip Codes"
        Me.btnFindZips.UseVisualStyleBackColor = True
        '
        'chkExcludeMilitary
        '
        Me.chkExcludeMilitary.AutoSize = True
        Me.chkExcludeMilitary.Location = New System.Drawing.Point(36, 140)
        Me.chkExcludeMilitary.Name = "chkExcludeMilitary"
        Me.chkExcludeMilitary.Size = New System.Drawing.Size(211, 21)
        Me.chkExcludeMilitary.TabIndex = 10
        Me.chkExcludeMilitary.Text = "Exclude Military Only Zip Codes"
        Me.chkExcludeMilitary.UseVisualStyleBackColor = True
        '
        'chkExcludePOBox
        '
        Me.chkExcludePOBox.AutoSize = True
        Me.chkExcludePOBox.Location = New System.Drawing.Point(36, 167)
        Me.chkExcludePOBox.Name = "chkExcludePOBox"
        Me.chkExcludePOBox.Size = New System.Drawing.Size(210, 21)
        Me.chkExcludePOBox.TabIndex = 11
        Me.chkExcludePOBox.Text = "Exclude PO Box Only Zip Codes"
        Me.chkExcludePOBox.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(411, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "2. Find the Zip Codes within the given Distance of the given Zip Code."
        '
        'txtZips
        '
        Me.txtZips.Location = New System.Drawing.Point(204, 234)
        Me.txtZips.Multiline = True
        Me.txtZips.Name = "txtZips"
        Me.txtZips.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtZips.Size = New System.Drawing.Size(191, 78)
        Me.txtZips.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 341)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(414, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "3. Search for Contacts with an address in one of the found Zip Codes."
        '
        'chkCurrentFolder
        '
        Me.chkCurrentFolder.AutoSize = True
        Me.chkCurrentFolder.Location = New System.Drawing.Point(46, 372)
        Me.chkCurrentFolder.Name = "chkCurrentFolder"
        Me.chkCurrentFolder.Size = New System.Drawing.Size(325, 21)
        Me.chkCurrentFolder.TabIndex = 15
        Me.chkCurrentFolder.Text = "Search only on the currently selected Folder or List."
        Me.chkCurrentFolder.UseVisualStyleBackColor = True
        Me.chkCurrentFolder.Visible = False
        '
        'frmSearchByZipDistance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(507, 473)
        Me.Controls.Add(Me.chkCurrentFolder)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtZips)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkExcludePOBox)
        Me.Controls.Add(Me.chkExcludeMilitary)
        Me.Controls.Add(Me.btnFindZips)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchByZipDistance"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zip Code Distance Search"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents cmdCancel As Button
    Private WithEvents cmdSearch As Button
    Private WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtZipCode As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDistance As TextBox
    Private WithEvents btnFindZips As Button
    Friend WithEvents chkExcludeMilitary As CheckBox
    Friend WithEvents chkExcludePOBox As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtZips As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chkCurrentFolder As CheckBox
End Class
End Namespace
