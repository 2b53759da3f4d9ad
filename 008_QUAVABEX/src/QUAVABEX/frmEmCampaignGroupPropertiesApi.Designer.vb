Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmCampaignGroupPropertiesApi
    Inherits frmEMPropertiesApiBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmEmCampaignGroupPropertiesApi
        '
        Me.Name = "frmEmCampaignGroupPropertiesApi"
        Me.Text = "Email Marketing Campaign Group Properties"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
