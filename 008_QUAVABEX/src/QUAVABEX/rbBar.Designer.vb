Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class rbBar
    Inherits rbControlBase
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
		Me.lblBar = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label2.Location = New System.Drawing.Point(160, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(103, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Personal Dashboard"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(16, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(116, 13)
		Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click here to open your"
        '
        'lblBar
        '
        Me.lblBar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.lblBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBar.Location = New System.Drawing.Point(0, 0)
        Me.lblBar.Name = "lblBar"
        Me.lblBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBar.Size = New System.Drawing.Size(305, 17)
        Me.lblBar.TabIndex = 2
        '
        'rbBar
        '
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBar)
        Me.Name = "rbBar"
        Me.Size = New System.Drawing.Size(320, 240)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents lblBar As System.Windows.Forms.Label
#End Region
End Class
End Namespace
