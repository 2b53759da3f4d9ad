Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelectDay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.chkSaveMoves = New System.Windows.Forms.CheckBox()
        Me.fraMove = New System.Windows.Forms.GroupBox()
        Me.txtMove10 = New System.Windows.Forms.TextBox()
        Me.txtMove9 = New System.Windows.Forms.TextBox()
        Me.txtMove8 = New System.Windows.Forms.TextBox()
        Me.txtMove7 = New System.Windows.Forms.TextBox()
        Me.txtMove6 = New System.Windows.Forms.TextBox()
        Me.txtMove5 = New System.Windows.Forms.TextBox()
        Me.txtMove4 = New System.Windows.Forms.TextBox()
        Me.txtMove3 = New System.Windows.Forms.TextBox()
        Me.txtMove2 = New System.Windows.Forms.TextBox()
        Me.txtMove1 = New System.Windows.Forms.TextBox()
        Me.txtMove0 = New System.Windows.Forms.TextBox()
        Me.txtDesc2 = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblMoves = New System.Windows.Forms.Label()
        Me.lblDesc1 = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.calFrom = New rbCalendar4()
        Me.cmdMovePlus0 = New rbButtonThin()
        Me.cmdMoveMinus0 = New rbButtonThin()
        Me.cmdMoveMinus1 = New rbButtonThin()
        Me.cmdMovePlus1 = New rbButtonThin()
        Me.cmdMoveMinus2 = New rbButtonThin()
        Me.cmdMovePlus2 = New rbButtonThin()
        Me.cmdMoveMinus3 = New rbButtonThin()
        Me.cmdMovePlus3 = New rbButtonThin()
        Me.cmdMoveMinus4 = New rbButtonThin()
        Me.cmdMovePlus4 = New rbButtonThin()
        Me.cmdMoveMinus5 = New rbButtonThin()
        Me.cmdMovePlus5 = New rbButtonThin()
        Me.cmdMoveMinus6 = New rbButtonThin()
        Me.cmdMovePlus6 = New rbButtonThin()
        Me.cmdMoveMinus7 = New rbButtonThin()
        Me.cmdMovePlus7 = New rbButtonThin()
        Me.cmdMoveMinus8 = New rbButtonThin()
        Me.cmdMovePlus8 = New rbButtonThin()
        Me.cmdMoveMinus9 = New rbButtonThin()
        Me.cmdMovePlus9 = New rbButtonThin()
        Me.cmdMoveMinus10 = New rbButtonThin()
        Me.cmdMovePlus10 = New rbButtonThin()
        Me.cmdYearNext = New rbButtonThin()
        Me.cmdYearPrev = New rbButtonThin()
        Me.cmdMonth1 = New rbButtonThin()
        Me.cmdToday = New rbButtonThin()
        Me.calTo = New rbCalendar4()
        Me.cmdMonth2 = New rbButtonThin()
        Me.cmdMonth3 = New rbButtonThin()
        Me.cmdMonth4 = New rbButtonThin()
        Me.cmdMonth5 = New rbButtonThin()
        Me.cmdMonth6 = New rbButtonThin()
        Me.cmdMonth7 = New rbButtonThin()
        Me.cmdMonth8 = New rbButtonThin()
        Me.cmdMonth9 = New rbButtonThin()
        Me.cmdMonth10 = New rbButtonThin()
        Me.cmdMonth11 = New rbButtonThin()
        Me.cmdMonth12 = New rbButtonThin()
        Me.fraMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSaveMoves
        '
        Me.chkSaveMoves.AutoSize = True
        Me.chkSaveMoves.BackColor = System.Drawing.SystemColors.Control
        Me.chkSaveMoves.Checked = True
        Me.chkSaveMoves.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveMoves.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveMoves.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveMoves.Location = New System.Drawing.Point(472, 168)
        Me.chkSaveMoves.Name = "chkSaveMoves"
        Me.chkSaveMoves.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveMoves.Size = New System.Drawing.Size(110, 21)
        Me.chkSaveMoves.TabIndex = 15
        Me.chkSaveMoves.Text = "Check here to:"
        Me.chkSaveMoves.UseVisualStyleBackColor = True
        '
        'fraMove
        '
        Me.fraMove.BackColor = System.Drawing.SystemColors.Control
        Me.fraMove.Controls.Add(Me.txtMove10)
        Me.fraMove.Controls.Add(Me.txtMove9)
        Me.fraMove.Controls.Add(Me.txtMove8)
        Me.fraMove.Controls.Add(Me.txtMove7)
        Me.fraMove.Controls.Add(Me.txtMove6)
        Me.fraMove.Controls.Add(Me.txtMove5)
        Me.fraMove.Controls.Add(Me.txtMove4)
        Me.fraMove.Controls.Add(Me.txtMove3)
        Me.fraMove.Controls.Add(Me.txtMove2)
        Me.fraMove.Controls.Add(Me.txtMove1)
        Me.fraMove.Controls.Add(Me.txtMove0)
        Me.fraMove.Controls.Add(Me.cmdMovePlus0)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus0)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus1)
        Me.fraMove.Controls.Add(Me.cmdMovePlus1)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus2)
        Me.fraMove.Controls.Add(Me.cmdMovePlus2)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus3)
        Me.fraMove.Controls.Add(Me.cmdMovePlus3)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus4)
        Me.fraMove.Controls.Add(Me.cmdMovePlus4)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus5)
        Me.fraMove.Controls.Add(Me.cmdMovePlus5)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus6)
        Me.fraMove.Controls.Add(Me.cmdMovePlus6)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus7)
        Me.fraMove.Controls.Add(Me.cmdMovePlus7)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus8)
        Me.fraMove.Controls.Add(Me.cmdMovePlus8)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus9)
        Me.fraMove.Controls.Add(Me.cmdMovePlus9)
        Me.fraMove.Controls.Add(Me.cmdMoveMinus10)
        Me.fraMove.Controls.Add(Me.cmdMovePlus10)
        Me.fraMove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMove.Location = New System.Drawing.Point(328, 32)
        Me.fraMove.Name = "fraMove"
        Me.fraMove.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMove.Size = New System.Drawing.Size(129, 375)
        Me.fraMove.TabIndex = 33
        Me.fraMove.TabStop = False
        Me.fraMove.Text = "days to move"
        '
        'txtMove10
        '
        Me.txtMove10.AcceptsReturn = True
        Me.txtMove10.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove10.Location = New System.Drawing.Point(40, 344)
        Me.txtMove10.MaxLength = 0
        Me.txtMove10.Name = "txtMove10"
        Me.txtMove10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove10.Size = New System.Drawing.Size(49, 25)
        Me.txtMove10.TabIndex = 14
        Me.txtMove10.Text = "365"
        Me.txtMove10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove9
        '
        Me.txtMove9.AcceptsReturn = True
        Me.txtMove9.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove9.Location = New System.Drawing.Point(40, 312)
        Me.txtMove9.MaxLength = 0
        Me.txtMove9.Name = "txtMove9"
        Me.txtMove9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove9.Size = New System.Drawing.Size(49, 25)
        Me.txtMove9.TabIndex = 13
        Me.txtMove9.Text = "180"
        Me.txtMove9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove8
        '
        Me.txtMove8.AcceptsReturn = True
        Me.txtMove8.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove8.Location = New System.Drawing.Point(40, 280)
        Me.txtMove8.MaxLength = 0
        Me.txtMove8.Name = "txtMove8"
        Me.txtMove8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove8.Size = New System.Drawing.Size(49, 25)
        Me.txtMove8.TabIndex = 12
        Me.txtMove8.Text = "120"
        Me.txtMove8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove7
        '
        Me.txtMove7.AcceptsReturn = True
        Me.txtMove7.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove7.Location = New System.Drawing.Point(40, 248)
        Me.txtMove7.MaxLength = 0
        Me.txtMove7.Name = "txtMove7"
        Me.txtMove7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove7.Size = New System.Drawing.Size(49, 25)
        Me.txtMove7.TabIndex = 11
        Me.txtMove7.Text = "100"
        Me.txtMove7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove6
        '
        Me.txtMove6.AcceptsReturn = True
        Me.txtMove6.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove6.Location = New System.Drawing.Point(40, 216)
        Me.txtMove6.MaxLength = 0
        Me.txtMove6.Name = "txtMove6"
        Me.txtMove6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove6.Size = New System.Drawing.Size(49, 25)
        Me.txtMove6.TabIndex = 10
        Me.txtMove6.Text = "90"
        Me.txtMove6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove5
        '
        Me.txtMove5.AcceptsReturn = True
        Me.txtMove5.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove5.Location = New System.Drawing.Point(40, 184)
        Me.txtMove5.MaxLength = 0
        Me.txtMove5.Name = "txtMove5"
        Me.txtMove5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove5.Size = New System.Drawing.Size(49, 25)
        Me.txtMove5.TabIndex = 9
        Me.txtMove5.Text = "60"
        Me.txtMove5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove4
        '
        Me.txtMove4.AcceptsReturn = True
        Me.txtMove4.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove4.Location = New System.Drawing.Point(40, 152)
        Me.txtMove4.MaxLength = 0
        Me.txtMove4.Name = "txtMove4"
        Me.txtMove4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove4.Size = New System.Drawing.Size(49, 25)
        Me.txtMove4.TabIndex = 8
        Me.txtMove4.Text = "30"
        Me.txtMove4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove3
        '
        Me.txtMove3.AcceptsReturn = True
        Me.txtMove3.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove3.Location = New System.Drawing.Point(40, 120)
        Me.txtMove3.MaxLength = 0
        Me.txtMove3.Name = "txtMove3"
        Me.txtMove3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove3.Size = New System.Drawing.Size(49, 25)
        Me.txtMove3.TabIndex = 7
        Me.txtMove3.Text = "21"
        Me.txtMove3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove2
        '
        Me.txtMove2.AcceptsReturn = True
        Me.txtMove2.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove2.Location = New System.Drawing.Point(40, 88)
        Me.txtMove2.MaxLength = 0
        Me.txtMove2.Name = "txtMove2"
        Me.txtMove2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove2.Size = New System.Drawing.Size(49, 25)
        Me.txtMove2.TabIndex = 6
        Me.txtMove2.Text = "14"
        Me.txtMove2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove1
        '
        Me.txtMove1.AcceptsReturn = True
        Me.txtMove1.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove1.Location = New System.Drawing.Point(40, 56)
        Me.txtMove1.MaxLength = 0
        Me.txtMove1.Name = "txtMove1"
        Me.txtMove1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove1.Size = New System.Drawing.Size(49, 25)
        Me.txtMove1.TabIndex = 5
        Me.txtMove1.Text = "7"
        Me.txtMove1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMove0
        '
        Me.txtMove0.AcceptsReturn = True
        Me.txtMove0.BackColor = System.Drawing.SystemColors.Window
        Me.txtMove0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMove0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMove0.Location = New System.Drawing.Point(40, 24)
        Me.txtMove0.MaxLength = 0
        Me.txtMove0.Name = "txtMove0"
        Me.txtMove0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMove0.Size = New System.Drawing.Size(49, 25)
        Me.txtMove0.TabIndex = 4
        Me.txtMove0.Text = "1"
        Me.txtMove0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDesc2
        '
        Me.txtDesc2.AcceptsReturn = True
        Me.txtDesc2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc2.BackColor = System.Drawing.SystemColors.Control
        Me.txtDesc2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDesc2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesc2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDesc2.Location = New System.Drawing.Point(24, 288)
        Me.txtDesc2.MaxLength = 0
        Me.txtDesc2.Multiline = True
        Me.txtDesc2.Name = "txtDesc2"
        Me.txtDesc2.ReadOnly = True
        Me.txtDesc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesc2.Size = New System.Drawing.Size(289, 121)
        Me.txtDesc2.TabIndex = 32
        Me.txtDesc2.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(472, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(153, 31)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.TabStop = False
        Me.cmdOK.Text = "Go to Day"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(472, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(153, 31)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblMoves
        '
        Me.lblMoves.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMoves.BackColor = System.Drawing.SystemColors.Control
        Me.lblMoves.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMoves.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoves.Location = New System.Drawing.Point(488, 192)
        Me.lblMoves.Name = "lblMoves"
        Me.lblMoves.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMoves.Size = New System.Drawing.Size(137, 65)
        Me.lblMoves.TabIndex = 42
        Me.lblMoves.Text = "save the values you set for 'days to move'."
        '
        'lblDesc1
        '
        Me.lblDesc1.AutoSize = True
        Me.lblDesc1.BackColor = System.Drawing.Color.Transparent
        Me.lblDesc1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesc1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesc1.Location = New System.Drawing.Point(16, 266)
        Me.lblDesc1.Name = "lblDesc1"
        Me.lblDesc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesc1.Size = New System.Drawing.Size(14, 17)
        Me.lblDesc1.TabIndex = 31
        Me.lblDesc1.Text = "x"
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeading.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.Location = New System.Drawing.Point(8, 8)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeading.Size = New System.Drawing.Size(92, 17)
        Me.lblHeading.TabIndex = 2
        Me.lblHeading.Text = "Day Calculator"
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(120, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(194, 27)
        Me.Button1.TabIndex = 49
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'calFrom
        '
        Me.calFrom.AllowDrop = True
        Me.calFrom.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2Border3DRaised
        Me.calFrom.CloseButtonOn = True
        Me.calFrom.DayColor2On = False
        Me.calFrom.DayTagColorOn = False
        Me.calFrom.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
        Me.calFrom.FocusFrame = False
        Me.calFrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calFrom.HeadingIsBold = False
        Me.calFrom.HideHeading = False
        Me.calFrom.Location = New System.Drawing.Point(480, 288)
        Me.calFrom.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calFrom.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calFrom.Name = "calFrom"
        Me.calFrom.ScrollMonthOn = True
        Me.calFrom.ScrollYearOn = True
        Me.calFrom.ShowNextMonth = False
        Me.calFrom.ShowPrevMonth = False
        Me.calFrom.Size = New System.Drawing.Size(193, 237)
        Me.calFrom.StartOnMonday = False
        Me.calFrom.TabIndex = 48
        Me.calFrom.TabStop = False
        Me.calFrom.TodayColor = 255
        Me.calFrom.TodayIsBold = True
        Me.calFrom.TodayIsColored = True
        Me.calFrom.Visible = False
        '
        'cmdMovePlus0
        '
        Me.cmdMovePlus0.Alignment = 0
        Me.cmdMovePlus0.Caption = "+"
        Me.cmdMovePlus0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus0.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus0.HighlightWidth = 0
        Me.cmdMovePlus0.Location = New System.Drawing.Point(89, 25)
        Me.cmdMovePlus0.Name = "cmdMovePlus0"
        Me.cmdMovePlus0.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus0.TabIndex = 35
        Me.cmdMovePlus0.TabStop = False
        '
        'cmdMoveMinus0
        '
        Me.cmdMoveMinus0.Alignment = 0
        Me.cmdMoveMinus0.Caption = "-"
        Me.cmdMoveMinus0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus0.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus0.HighlightWidth = 0
        Me.cmdMoveMinus0.Location = New System.Drawing.Point(16, 25)
        Me.cmdMoveMinus0.Name = "cmdMoveMinus0"
        Me.cmdMoveMinus0.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus0.TabIndex = 34
        Me.cmdMoveMinus0.TabStop = False
        '
        'cmdMoveMinus1
        '
        Me.cmdMoveMinus1.Alignment = 0
        Me.cmdMoveMinus1.Caption = "-"
        Me.cmdMoveMinus1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus1.HighlightWidth = 0
        Me.cmdMoveMinus1.Location = New System.Drawing.Point(16, 57)
        Me.cmdMoveMinus1.Name = "cmdMoveMinus1"
        Me.cmdMoveMinus1.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus1.TabIndex = 36
        Me.cmdMoveMinus1.TabStop = False
        '
        'cmdMovePlus1
        '
        Me.cmdMovePlus1.Alignment = 0
        Me.cmdMovePlus1.Caption = "+"
        Me.cmdMovePlus1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus1.HighlightWidth = 0
        Me.cmdMovePlus1.Location = New System.Drawing.Point(89, 57)
        Me.cmdMovePlus1.Name = "cmdMovePlus1"
        Me.cmdMovePlus1.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus1.TabIndex = 37
        Me.cmdMovePlus1.TabStop = False
        '
        'cmdMoveMinus2
        '
        Me.cmdMoveMinus2.Alignment = 0
        Me.cmdMoveMinus2.Caption = "-"
        Me.cmdMoveMinus2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus2.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus2.HighlightWidth = 0
        Me.cmdMoveMinus2.Location = New System.Drawing.Point(16, 89)
        Me.cmdMoveMinus2.Name = "cmdMoveMinus2"
        Me.cmdMoveMinus2.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus2.TabIndex = 38
        Me.cmdMoveMinus2.TabStop = False
        '
        'cmdMovePlus2
        '
        Me.cmdMovePlus2.Alignment = 0
        Me.cmdMovePlus2.Caption = "+"
        Me.cmdMovePlus2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus2.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus2.HighlightWidth = 0
        Me.cmdMovePlus2.Location = New System.Drawing.Point(89, 89)
        Me.cmdMovePlus2.Name = "cmdMovePlus2"
        Me.cmdMovePlus2.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus2.TabIndex = 39
        Me.cmdMovePlus2.TabStop = False
        '
        'cmdMoveMinus3
        '
        Me.cmdMoveMinus3.Alignment = 0
        Me.cmdMoveMinus3.Caption = "-"
        Me.cmdMoveMinus3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus3.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus3.HighlightWidth = 0
        Me.cmdMoveMinus3.Location = New System.Drawing.Point(16, 121)
        Me.cmdMoveMinus3.Name = "cmdMoveMinus3"
        Me.cmdMoveMinus3.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus3.TabIndex = 40
        Me.cmdMoveMinus3.TabStop = False
        '
        'cmdMovePlus3
        '
        Me.cmdMovePlus3.Alignment = 0
        Me.cmdMovePlus3.Caption = "+"
        Me.cmdMovePlus3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus3.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus3.HighlightWidth = 0
        Me.cmdMovePlus3.Location = New System.Drawing.Point(89, 121)
        Me.cmdMovePlus3.Name = "cmdMovePlus3"
        Me.cmdMovePlus3.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus3.TabIndex = 41
        Me.cmdMovePlus3.TabStop = False
        '
        'cmdMoveMinus4
        '
        Me.cmdMoveMinus4.Alignment = 0
        Me.cmdMoveMinus4.Caption = "-"
        Me.cmdMoveMinus4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus4.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus4.HighlightWidth = 0
        Me.cmdMoveMinus4.Location = New System.Drawing.Point(16, 153)
        Me.cmdMoveMinus4.Name = "cmdMoveMinus4"
        Me.cmdMoveMinus4.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus4.TabIndex = 43
        Me.cmdMoveMinus4.TabStop = False
        '
        'cmdMovePlus4
        '
        Me.cmdMovePlus4.Alignment = 0
        Me.cmdMovePlus4.Caption = "+"
        Me.cmdMovePlus4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus4.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus4.HighlightWidth = 0
        Me.cmdMovePlus4.Location = New System.Drawing.Point(89, 153)
        Me.cmdMovePlus4.Name = "cmdMovePlus4"
        Me.cmdMovePlus4.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus4.TabIndex = 44
        Me.cmdMovePlus4.TabStop = False
        '
        'cmdMoveMinus5
        '
        Me.cmdMoveMinus5.Alignment = 0
        Me.cmdMoveMinus5.Caption = "-"
        Me.cmdMoveMinus5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus5.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus5.HighlightWidth = 0
        Me.cmdMoveMinus5.Location = New System.Drawing.Point(16, 185)
        Me.cmdMoveMinus5.Name = "cmdMoveMinus5"
        Me.cmdMoveMinus5.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus5.TabIndex = 45
        Me.cmdMoveMinus5.TabStop = False
        '
        'cmdMovePlus5
        '
        Me.cmdMovePlus5.Alignment = 0
        Me.cmdMovePlus5.Caption = "+"
        Me.cmdMovePlus5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus5.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus5.HighlightWidth = 0
        Me.cmdMovePlus5.Location = New System.Drawing.Point(89, 185)
        Me.cmdMovePlus5.Name = "cmdMovePlus5"
        Me.cmdMovePlus5.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus5.TabIndex = 46
        Me.cmdMovePlus5.TabStop = False
        '
        'cmdMoveMinus6
        '
        Me.cmdMoveMinus6.Alignment = 0
        Me.cmdMoveMinus6.Caption = "-"
        Me.cmdMoveMinus6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus6.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus6.HighlightWidth = 0
        Me.cmdMoveMinus6.Location = New System.Drawing.Point(16, 217)
        Me.cmdMoveMinus6.Name = "cmdMoveMinus6"
        Me.cmdMoveMinus6.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus6.TabIndex = 49
        Me.cmdMoveMinus6.TabStop = False
        '
        'cmdMovePlus6
        '
        Me.cmdMovePlus6.Alignment = 0
        Me.cmdMovePlus6.Caption = "+"
        Me.cmdMovePlus6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus6.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus6.HighlightWidth = 0
        Me.cmdMovePlus6.Location = New System.Drawing.Point(89, 217)
        Me.cmdMovePlus6.Name = "cmdMovePlus6"
        Me.cmdMovePlus6.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus6.TabIndex = 50
        Me.cmdMovePlus6.TabStop = False
        '
        'cmdMoveMinus7
        '
        Me.cmdMoveMinus7.Alignment = 0
        Me.cmdMoveMinus7.Caption = "-"
        Me.cmdMoveMinus7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus7.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus7.HighlightWidth = 0
        Me.cmdMoveMinus7.Location = New System.Drawing.Point(16, 249)
        Me.cmdMoveMinus7.Name = "cmdMoveMinus7"
        Me.cmdMoveMinus7.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus7.TabIndex = 51
        Me.cmdMoveMinus7.TabStop = False
        '
        'cmdMovePlus7
        '
        Me.cmdMovePlus7.Alignment = 0
        Me.cmdMovePlus7.Caption = "+"
        Me.cmdMovePlus7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus7.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus7.HighlightWidth = 0
        Me.cmdMovePlus7.Location = New System.Drawing.Point(89, 249)
        Me.cmdMovePlus7.Name = "cmdMovePlus7"
        Me.cmdMovePlus7.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus7.TabIndex = 52
        Me.cmdMovePlus7.TabStop = False
        '
        'cmdMoveMinus8
        '
        Me.cmdMoveMinus8.Alignment = 0
        Me.cmdMoveMinus8.Caption = "-"
        Me.cmdMoveMinus8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus8.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus8.HighlightWidth = 0
        Me.cmdMoveMinus8.Location = New System.Drawing.Point(16, 281)
        Me.cmdMoveMinus8.Name = "cmdMoveMinus8"
        Me.cmdMoveMinus8.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus8.TabIndex = 53
        Me.cmdMoveMinus8.TabStop = False
        '
        'cmdMovePlus8
        '
        Me.cmdMovePlus8.Alignment = 0
        Me.cmdMovePlus8.Caption = "+"
        Me.cmdMovePlus8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus8.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus8.HighlightWidth = 0
        Me.cmdMovePlus8.Location = New System.Drawing.Point(89, 281)
        Me.cmdMovePlus8.Name = "cmdMovePlus8"
        Me.cmdMovePlus8.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus8.TabIndex = 54
        Me.cmdMovePlus8.TabStop = False
        '
        'cmdMoveMinus9
        '
        Me.cmdMoveMinus9.Alignment = 0
        Me.cmdMoveMinus9.Caption = "-"
        Me.cmdMoveMinus9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus9.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus9.HighlightWidth = 0
        Me.cmdMoveMinus9.Location = New System.Drawing.Point(16, 313)
        Me.cmdMoveMinus9.Name = "cmdMoveMinus9"
        Me.cmdMoveMinus9.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus9.TabIndex = 55
        Me.cmdMoveMinus9.TabStop = False
        '
        'cmdMovePlus9
        '
        Me.cmdMovePlus9.Alignment = 0
        Me.cmdMovePlus9.Caption = "+"
        Me.cmdMovePlus9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus9.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus9.HighlightWidth = 0
        Me.cmdMovePlus9.Location = New System.Drawing.Point(89, 313)
        Me.cmdMovePlus9.Name = "cmdMovePlus9"
        Me.cmdMovePlus9.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus9.TabIndex = 56
        Me.cmdMovePlus9.TabStop = False
        '
        'cmdMoveMinus10
        '
        Me.cmdMoveMinus10.Alignment = 0
        Me.cmdMoveMinus10.Caption = "-"
        Me.cmdMoveMinus10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMoveMinus10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveMinus10.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMoveMinus10.HighlightWidth = 0
        Me.cmdMoveMinus10.Location = New System.Drawing.Point(16, 345)
        Me.cmdMoveMinus10.Name = "cmdMoveMinus10"
        Me.cmdMoveMinus10.Size = New System.Drawing.Size(25, 24)
        Me.cmdMoveMinus10.TabIndex = 57
        Me.cmdMoveMinus10.TabStop = False
        '
        'cmdMovePlus10
        '
        Me.cmdMovePlus10.Alignment = 0
        Me.cmdMovePlus10.Caption = "+"
        Me.cmdMovePlus10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovePlus10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovePlus10.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMovePlus10.HighlightWidth = 0
        Me.cmdMovePlus10.Location = New System.Drawing.Point(89, 345)
        Me.cmdMovePlus10.Name = "cmdMovePlus10"
        Me.cmdMovePlus10.Size = New System.Drawing.Size(25, 24)
        Me.cmdMovePlus10.TabIndex = 58
        Me.cmdMovePlus10.TabStop = False
        '
        'cmdYearNext
        '
        Me.cmdYearNext.Alignment = 0
        Me.cmdYearNext.Caption = "Next Year"
        Me.cmdYearNext.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYearNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYearNext.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdYearNext.HighlightWidth = 0
        Me.cmdYearNext.Location = New System.Drawing.Point(105, 40)
        Me.cmdYearNext.Name = "cmdYearNext"
        Me.cmdYearNext.Size = New System.Drawing.Size(97, 27)
        Me.cmdYearNext.TabIndex = 30
        Me.cmdYearNext.TabStop = False
        '
        'cmdYearPrev
        '
        Me.cmdYearPrev.Alignment = 0
        Me.cmdYearPrev.Caption = "Prev. Year"
        Me.cmdYearPrev.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYearPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYearPrev.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdYearPrev.HighlightWidth = 0
        Me.cmdYearPrev.Location = New System.Drawing.Point(8, 40)
        Me.cmdYearPrev.Name = "cmdYearPrev"
        Me.cmdYearPrev.Size = New System.Drawing.Size(97, 27)
        Me.cmdYearPrev.TabIndex = 29
        Me.cmdYearPrev.TabStop = False
        '
        'cmdMonth1
        '
        Me.cmdMonth1.Alignment = 0
        Me.cmdMonth1.Caption = ""
        Me.cmdMonth1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth1.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth1.HighlightWidth = 0
        Me.cmdMonth1.Location = New System.Drawing.Point(216, 95)
        Me.cmdMonth1.Name = "cmdMonth1"
        Me.cmdMonth1.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth1.TabIndex = 17
        Me.cmdMonth1.TabStop = False
        '
        'cmdToday
        '
        Me.cmdToday.Alignment = 0
        Me.cmdToday.Caption = "Today"
        Me.cmdToday.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToday.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdToday.HighlightWidth = 1
        Me.cmdToday.Location = New System.Drawing.Point(216, 40)
        Me.cmdToday.Name = "cmdToday"
        Me.cmdToday.Size = New System.Drawing.Size(97, 27)
        Me.cmdToday.TabIndex = 16
        Me.cmdToday.TabStop = False
        '
        'calTo
        '
        Me.calTo.AllowDrop = True
        Me.calTo.BorderStyle = rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calTo.CloseButtonOn = False
        Me.calTo.DayColor2On = False
        Me.calTo.DayTagColorOn = False
        Me.calTo.FocusDate = New Date(2011, 9, 29, 0, 0, 0, 0)
        Me.calTo.FocusFrame = True
        Me.calTo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calTo.HeadingIsBold = False
        Me.calTo.HideHeading = False
        Me.calTo.Location = New System.Drawing.Point(8, 72)
        Me.calTo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calTo.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calTo.Name = "calTo"
        Me.calTo.ScrollMonthOn = False
        Me.calTo.ScrollYearOn = False
        Me.calTo.ShowNextMonth = False
        Me.calTo.ShowPrevMonth = False
        Me.calTo.Size = New System.Drawing.Size(194, 185)
        Me.calTo.StartOnMonday = False
        Me.calTo.TabIndex = 3
        Me.calTo.TodayColor = 255
        Me.calTo.TodayIsBold = True
        Me.calTo.TodayIsColored = True
        '
        'cmdMonth2
        '
        Me.cmdMonth2.Alignment = 0
        Me.cmdMonth2.Caption = ""
        Me.cmdMonth2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth2.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth2.HighlightWidth = 0
        Me.cmdMonth2.Location = New System.Drawing.Point(216, 122)
        Me.cmdMonth2.Name = "cmdMonth2"
        Me.cmdMonth2.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth2.TabIndex = 18
        Me.cmdMonth2.TabStop = False
        '
        'cmdMonth3
        '
        Me.cmdMonth3.Alignment = 0
        Me.cmdMonth3.Caption = ""
        Me.cmdMonth3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth3.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth3.HighlightWidth = 0
        Me.cmdMonth3.Location = New System.Drawing.Point(216, 149)
        Me.cmdMonth3.Name = "cmdMonth3"
        Me.cmdMonth3.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth3.TabIndex = 19
        Me.cmdMonth3.TabStop = False
        '
        'cmdMonth4
        '
        Me.cmdMonth4.Alignment = 0
        Me.cmdMonth4.Caption = ""
        Me.cmdMonth4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth4.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth4.HighlightWidth = 0
        Me.cmdMonth4.Location = New System.Drawing.Point(216, 176)
        Me.cmdMonth4.Name = "cmdMonth4"
        Me.cmdMonth4.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth4.TabIndex = 20
        Me.cmdMonth4.TabStop = False
        '
        'cmdMonth5
        '
        Me.cmdMonth5.Alignment = 0
        Me.cmdMonth5.Caption = ""
        Me.cmdMonth5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth5.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth5.HighlightWidth = 0
        Me.cmdMonth5.Location = New System.Drawing.Point(216, 203)
        Me.cmdMonth5.Name = "cmdMonth5"
        Me.cmdMonth5.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth5.TabIndex = 21
        Me.cmdMonth5.TabStop = False
        '
        'cmdMonth6
        '
        Me.cmdMonth6.Alignment = 0
        Me.cmdMonth6.Caption = ""
        Me.cmdMonth6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth6.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth6.HighlightWidth = 0
        Me.cmdMonth6.Location = New System.Drawing.Point(216, 230)
        Me.cmdMonth6.Name = "cmdMonth6"
        Me.cmdMonth6.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth6.TabIndex = 22
        Me.cmdMonth6.TabStop = False
        '
        'cmdMonth7
        '
        Me.cmdMonth7.Alignment = 0
        Me.cmdMonth7.Caption = ""
        Me.cmdMonth7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth7.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth7.HighlightWidth = 0
        Me.cmdMonth7.Location = New System.Drawing.Point(265, 95)
        Me.cmdMonth7.Name = "cmdMonth7"
        Me.cmdMonth7.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth7.TabIndex = 23
        Me.cmdMonth7.TabStop = False
        '
        'cmdMonth8
        '
        Me.cmdMonth8.Alignment = 0
        Me.cmdMonth8.Caption = ""
        Me.cmdMonth8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth8.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth8.HighlightWidth = 0
        Me.cmdMonth8.Location = New System.Drawing.Point(265, 122)
        Me.cmdMonth8.Name = "cmdMonth8"
        Me.cmdMonth8.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth8.TabIndex = 24
        Me.cmdMonth8.TabStop = False
        '
        'cmdMonth9
        '
        Me.cmdMonth9.Alignment = 0
        Me.cmdMonth9.Caption = ""
        Me.cmdMonth9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth9.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth9.HighlightWidth = 0
        Me.cmdMonth9.Location = New System.Drawing.Point(265, 149)
        Me.cmdMonth9.Name = "cmdMonth9"
        Me.cmdMonth9.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth9.TabIndex = 25
        Me.cmdMonth9.TabStop = False
        '
        'cmdMonth10
        '
        Me.cmdMonth10.Alignment = 0
        Me.cmdMonth10.Caption = ""
        Me.cmdMonth10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth10.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth10.HighlightWidth = 0
        Me.cmdMonth10.Location = New System.Drawing.Point(265, 176)
        Me.cmdMonth10.Name = "cmdMonth10"
        Me.cmdMonth10.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth10.TabIndex = 26
        Me.cmdMonth10.TabStop = False
        '
        'cmdMonth11
        '
        Me.cmdMonth11.Alignment = 0
        Me.cmdMonth11.Caption = ""
        Me.cmdMonth11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth11.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth11.HighlightWidth = 0
        Me.cmdMonth11.Location = New System.Drawing.Point(265, 203)
        Me.cmdMonth11.Name = "cmdMonth11"
        Me.cmdMonth11.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth11.TabIndex = 27
        Me.cmdMonth11.TabStop = False
        '
        'cmdMonth12
        '
        Me.cmdMonth12.Alignment = 0
        Me.cmdMonth12.Caption = ""
        Me.cmdMonth12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMonth12.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdMonth12.HighlightWidth = 0
        Me.cmdMonth12.Location = New System.Drawing.Point(265, 230)
        Me.cmdMonth12.Name = "cmdMonth12"
        Me.cmdMonth12.Size = New System.Drawing.Size(49, 27)
        Me.cmdMonth12.TabIndex = 28
        Me.cmdMonth12.TabStop = False
        '
        'frmSelectDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(634, 415)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkSaveMoves)
        Me.Controls.Add(Me.calFrom)
        Me.Controls.Add(Me.fraMove)
        Me.Controls.Add(Me.txtDesc2)
        Me.Controls.Add(Me.cmdYearNext)
        Me.Controls.Add(Me.cmdYearPrev)
        Me.Controls.Add(Me.cmdMonth1)
        Me.Controls.Add(Me.cmdToday)
        Me.Controls.Add(Me.calTo)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdMonth2)
        Me.Controls.Add(Me.cmdMonth3)
        Me.Controls.Add(Me.cmdMonth4)
        Me.Controls.Add(Me.cmdMonth5)
        Me.Controls.Add(Me.cmdMonth6)
        Me.Controls.Add(Me.cmdMonth7)
        Me.Controls.Add(Me.cmdMonth8)
        Me.Controls.Add(Me.cmdMonth9)
        Me.Controls.Add(Me.cmdMonth10)
        Me.Controls.Add(Me.cmdMonth11)
        Me.Controls.Add(Me.cmdMonth12)
        Me.Controls.Add(Me.lblMoves)
        Me.Controls.Add(Me.lblDesc1)
        Me.Controls.Add(Me.lblHeading)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(178, 139)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectDay"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Day Calculator"
        Me.fraMove.ResumeLayout(False)
        Me.fraMove.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkSaveMoves As CheckBox
    Private WithEvents calFrom As rbCalendar4
    Private WithEvents txtMove10 As TextBox
    Private WithEvents txtMove9 As TextBox
    Private WithEvents txtMove8 As TextBox
    Private WithEvents txtMove7 As TextBox
    Private WithEvents txtMove6 As TextBox
    Private WithEvents txtMove5 As TextBox
    Private WithEvents txtMove4 As TextBox
    Private WithEvents txtMove3 As TextBox
    Private WithEvents txtMove2 As TextBox
    Private WithEvents txtMove1 As TextBox
    Private WithEvents txtMove0 As TextBox
    Private WithEvents cmdMovePlus0 As rbButtonThin
    Private WithEvents cmdMoveMinus0 As rbButtonThin
    Private WithEvents cmdMoveMinus1 As rbButtonThin
    Private WithEvents cmdMovePlus1 As rbButtonThin
    Private WithEvents cmdMoveMinus2 As rbButtonThin
    Private WithEvents cmdMovePlus2 As rbButtonThin
    Private WithEvents cmdMoveMinus3 As rbButtonThin
    Private WithEvents cmdMovePlus3 As rbButtonThin
    Private WithEvents cmdMoveMinus4 As rbButtonThin
    Private WithEvents cmdMovePlus4 As rbButtonThin
    Private WithEvents cmdMoveMinus5 As rbButtonThin
    Private WithEvents cmdMovePlus5 As rbButtonThin
    Private WithEvents cmdMoveMinus6 As rbButtonThin
    Private WithEvents cmdMovePlus6 As rbButtonThin
    Private WithEvents cmdMoveMinus7 As rbButtonThin
    Private WithEvents cmdMovePlus7 As rbButtonThin
    Private WithEvents cmdMoveMinus8 As rbButtonThin
    Private WithEvents cmdMovePlus8 As rbButtonThin
    Private WithEvents cmdMoveMinus9 As rbButtonThin
    Private WithEvents cmdMovePlus9 As rbButtonThin
    Private WithEvents cmdMoveMinus10 As rbButtonThin
    Private WithEvents cmdMovePlus10 As rbButtonThin
    Private WithEvents fraMove As GroupBox
    Private WithEvents txtDesc2 As TextBox
    Private WithEvents cmdYearNext As rbButtonThin
    Private WithEvents cmdYearPrev As rbButtonThin
    Private WithEvents cmdMonth1 As rbButtonThin
    Private WithEvents cmdToday As rbButtonThin
    Private WithEvents calTo As rbCalendar4
    Private WithEvents cmdOK As Button
    Private WithEvents cmdCancel As Button
    Private WithEvents cmdMonth2 As rbButtonThin
    Private WithEvents cmdMonth3 As rbButtonThin
    Private WithEvents cmdMonth4 As rbButtonThin
    Private WithEvents cmdMonth5 As rbButtonThin
    Private WithEvents cmdMonth6 As rbButtonThin
    Private WithEvents cmdMonth7 As rbButtonThin
    Private WithEvents cmdMonth8 As rbButtonThin
    Private WithEvents cmdMonth9 As rbButtonThin
    Private WithEvents cmdMonth10 As rbButtonThin
    Private WithEvents cmdMonth11 As rbButtonThin
    Private WithEvents cmdMonth12 As rbButtonThin
    Private WithEvents lblMoves As Label
    Private WithEvents lblDesc1 As Label
    Private WithEvents lblHeading As Label
    Friend WithEvents Button1 As Button
End Class
End Namespace
