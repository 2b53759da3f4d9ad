Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbWebBrowser
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Web = New System.Windows.Forms.WebBrowser()
        Me.mPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopupCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'Web
        '
        Me.Web.CausesValidation = False
        Me.Web.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Web.Location = New System.Drawing.Point(0, 0)
        Me.Web.Name = "Web"
        Me.Web.Size = New System.Drawing.Size(316, 236)
        Me.Web.TabIndex = 0
        Me.Web.TabStop = False
        '
        'mPopup
        '
        Me.mPopup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mPopupCopy})
        Me.mPopup.Name = "mPopup"
        Me.mPopup.Size = New System.Drawing.Size(32, 19)
        Me.mPopup.Text = "Popup"
        Me.mPopup.Visible = False
        '
        'mPopupCopy
        '
        Me.mPopupCopy.Name = "mPopupCopy"
        Me.mPopupCopy.Size = New System.Drawing.Size(102, 22)
        Me.mPopupCopy.Text = "Copy"
        '
        'rbWebBrowser
        '
        Me.AllowDrop = True
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.Web)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "rbWebBrowser"
        Me.Size = New System.Drawing.Size(316, 236)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Web As System.Windows.Forms.WebBrowser
    Private WithEvents mPopupCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mPopup As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
