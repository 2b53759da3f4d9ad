Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMVerifiedEmailPropertiesApi
    Inherits frmEMPropertiesApiBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmEMVerifiedEmailPropertiesApi
        '
        Me.Name = "frmEMVerifiedEmailPropertiesApi"
        Me.Text = "Email Marketing Verified Email Properties"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
