Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private fields are visible only inside DbmainFrm, across all of its partial files.
    ''' WithEvents lets methods attach through Handles clauses. Assigning another instance to a
    ''' field moves those handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Declaring a WithEvents field creates no control, so each of these fields stays Nothing until
    ''' an instance is assigned, and Handles methods on it fire only from then on.
    ''' </summary>
    Private WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' These two fields are ordinary Buttons, which are Controls and can sit directly in a
    ''' TableLayoutPanel cell, unlike the ToolStripButton fields below, which are ToolStripItems and
    ''' must be placed in a ToolStrip's Items collection.
    ''' </summary>
    Private WithEvents btnSelectCampaign As System.Windows.Forms.Button
    Private WithEvents btnSelectWebsite As System.Windows.Forms.Button
    Private WithEvents tsbNewContact As System.Windows.Forms.ToolStripButton
    Private WithEvents tstNewUseContact As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider between neighbouring items and carries no command
    ''' of its own.
    ''' </summary>
    Private WithEvents sepCrm1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbEditContact As System.Windows.Forms.ToolStripButton
    Private WithEvents tstReviewContact As System.Windows.Forms.ToolStripButton
    Private WithEvents tstDeleteContact As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbPrintContact As System.Windows.Forms.ToolStripButton
    Private WithEvents sepCrm2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbPasteTo As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSendEmail As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbMap As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbMyPB As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbDial As System.Windows.Forms.ToolStripButton
    Private WithEvents sepCrm3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbWordProcessor As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbToday As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCalendar As System.Windows.Forms.ToolStripButton
    Private WithEvents sepCrm5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbSearchSame As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripDropDownButton opens a drop-down when clicked, and its DropDownItems collection
    ''' accepts any ToolStripItem, so menu items and separators like the fields below can share one
    ''' list.
    ''' </summary>
    Private WithEvents tddSearchSame As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' These are two independent buttons, not one toggle, so their Visible, Enabled and Checked
    ''' states change only where code sets each of them.
    ''' </summary>
    Private WithEvents tsbFastSearchIsOn As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbFastSearchIsOff As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSRView As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSaveToCat As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbMergeAll As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbGroupCommon As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRemoveCommon As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUndo As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripButton keeps its own Checked state, which flips on click only when CheckOnClick
    ''' is True.
    ''' </summary>
    Private WithEvents tsbCheck As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbUnchecked As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCheckAll As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripMenuItem can hold its own DropDownItems, so any of these entries can open a
    ''' submenu as well as raise Click.
    ''' </summary>
    Private WithEvents ChooseAMenuOptionBelowToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FindContactsLikeTheSelectedContactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this field is declared as a ToolStripSeparator, so it holds a divider and
    ''' not a clickable menu entry.
    ''' </summary>
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each menu item is declared separately, so a Handles clause can give every choice its own
    ''' Click handler.
    ''' </summary>
    Private WithEvents tsmNoContact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameCompanyExact As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSameCompanyFirstWord As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
