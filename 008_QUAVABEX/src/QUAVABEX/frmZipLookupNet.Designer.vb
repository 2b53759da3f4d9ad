Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZipLookupNet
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.btnByZip = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.btnByCity = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.chkStatusPreferred = New System.Windows.Forms.CheckBox()
        Me.chkExcludePOBox = New System.Windows.Forms.CheckBox()
        Me.chkExcludeMilitary = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtZip, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnByZip, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCity, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtState, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnByCity, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtResult, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.chkStatusPreferred, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkExcludePOBox, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkExcludeMilitary, 3, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(744, 521)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label2, 2)
        Me.Label2.Location = New System.Drawing.Point(11, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(298, 34)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Enter a 5 digit Zip Code to find the City and State." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(You may also" & _
    " enter less than 5 digits.)"
        '
        'btnClose
        '
        Me.btnClose.AutoSize = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(672, 11)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Padding = New System.Windows.Forms.Padding(6)
        Me.TableLayoutPanel1.SetRowSpan(Me.btnClose, 3)
        Me.btnClose.Size = New System.Drawing.Size(64, 39)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 53)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Zip Code"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(78, 51)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(179, 25)
        Me.txtZip.TabIndex = 0
        '
        'btnByZip
        '
        Me.btnByZip.AutoSize = True
        Me.btnByZip.Location = New System.Drawing.Point(78, 82)
        Me.btnByZip.Name = "btnByZip"
        Me.btnByZip.Size = New System.Drawing.Size(179, 27)
        Me.btnByZip.TabIndex = 1
        Me.btnByZip.Text = "Lookup by Zip Code"
        Me.btnByZip.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Location = New System.Drawing.Point(11, 122)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(286, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter a City and/or State to find the Zip Code(s)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 147)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "City"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(78, 145)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(179, 25)
        Me.txtCity.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 178)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "State"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(78, 176)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(179, 25)
        Me.txtState.TabIndex = 3
        '
        'btnByCity
        '
        Me.btnByCity.AutoSize = True
        Me.btnByCity.Location = New System.Drawing.Point(78, 207)
        Me.btnByCity.Name = "btnByCity"
        Me.btnByCity.Size = New System.Drawing.Size(179, 27)
        Me.btnByCity.TabIndex = 4
        Me.btnByCity.Text = "Lookup by City and State"
        Me.btnByCity.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 242)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Results"
        '
        'txtResult
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtResult, 3)
        Me.txtResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtResult.Location = New System.Drawing.Point(11, 265)
        Me.txtResult.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResult.Size = New System.Drawing.Size(655, 248)
        Me.txtResult.TabIndex = 5
        '
        'chkStatusPreferred
        '
        Me.chkStatusPreferred.AutoSize = True
        Me.chkStatusPreferred.Location = New System.Drawing.Point(375, 82)
        Me.chkStatusPreferred.Name = "chkStatusPreferred"
        Me.chkStatusPreferred.Size = New System.Drawing.Size(210, 21)
        Me.chkStatusPreferred.TabIndex = 12
        Me.chkStatusPreferred.Text = "Find Only Preferred City Names"
        Me.chkStatusPreferred.UseVisualStyleBackColor = True
        '
        'chkExcludePOBox
        '
        Me.chkExcludePOBox.AutoSize = True
        Me.chkExcludePOBox.Location = New System.Drawing.Point(375, 115)
        Me.chkExcludePOBox.Name = "chkExcludePOBox"
        Me.chkExcludePOBox.Size = New System.Drawing.Size(216, 21)
        Me.chkExcludePOBox.TabIndex = 13
        Me.chkExcludePOBox.Text = "Exclude 'PO Box Only' Zip Codes"
        Me.chkExcludePOBox.UseVisualStyleBackColor = True
        '
        'chkExcludeMilitary
        '
        Me.chkExcludeMilitary.AutoSize = True
        Me.chkExcludeMilitary.Location = New System.Drawing.Point(375, 145)
        Me.chkExcludeMilitary.Name = "chkExcludeMilitary"
        Me.chkExcludeMilitary.Size = New System.Drawing.Size(181, 21)
        Me.chkExcludeMilitary.TabIndex = 14
        Me.chkExcludeMilitary.Text = "Exclude Military Zip Codes"
        Me.chkExcludeMilitary.UseVisualStyleBackColor = True
        '
        'frmZipLookupNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(744, 521)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(760, 560)
        Me.Name = "frmZipLookupNet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zip Code Lookup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents Label2 As Label
    Private WithEvents btnClose As Button
    Private WithEvents Label3 As Label
    Private WithEvents txtZip As TextBox
    Private WithEvents btnByZip As Button
    Private WithEvents Label1 As Label
    Private WithEvents Label4 As Label
    Private WithEvents txtCity As TextBox
    Private WithEvents Label5 As Label
    Private WithEvents txtState As TextBox
    Private WithEvents btnByCity As Button
    Private WithEvents Label6 As Label
    Private WithEvents txtResult As TextBox
    Friend WithEvents chkStatusPreferred As CheckBox
    Friend WithEvents chkExcludePOBox As CheckBox
    Friend WithEvents chkExcludeMilitary As CheckBox
End Class
End Namespace
