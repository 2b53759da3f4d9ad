Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbShadedTabs
    Inherits QUAVABEX.rbControlBase

    'Control overrides dispose to clean up component list.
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

    'Required by the Control Developer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Developer
    ' It can be modified using the Component Developer.
    ' 
    ' Do not modify it using the Code Editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'rbShadedTabs
        '
        Me.Name = "rbShadedTabs"
        Me.Size = New System.Drawing.Size(315, 233)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
