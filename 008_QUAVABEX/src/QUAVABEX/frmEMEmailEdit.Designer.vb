Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMEmailEdit
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Private WithEvents wbEdit As System.Windows.Forms.WebBrowser
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.wbEdit = New System.Windows.Forms.WebBrowser
        Me.SuspendLayout()
        '
        'wbEdit
        '
        Me.wbEdit.AllowWebBrowserDrop = False
        Me.wbEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbEdit.Location = New System.Drawing.Point(0, 0)
        Me.wbEdit.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbEdit.Name = "wbEdit"
        Me.wbEdit.Size = New System.Drawing.Size(642, 434)
        Me.wbEdit.TabIndex = 0
        '
        'frmEMEmailEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(642, 434)
        Me.Controls.Add(Me.wbEdit)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmEMEmailEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Email Merge Document"
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
End Namespace
