Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMEmailPreviewApi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMEmailPreviewApi))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtDocName = New System.Windows.Forms.TextBox()
        Me.lblDocName = New System.Windows.Forms.Label()
        Me.cboVerifiedEmails = New System.Windows.Forms.ComboBox()
        Me.cboWebsites = New System.Windows.Forms.ComboBox()
        Me.lblVerifiedEmails = New System.Windows.Forms.Label()
        Me.lblWebsites = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.RbWebBrowser1 = New QUAVABEX.rbWebBrowser()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSendTo = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnHtml = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label3, 2)
        Me.Label3.Location = New System.Drawing.Point(126, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.Label3.Size = New System.Drawing.Size(643, 59)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSubject, 2)
        Me.txtSubject.Location = New System.Drawing.Point(126, 125)
        Me.txtSubject.MaxLength = 100
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.ReadOnly = True
        Me.txtSubject.Size = New System.Drawing.Size(669, 25)
        Me.txtSubject.TabIndex = 7
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(3, 122)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblSubject.Size = New System.Drawing.Size(85, 23)
        Me.lblSubject.TabIndex = 6
        Me.lblSubject.Text = "Email Subject"
        '
        'txtDocName
        '
        Me.txtDocName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDocName, 2)
        Me.txtDocName.Location = New System.Drawing.Point(126, 94)
        Me.txtDocName.MaxLength = 100
        Me.txtDocName.Name = "txtDocName"
        Me.txtDocName.ReadOnly = True
        Me.txtDocName.Size = New System.Drawing.Size(669, 25)
        Me.txtDocName.TabIndex = 5
        '
        'lblDocName
        '
        Me.lblDocName.AutoSize = True
        Me.lblDocName.Location = New System.Drawing.Point(3, 91)
        Me.lblDocName.Name = "lblDocName"
        Me.lblDocName.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblDocName.Size = New System.Drawing.Size(106, 23)
        Me.lblDocName.TabIndex = 4
        Me.lblDocName.Text = "Document Name"
        '
        'cboVerifiedEmails
        '
        Me.cboVerifiedEmails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboVerifiedEmails, 2)
        Me.cboVerifiedEmails.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerifiedEmails.FormattingEnabled = True
        Me.cboVerifiedEmails.Location = New System.Drawing.Point(126, 188)
        Me.cboVerifiedEmails.Name = "cboVerifiedEmails"
        Me.cboVerifiedEmails.Size = New System.Drawing.Size(669, 25)
        Me.cboVerifiedEmails.TabIndex = 3
        '
        'cboWebsites
        '
        Me.cboWebsites.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboWebsites, 2)
        Me.cboWebsites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWebsites.FormattingEnabled = True
        Me.cboWebsites.Location = New System.Drawing.Point(126, 156)
        Me.cboWebsites.Name = "cboWebsites"
        Me.cboWebsites.Size = New System.Drawing.Size(669, 25)
        Me.cboWebsites.TabIndex = 2
        '
        'lblVerifiedEmails
        '
        Me.lblVerifiedEmails.AutoSize = True
        Me.lblVerifiedEmails.Location = New System.Drawing.Point(3, 185)
        Me.lblVerifiedEmails.Name = "lblVerifiedEmails"
        Me.lblVerifiedEmails.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblVerifiedEmails.Size = New System.Drawing.Size(79, 23)
        Me.lblVerifiedEmails.TabIndex = 1
        Me.lblVerifiedEmails.Text = "'From' Email"
        '
        'lblWebsites
        '
        Me.lblWebsites.AutoSize = True
        Me.lblWebsites.Location = New System.Drawing.Point(3, 153)
        Me.lblWebsites.Name = "lblWebsites"
        Me.lblWebsites.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblWebsites.Size = New System.Drawing.Size(117, 23)
        Me.lblWebsites.TabIndex = 0
        Me.lblWebsites.Text = "Marketing Website"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.btnSend, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblWebsites, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboWebsites, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVerifiedEmails, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cboVerifiedEmails, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.RbWebBrowser1, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSubject, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDocName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSubject, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDocName, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSearch, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboSendTo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClear, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnHtml, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOptions, 3, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 461)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(801, 93)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnSend.Name = "btnSend"
        Me.TableLayoutPanel1.SetRowSpan(Me.btnSend, 2)
        Me.btnSend.Size = New System.Drawing.Size(80, 57)
        Me.btnSend.TabIndex = 13
        Me.btnSend.Text = "Send Test" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'RbWebBrowser1
        '
        Me.RbWebBrowser1.AllowDrop = True
        Me.RbWebBrowser1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.RbWebBrowser1, 4)
        Me.RbWebBrowser1.DisableHyperlinks = False
        Me.RbWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RbWebBrowser1.DroppedEventEnabled = True
        Me.RbWebBrowser1.EditMode = False
        Me.RbWebBrowser1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbWebBrowser1.Location = New System.Drawing.Point(0, 220)
        Me.RbWebBrowser1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.RbWebBrowser1.Name = "RbWebBrowser1"
        Me.RbWebBrowser1.PrintBackgroundForceOff = False
        Me.RbWebBrowser1.PrintBackgroundForceOn = False
        Me.RbWebBrowser1.PrintPageSetupFooter = ""
        Me.RbWebBrowser1.PrintPageSetupHeader = ""
        Me.RbWebBrowser1.PrintPageSetupOverride = False
        Me.RbWebBrowser1.Size = New System.Drawing.Size(884, 241)
        Me.RbWebBrowser1.TabIndex = 9
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(801, 61)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 27)
        Me.btnSearch.TabIndex = 10
        Me.btnSearch.Text = "Search..."
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(82, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Send Test To"
        '
        'cboSendTo
        '
        Me.cboSendTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSendTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSendTo.FormattingEnabled = True
        Me.cboSendTo.Location = New System.Drawing.Point(126, 62)
        Me.cboSendTo.Name = "cboSendTo"
        Me.cboSendTo.Size = New System.Drawing.Size(583, 25)
        Me.cboSendTo.TabIndex = 12
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(801, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 27)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(715, 61)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 27)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "Clear..."
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnHtml
        '
        Me.btnHtml.Location = New System.Drawing.Point(801, 187)
        Me.btnHtml.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnHtml.Name = "btnHtml"
        Me.btnHtml.Size = New System.Drawing.Size(80, 27)
        Me.btnHtml.TabIndex = 14
        Me.btnHtml.Text = "Html"
        Me.btnHtml.UseVisualStyleBackColor = True
        Me.btnHtml.Visible = False
        '
        'btnOptions
        '
        Me.btnOptions.Location = New System.Drawing.Point(801, 155)
        Me.btnOptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(80, 27)
        Me.btnOptions.TabIndex = 13
        Me.btnOptions.Text = "Options..."
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'frmEMEmailPreviewApi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(884, 461)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmEMEmailPreviewApi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Preview"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtSubject As TextBox
    Private WithEvents lblSubject As Label
    Private WithEvents txtDocName As TextBox
    Private WithEvents lblDocName As Label
    Private WithEvents RbWebBrowser1 As rbWebBrowser
    Private WithEvents cboVerifiedEmails As ComboBox
    Private WithEvents cboWebsites As ComboBox
    Private WithEvents lblVerifiedEmails As Label
    Private WithEvents lblWebsites As Label
    Private WithEvents Label3 As Label
    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents btnSearch As Button
    Private WithEvents Label4 As Label
    Private WithEvents cboSendTo As ComboBox
    Private WithEvents btnSend As Button
    Private WithEvents btnClose As Button
    Private WithEvents btnHtml As Button
    Private WithEvents btnClear As Button
    Private WithEvents btnOptions As Button
End Class
End Namespace
