Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAccDataListNew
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
        cmdFieldCancel = New Button()
        cmdFieldInsert = New Button()
        lstInsertFields = New ListBox()
        cmdShowInsertField = New Button()
        cmdCancel = New Button()
        cmdSave = New Button()
        txtDataList = New TextBox()
        Label2 = New Label()
        panelFields = New Panel()
        Panel2 = New Panel()
        Label1 = New Label()
        Panel1 = New Panel()
        panelFields.SuspendLayout()
        Panel2.SuspendLayout()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' cmdFieldCancel
        ' 
        cmdFieldCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdFieldCancel.BackColor = SystemColors.Control
        cmdFieldCancel.Cursor = Cursors.Default
        cmdFieldCancel.ForeColor = SystemColors.ControlText
        cmdFieldCancel.Location = New Point(265, 64)
        cmdFieldCancel.Name = "cmdFieldCancel"
        cmdFieldCancel.RightToLeft = RightToLeft.No
        cmdFieldCancel.Size = New Size(65, 33)
        cmdFieldCancel.TabIndex = 9
        cmdFieldCancel.Text = "&Cancel"
        cmdFieldCancel.UseVisualStyleBackColor = True
        ' 
        ' cmdFieldInsert
        ' 
        cmdFieldInsert.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdFieldInsert.BackColor = SystemColors.Control
        cmdFieldInsert.Cursor = Cursors.Default
        cmdFieldInsert.ForeColor = SystemColors.ControlText
        cmdFieldInsert.Location = New Point(265, 24)
        cmdFieldInsert.Name = "cmdFieldInsert"
        cmdFieldInsert.RightToLeft = RightToLeft.No
        cmdFieldInsert.Size = New Size(65, 33)
        cmdFieldInsert.TabIndex = 8
        cmdFieldInsert.Text = "&Insert"
        cmdFieldInsert.UseVisualStyleBackColor = True
        ' 
        ' lstInsertFields
        ' 
        lstInsertFields.BackColor = SystemColors.Window
        lstInsertFields.Cursor = Cursors.Default
        lstInsertFields.Dock = DockStyle.Fill
        lstInsertFields.ForeColor = SystemColors.WindowText
        lstInsertFields.ItemHeight = 17
        lstInsertFields.Location = New Point(0, 0)
        lstInsertFields.Name = "lstInsertFields"
        lstInsertFields.RightToLeft = RightToLeft.No
        lstInsertFields.Size = New Size(256, 242)
        lstInsertFields.TabIndex = 7
        ' 
        ' cmdShowInsertField
        ' 
        cmdShowInsertField.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdShowInsertField.BackColor = SystemColors.Control
        cmdShowInsertField.Cursor = Cursors.Default
        cmdShowInsertField.ForeColor = SystemColors.ControlText
        cmdShowInsertField.Location = New Point(368, 120)
        cmdShowInsertField.Name = "cmdShowInsertField"
        cmdShowInsertField.RightToLeft = RightToLeft.No
        cmdShowInsertField.Size = New Size(97, 33)
        cmdShowInsertField.TabIndex = 5
        cmdShowInsertField.Text = "Insert &Field"
        cmdShowInsertField.UseVisualStyleBackColor = True
        cmdShowInsertField.Visible = False
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdCancel.BackColor = SystemColors.Control
        cmdCancel.Cursor = Cursors.Default
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.ForeColor = SystemColors.ControlText
        cmdCancel.Location = New Point(368, 48)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.RightToLeft = RightToLeft.No
        cmdCancel.Size = New Size(97, 33)
        cmdCancel.TabIndex = 4
        cmdCancel.Text = "Cancel"
        cmdCancel.UseVisualStyleBackColor = True
        ' 
        ' cmdSave
        ' 
        cmdSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        cmdSave.BackColor = SystemColors.Control
        cmdSave.Cursor = Cursors.Default
        cmdSave.ForeColor = SystemColors.ControlText
        cmdSave.Location = New Point(368, 8)
        cmdSave.Name = "cmdSave"
        cmdSave.RightToLeft = RightToLeft.No
        cmdSave.Size = New Size(97, 33)
        cmdSave.TabIndex = 3
        cmdSave.Text = "&Save"
        cmdSave.UseVisualStyleBackColor = True
        ' 
        ' txtDataList
        ' 
        txtDataList.AcceptsReturn = True
        txtDataList.BackColor = SystemColors.Window
        txtDataList.Cursor = Cursors.IBeam
        txtDataList.Dock = DockStyle.Fill
        txtDataList.ForeColor = SystemColors.WindowText
        txtDataList.Location = New Point(0, 0)
        txtDataList.MaxLength = 0
        txtDataList.Multiline = True
        txtDataList.Name = "txtDataList"
        txtDataList.RightToLeft = RightToLeft.No
        txtDataList.ScrollBars = ScrollBars.Both
        txtDataList.Size = New Size(353, 407)
        txtDataList.TabIndex = 0
        txtDataList.WordWrap = False
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = SystemColors.Control
        Label2.Cursor = Cursors.Default
        Label2.ForeColor = SystemColors.ControlText
        Label2.Location = New Point(17, 10)
        Label2.Name = "Label2"
        Label2.RightToLeft = RightToLeft.No
        Label2.Size = New Size(289, 51)
        Label2.TabIndex = 2
        Label2.Text = "Edit the items you would like to see in this list." & vbCrLf & "Each line of text below will appear as an item in " & vbCrLf & "the list. Blank lines will be removed."
        ' 
        ' panelFields
        ' 
        panelFields.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        panelFields.BorderStyle = BorderStyle.Fixed3D
        panelFields.Controls.Add(Panel2)
        panelFields.Controls.Add(Label1)
        panelFields.Controls.Add(cmdFieldInsert)
        panelFields.Controls.Add(cmdFieldCancel)
        panelFields.Location = New Point(62, 151)
        panelFields.Name = "panelFields"
        panelFields.Size = New Size(337, 275)
        panelFields.TabIndex = 7
        panelFields.Visible = False
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(lstInsertFields)
        Panel2.Location = New Point(3, 25)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(256, 242)
        Panel2.TabIndex = 10
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(3, 3)
        Label1.Name = "Label1"
        Label1.Size = New Size(147, 17)
        Label1.TabIndex = 0
        Label1.Text = "Select the Field to Insert"
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(txtDataList)
        Panel1.Location = New Point(9, 86)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(353, 407)
        Panel1.TabIndex = 8
        ' 
        ' frmAccDataListNew
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        BackColor = SystemColors.Control
        CancelButton = cmdCancel
        ClientSize = New Size(473, 505)
        Controls.Add(panelFields)
        Controls.Add(cmdShowInsertField)
        Controls.Add(cmdCancel)
        Controls.Add(cmdSave)
        Controls.Add(Label2)
        Controls.Add(Panel1)
        Cursor = Cursors.Default
        Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Location = New Point(3, 25)
        MinimizeBox = False
        MinimumSize = New Size(479, 450)
        Name = "frmAccDataListNew"
        RightToLeft = RightToLeft.No
        StartPosition = FormStartPosition.CenterScreen
        Text = "Data List"
        panelFields.ResumeLayout(False)
        panelFields.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Private WithEvents cmdFieldCancel As System.Windows.Forms.Button
    Private WithEvents cmdFieldInsert As System.Windows.Forms.Button
    Private WithEvents lstInsertFields As System.Windows.Forms.ListBox
    Private WithEvents cmdShowInsertField As System.Windows.Forms.Button
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdSave As System.Windows.Forms.Button
    Private WithEvents txtDataList As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents panelFields As System.Windows.Forms.Panel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
