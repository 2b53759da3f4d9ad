Namespace QUAVABEX
Partial Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents timerStartup As System.Windows.Forms.Timer
    Private WithEvents timerStatusBar As System.Windows.Forms.Timer
    Private WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents cboFolders As System.Windows.Forms.ComboBox
    Private WithEvents cmdFoldersOptions As System.Windows.Forms.Button
    Friend WithEvents imlFolderIcons As System.Windows.Forms.ImageList
    Private WithEvents PrnTimer As System.Windows.Forms.Timer
    Private WithEvents timerButtonPad As System.Windows.Forms.Timer
    Friend WithEvents cmdReloadCats As System.Windows.Forms.Button
    Private WithEvents cmdSearchLess As rbDropArrow
    Private WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents cboSC6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSC5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSC4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSC3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSC2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSC1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSC0 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdShowMoreAdvSearch As rbDropArrow
    Friend WithEvents chkAdvSearch As System.Windows.Forms.CheckBox
    Friend WithEvents optSearchContext0 As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchContext1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchContext2 As System.Windows.Forms.RadioButton
    Private WithEvents lblSearchInFolder As System.Windows.Forms.Label
    Friend WithEvents picSearchContext As System.Windows.Forms.Panel
    Private WithEvents cmdSearch1 As System.Windows.Forms.Button
    Friend WithEvents dropCat As rbDropButton
    Private WithEvents cmdRestoreSC As System.Windows.Forms.Button
    Private WithEvents cmdAddNewContact As System.Windows.Forms.Button
    Friend WithEvents rbComboSC1 As rbComboBox
    Friend WithEvents rbComboSC2 As rbComboBox
    Friend WithEvents rbComboSC0 As rbComboBox
    Friend WithEvents rbComboSC3 As rbComboBox
    Friend WithEvents rbComboSC4 As rbComboBox
    Friend WithEvents rbComboSC5 As rbComboBox
    Friend WithEvents rbComboSC6 As rbComboBox
    Friend WithEvents SCLab0 As System.Windows.Forms.Label
    Friend WithEvents SCLab1 As System.Windows.Forms.Label
    Friend WithEvents SCLab2 As System.Windows.Forms.Label
    Friend WithEvents SCLab3 As System.Windows.Forms.Label
    Friend WithEvents SCLab4 As System.Windows.Forms.Label
    Friend WithEvents SCLab5 As System.Windows.Forms.Label
    Friend WithEvents SCLab6 As System.Windows.Forms.Label
    Friend WithEvents SCLab7 As System.Windows.Forms.Label
End Class
End Namespace
