Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuSR_Merge As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_GroupCommon As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_RemoveCommon As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_Sep3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuSR_KeepChecked As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_KeepUnchecked As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_CheckAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_UncheckAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_CheckRange As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR_Sep4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuSR_Sort As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSR As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuCategories_Create As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuCategories As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Labels_Contact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Labels_SR As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Labels_ReturnAddress As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFile_Labels_Custom As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMarketing As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_DupRemove As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_MergeContacts As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_UndeleteContact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_Sep2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuToolsSub9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuTools_Import As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_Export As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_Sep4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuTools_IXRERIA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_StartWord As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_Calc As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_Zipcode As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddIn_ContactRefSearch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTools_Sep3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub0 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuPrefSub7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub9 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuPrefSub11 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub13 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub14 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub15 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrefSub18 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
