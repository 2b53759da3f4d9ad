Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class apiContactDataThin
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
        Me.dropWeb = New QUAVABEX.rbDropArrow()
        Me.dropEmail1 = New QUAVABEX.rbDropArrow()
        Me.dropPhones = New QUAVABEX.rbDropArrow()
        Me.dropAddress = New QUAVABEX.rbDropArrow()
        Me.dropEmail2 = New QUAVABEX.rbDropArrow()
        Me.conAddress = New QUAVABEX.apiContactAddressThin()
        Me.conPhones = New QUAVABEX.apiContactPhonesThin()
        Me.conWeb = New QUAVABEX.apiContactWebThin()
        Me.cmdWebNext = New QUAVABEX.rbButtonThin()
        Me.cmdWebPrev = New QUAVABEX.rbButtonThin()
        Me.cmdWeb = New QUAVABEX.rbButtonThin()
        Me.cmdEmailNext = New QUAVABEX.rbButtonThin()
        Me.cmdEmailPrev = New QUAVABEX.rbButtonThin()
        Me.cmdEmail = New QUAVABEX.rbButtonThin()
        Me.cmdPhonesNext = New QUAVABEX.rbButtonThin()
        Me.cmdPhonesPrev = New QUAVABEX.rbButtonThin()
        Me.cmdPhones = New QUAVABEX.rbButtonThin()
        Me.cmdAddressPrev = New QUAVABEX.rbButtonThin()
        Me.cmdAddress = New QUAVABEX.rbButtonThin()
        Me.cmdAddressNext = New QUAVABEX.rbButtonThin()
        Me.conEmail = New QUAVABEX.apiContactEmailThin()
        Me.mClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mClearSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDeleteSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mMoveToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMoveUpOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMoveDownOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuspendLayout()
        '
        'dropWeb
        '
        Me.dropWeb.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.dropWeb.BorderIsThin = True
        Me.dropWeb.IsDown = False
        Me.dropWeb.Location = New System.Drawing.Point(296, 147)
        Me.dropWeb.MaxArrowWidth = 0
        Me.dropWeb.Name = "dropWeb"
        Me.dropWeb.Size = New System.Drawing.Size(17, 22)
        Me.dropWeb.TabIndex = 119
        Me.dropWeb.TabStop = False
        '
        'dropEmail1
        '
        Me.dropEmail1.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.dropEmail1.BorderIsThin = True
        Me.dropEmail1.IsDown = False
        Me.dropEmail1.Location = New System.Drawing.Point(296, 203)
        Me.dropEmail1.MaxArrowWidth = 0
        Me.dropEmail1.Name = "dropEmail1"
        Me.dropEmail1.Size = New System.Drawing.Size(17, 22)
        Me.dropEmail1.TabIndex = 120
        Me.dropEmail1.TabStop = False
        '
        'dropPhones
        '
        Me.dropPhones.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.dropPhones.BorderIsThin = True
        Me.dropPhones.IsDown = False
        Me.dropPhones.Location = New System.Drawing.Point(296, 0)
        Me.dropPhones.MaxArrowWidth = 0
        Me.dropPhones.Name = "dropPhones"
        Me.dropPhones.Size = New System.Drawing.Size(17, 22)
        Me.dropPhones.TabIndex = 121
        Me.dropPhones.TabStop = False
        '
        'dropAddress
        '
        Me.dropAddress.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Down
        Me.dropAddress.BorderIsThin = True
        Me.dropAddress.IsDown = False
        Me.dropAddress.Location = New System.Drawing.Point(0, 0)
        Me.dropAddress.MaxArrowWidth = 0
        Me.dropAddress.Name = "dropAddress"
        Me.dropAddress.Size = New System.Drawing.Size(17, 22)
        Me.dropAddress.TabIndex = 122
        Me.dropAddress.TabStop = False
        '
        'dropEmail2
        '
        Me.dropEmail2.ArrowDirection = QUAVABEX.rbDropArrow.rbArrowDirection.rbArrowDirection_Up
        Me.dropEmail2.BorderIsThin = True
        Me.dropEmail2.IsDown = False
        Me.dropEmail2.Location = New System.Drawing.Point(313, 203)
        Me.dropEmail2.MaxArrowWidth = 0
        Me.dropEmail2.Name = "dropEmail2"
        Me.dropEmail2.Size = New System.Drawing.Size(17, 22)
        Me.dropEmail2.TabIndex = 123
        Me.dropEmail2.TabStop = False
        '
        'conAddress
        '
        Me.conAddress.AutoSize = True
        Me.conAddress.BackColor = System.Drawing.Color.Transparent
        Me.conAddress.DisableAutotext = False
        Me.conAddress.DropListBox = Nothing
        Me.conAddress.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conAddress.ItemIndex = 0
        Me.conAddress.ItemObject = Nothing
        Me.conAddress.Location = New System.Drawing.Point(0, 22)
        Me.conAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.conAddress.Name = "conAddress"
        Me.conAddress.NoTabOnEnter = False
        Me.conAddress.Size = New System.Drawing.Size(213, 220)
        Me.conAddress.TabIndex = 0
        '
        'conPhones
        '
        Me.conPhones.AutoSize = True
        Me.conPhones.BackColor = System.Drawing.Color.Transparent
        Me.conPhones.DisableAutotext = False
        Me.conPhones.DropListBox = Nothing
        Me.conPhones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.conPhones.Location = New System.Drawing.Point(296, 22)
        Me.conPhones.Margin = New System.Windows.Forms.Padding(0)
        Me.conPhones.Name = "conPhones"
        Me.conPhones.NoTabOnEnter = False
        Me.conPhones.Size = New System.Drawing.Size(269, 109)
        Me.conPhones.TabIndex = 1
        '
        'conWeb
        '
        Me.conWeb.AutoSize = True
        Me.conWeb.DisableAutotext = False
        Me.conWeb.DropListBox = Nothing
        Me.conWeb.ItemIndex = 0
        Me.conWeb.ItemObject = Nothing
        Me.conWeb.Location = New System.Drawing.Point(296, 171)
        Me.conWeb.Name = "conWeb"
        Me.conWeb.NoTabOnEnter = False
        Me.conWeb.Size = New System.Drawing.Size(272, 22)
        Me.conWeb.TabIndex = 2
        '
        'cmdWebNext
        '
        Me.cmdWebNext.Alignment = 0
        Me.cmdWebNext.Caption = "Next >>"
        Me.cmdWebNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWebNext.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdWebNext.HighlightWidth = 0
        Me.cmdWebNext.Location = New System.Drawing.Point(568, 147)
        Me.cmdWebNext.Name = "cmdWebNext"
        Me.cmdWebNext.Size = New System.Drawing.Size(65, 22)
        Me.cmdWebNext.TabIndex = 111
        Me.cmdWebNext.TabStop = False
        '
        'cmdWebPrev
        '
        Me.cmdWebPrev.Alignment = 0
        Me.cmdWebPrev.Caption = "<<"
        Me.cmdWebPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWebPrev.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdWebPrev.HighlightWidth = 0
        Me.cmdWebPrev.Location = New System.Drawing.Point(536, 147)
        Me.cmdWebPrev.Name = "cmdWebPrev"
        Me.cmdWebPrev.Size = New System.Drawing.Size(32, 22)
        Me.cmdWebPrev.TabIndex = 110
        Me.cmdWebPrev.TabStop = False
        '
        'cmdWeb
        '
        Me.cmdWeb.Alignment = 0
        Me.cmdWeb.Caption = "Website"
        Me.cmdWeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWeb.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdWeb.HighlightWidth = 0
        Me.cmdWeb.Location = New System.Drawing.Point(313, 147)
        Me.cmdWeb.Name = "cmdWeb"
        Me.cmdWeb.Size = New System.Drawing.Size(223, 22)
        Me.cmdWeb.TabIndex = 109
        Me.cmdWeb.TabStop = False
        '
        'cmdEmailNext
        '
        Me.cmdEmailNext.Alignment = 0
        Me.cmdEmailNext.Caption = "Next >>"
        Me.cmdEmailNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmailNext.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdEmailNext.HighlightWidth = 0
        Me.cmdEmailNext.Location = New System.Drawing.Point(568, 203)
        Me.cmdEmailNext.Name = "cmdEmailNext"
        Me.cmdEmailNext.Size = New System.Drawing.Size(65, 22)
        Me.cmdEmailNext.TabIndex = 115
        Me.cmdEmailNext.TabStop = False
        '
        'cmdEmailPrev
        '
        Me.cmdEmailPrev.Alignment = 0
        Me.cmdEmailPrev.Caption = "<<"
        Me.cmdEmailPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmailPrev.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdEmailPrev.HighlightWidth = 0
        Me.cmdEmailPrev.Location = New System.Drawing.Point(536, 203)
        Me.cmdEmailPrev.Name = "cmdEmailPrev"
        Me.cmdEmailPrev.Size = New System.Drawing.Size(32, 22)
        Me.cmdEmailPrev.TabIndex = 114
        Me.cmdEmailPrev.TabStop = False
        '
        'cmdEmail
        '
        Me.cmdEmail.Alignment = 0
        Me.cmdEmail.Caption = "Default Email"
        Me.cmdEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEmail.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdEmail.HighlightWidth = 0
        Me.cmdEmail.Location = New System.Drawing.Point(330, 203)
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(206, 22)
        Me.cmdEmail.TabIndex = 113
        Me.cmdEmail.TabStop = False
        '
        'cmdPhonesNext
        '
        Me.cmdPhonesNext.Alignment = 0
        Me.cmdPhonesNext.Caption = "Next >>"
        Me.cmdPhonesNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPhonesNext.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPhonesNext.HighlightWidth = 0
        Me.cmdPhonesNext.Location = New System.Drawing.Point(568, 0)
        Me.cmdPhonesNext.Name = "cmdPhonesNext"
        Me.cmdPhonesNext.Size = New System.Drawing.Size(65, 22)
        Me.cmdPhonesNext.TabIndex = 107
        Me.cmdPhonesNext.TabStop = False
        '
        'cmdPhonesPrev
        '
        Me.cmdPhonesPrev.Alignment = 0
        Me.cmdPhonesPrev.Caption = "<<"
        Me.cmdPhonesPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPhonesPrev.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPhonesPrev.HighlightWidth = 0
        Me.cmdPhonesPrev.Location = New System.Drawing.Point(536, 0)
        Me.cmdPhonesPrev.Name = "cmdPhonesPrev"
        Me.cmdPhonesPrev.Size = New System.Drawing.Size(32, 22)
        Me.cmdPhonesPrev.TabIndex = 106
        Me.cmdPhonesPrev.TabStop = False
        '
        'cmdPhones
        '
        Me.cmdPhones.Alignment = 0
        Me.cmdPhones.Caption = "Phone Numbers"
        Me.cmdPhones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPhones.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPhones.HighlightWidth = 0
        Me.cmdPhones.Location = New System.Drawing.Point(313, 0)
        Me.cmdPhones.Name = "cmdPhones"
        Me.cmdPhones.Size = New System.Drawing.Size(223, 22)
        Me.cmdPhones.TabIndex = 105
        Me.cmdPhones.TabStop = False
        '
        'cmdAddressPrev
        '
        Me.cmdAddressPrev.Alignment = 0
        Me.cmdAddressPrev.Caption = "<<"
        Me.cmdAddressPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddressPrev.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdAddressPrev.HighlightWidth = 0
        Me.cmdAddressPrev.Location = New System.Drawing.Point(184, 0)
        Me.cmdAddressPrev.Name = "cmdAddressPrev"
        Me.cmdAddressPrev.Size = New System.Drawing.Size(32, 22)
        Me.cmdAddressPrev.TabIndex = 101
        Me.cmdAddressPrev.TabStop = False
        '
        'cmdAddress
        '
        Me.cmdAddress.Alignment = 0
        Me.cmdAddress.Caption = "Mailing Address"
        Me.cmdAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddress.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdAddress.HighlightWidth = 0
        Me.cmdAddress.Location = New System.Drawing.Point(17, 0)
        Me.cmdAddress.Name = "cmdAddress"
        Me.cmdAddress.Size = New System.Drawing.Size(167, 22)
        Me.cmdAddress.TabIndex = 100
        Me.cmdAddress.TabStop = False
        '
        'cmdAddressNext
        '
        Me.cmdAddressNext.Alignment = 0
        Me.cmdAddressNext.Caption = "Next >>"
        Me.cmdAddressNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddressNext.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdAddressNext.HighlightWidth = 0
        Me.cmdAddressNext.Location = New System.Drawing.Point(216, 0)
        Me.cmdAddressNext.Name = "cmdAddressNext"
        Me.cmdAddressNext.Size = New System.Drawing.Size(65, 22)
        Me.cmdAddressNext.TabIndex = 102
        Me.cmdAddressNext.TabStop = False
        '
        'conEmail
        '
        Me.conEmail.AutoSize = True
        Me.conEmail.DisableAutotext = False
        Me.conEmail.DropListBox = Nothing
        Me.conEmail.ItemIndex = 0
        Me.conEmail.ItemObject = Nothing
        Me.conEmail.Location = New System.Drawing.Point(296, 227)
        Me.conEmail.Name = "conEmail"
        Me.conEmail.NoTabOnEnter = False
        Me.conEmail.Size = New System.Drawing.Size(272, 22)
        Me.conEmail.TabIndex = 3
        '
        'mClear
        '
        Me.mClear.Name = "mClear"
        Me.mClear.Size = New System.Drawing.Size(143, 22)
        Me.mClear.Text = "Clear Fields"
        '
        'mClearSep
        '
        Me.mClearSep.Name = "mClearSep"
        Me.mClearSep.Size = New System.Drawing.Size(140, 6)
        '
        'mDelete
        '
        Me.mDelete.Name = "mDelete"
        Me.mDelete.Size = New System.Drawing.Size(143, 22)
        Me.mDelete.Text = "Delete"
        '
        'mDeleteSep
        '
        Me.mDeleteSep.Name = "mDeleteSep"
        Me.mDeleteSep.Size = New System.Drawing.Size(140, 6)
        '
        'mMoveToTop
        '
        Me.mMoveToTop.Name = "mMoveToTop"
        Me.mMoveToTop.Size = New System.Drawing.Size(143, 22)
        Me.mMoveToTop.Text = "Move To Top"
        '
        'mMoveUpOne
        '
        Me.mMoveUpOne.Name = "mMoveUpOne"
        Me.mMoveUpOne.Size = New System.Drawing.Size(143, 22)
        Me.mMoveUpOne.Text = "Move Up"
        '
        'mMoveDownOne
        '
        Me.mMoveDownOne.Name = "mMoveDownOne"
        Me.mMoveDownOne.Size = New System.Drawing.Size(143, 22)
        Me.mMoveDownOne.Text = "Move Down"
        '
        'mPopup
        '
        Me.mPopup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mClear, Me.mClearSep, Me.mDelete, Me.mDeleteSep, Me.mMoveToTop, Me.mMoveUpOne, Me.mMoveDownOne})
        Me.mPopup.Name = "mPopup"
        Me.mPopup.Size = New System.Drawing.Size(32, 19)
        Me.mPopup.Visible = False
        '
        'apiContactDataThin
        '
        Me.Controls.Add(Me.conAddress)
        Me.Controls.Add(Me.conPhones)
        Me.Controls.Add(Me.conWeb)
        Me.Controls.Add(Me.cmdWebNext)
        Me.Controls.Add(Me.cmdWebPrev)
        Me.Controls.Add(Me.cmdWeb)
        Me.Controls.Add(Me.dropWeb)
        Me.Controls.Add(Me.cmdEmailNext)
        Me.Controls.Add(Me.cmdEmailPrev)
        Me.Controls.Add(Me.cmdEmail)
        Me.Controls.Add(Me.dropEmail1)
        Me.Controls.Add(Me.dropPhones)
        Me.Controls.Add(Me.dropAddress)
        Me.Controls.Add(Me.cmdPhonesNext)
        Me.Controls.Add(Me.cmdPhonesPrev)
        Me.Controls.Add(Me.cmdPhones)
        Me.Controls.Add(Me.cmdAddressPrev)
        Me.Controls.Add(Me.cmdAddress)
        Me.Controls.Add(Me.cmdAddressNext)
        Me.Controls.Add(Me.conEmail)
        Me.Controls.Add(Me.dropEmail2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "apiContactDataThin"
        Me.Size = New System.Drawing.Size(652, 398)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents conAddress As apiContactAddressThin
    Private WithEvents conPhones As apiContactPhonesThin
    Private WithEvents conWeb As apiContactWebThin
    Private WithEvents cmdWebNext As rbButtonThin
    Private WithEvents cmdWebPrev As rbButtonThin
    Private WithEvents cmdWeb As rbButtonThin
    Private WithEvents dropWeb As rbDropArrow
    Private WithEvents cmdEmailNext As rbButtonThin
    Private WithEvents cmdEmailPrev As rbButtonThin
    Private WithEvents cmdEmail As rbButtonThin
    Private WithEvents dropEmail1 As rbDropArrow
    Private WithEvents dropPhones As rbDropArrow
    Private WithEvents dropAddress As rbDropArrow
    Private WithEvents cmdPhonesNext As rbButtonThin
    Private WithEvents cmdPhonesPrev As rbButtonThin
    Private WithEvents cmdPhones As rbButtonThin
    Private WithEvents cmdAddressPrev As rbButtonThin
    Private WithEvents cmdAddress As rbButtonThin
    Private WithEvents cmdAddressNext As rbButtonThin
    Private WithEvents conEmail As apiContactEmailThin
    Private WithEvents dropEmail2 As rbDropArrow
    Private WithEvents mClear As ToolStripMenuItem
    Private WithEvents mClearSep As ToolStripSeparator
    Private WithEvents mDelete As ToolStripMenuItem
    Private WithEvents mDeleteSep As ToolStripSeparator
    Private WithEvents mMoveToTop As ToolStripMenuItem
    Private WithEvents mMoveUpOne As ToolStripMenuItem
    Private WithEvents mMoveDownOne As ToolStripMenuItem
    Private WithEvents mPopup As ToolStripMenuItem
End Class
End Namespace
