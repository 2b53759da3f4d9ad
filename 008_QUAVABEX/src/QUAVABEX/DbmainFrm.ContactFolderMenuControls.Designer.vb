Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuContact_Sep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuContact_Delete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Sep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuContact_New As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_NewUse As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Sep3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuContact_EditLogs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_EditCats As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Sep5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuContact_Print As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_PrintLabel As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Sep6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuContact_SendEmail As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_GotoWebsite As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_MapStreet As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_MapDriveTo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact_Sep7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuContact_Dial As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuContact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders_New As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders_NewList As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders_Sep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFolders_Delete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders_Sep3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFolders_RemoveContacts As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders_Sep5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFolders_Refresh As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders_Prop As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFolders As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_Address As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_Phone As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_EmailDomain As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_Website As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_SetCompanyLink As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_Field As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupChange_CopyCustom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_Group_Sep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuSR_UndoSearch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_ClearSR As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_RemoveContact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_SaveToCat As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_Sep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuSR_Prev As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
