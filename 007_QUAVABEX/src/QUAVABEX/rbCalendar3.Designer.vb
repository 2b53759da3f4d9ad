Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbCalendar3
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        UserControl_Initialize()
    End Sub
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private WithEvents txtDay30 As System.Windows.Forms.TextBox
    Private WithEvents txtDay29 As System.Windows.Forms.TextBox
    Private WithEvents txtDay28 As System.Windows.Forms.TextBox
    Private WithEvents txtDay27 As System.Windows.Forms.TextBox
    Private WithEvents txtDay26 As System.Windows.Forms.TextBox
    Private WithEvents txtDay25 As System.Windows.Forms.TextBox
    Private WithEvents txtDay24 As System.Windows.Forms.TextBox
    Private WithEvents txtDay23 As System.Windows.Forms.TextBox
    Private WithEvents txtDay22 As System.Windows.Forms.TextBox
    Private WithEvents txtDay21 As System.Windows.Forms.TextBox
    Private WithEvents txtDay20 As System.Windows.Forms.TextBox
    Private WithEvents txtDay19 As System.Windows.Forms.TextBox
    Private WithEvents txtDay18 As System.Windows.Forms.TextBox
    Private WithEvents txtDay17 As System.Windows.Forms.TextBox
    Private WithEvents txtDay16 As System.Windows.Forms.TextBox
    Private WithEvents txtDay15 As System.Windows.Forms.TextBox
    Private WithEvents txtDay14 As System.Windows.Forms.TextBox
    Private WithEvents txtDay13 As System.Windows.Forms.TextBox
    Private WithEvents txtDay12 As System.Windows.Forms.TextBox
    Private WithEvents txtDay11 As System.Windows.Forms.TextBox
    Private WithEvents txtDay10 As System.Windows.Forms.TextBox
    Private WithEvents txtDay9 As System.Windows.Forms.TextBox
    Private WithEvents txtDay8 As System.Windows.Forms.TextBox
    Private WithEvents txtDay7 As System.Windows.Forms.TextBox
    Private WithEvents txtDay6 As System.Windows.Forms.TextBox
    Private WithEvents txtDay5 As System.Windows.Forms.TextBox
    Private WithEvents txtDay4 As System.Windows.Forms.TextBox
    Private WithEvents txtDay3 As System.Windows.Forms.TextBox
    Private WithEvents txtDay2 As System.Windows.Forms.TextBox
    Private WithEvents txtDay1 As System.Windows.Forms.TextBox
    Private WithEvents txtDay0 As System.Windows.Forms.TextBox
    Private WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtDay30 = New System.Windows.Forms.TextBox()
        Me.txtDay29 = New System.Windows.Forms.TextBox()
        Me.txtDay28 = New System.Windows.Forms.TextBox()
        Me.txtDay27 = New System.Windows.Forms.TextBox()
        Me.txtDay26 = New System.Windows.Forms.TextBox()
        Me.txtDay25 = New System.Windows.Forms.TextBox()
        Me.txtDay24 = New System.Windows.Forms.TextBox()
        Me.txtDay23 = New System.Windows.Forms.TextBox()
        Me.txtDay22 = New System.Windows.Forms.TextBox()
        Me.txtDay21 = New System.Windows.Forms.TextBox()
        Me.txtDay20 = New System.Windows.Forms.TextBox()
        Me.txtDay19 = New System.Windows.Forms.TextBox()
        Me.txtDay18 = New System.Windows.Forms.TextBox()
        Me.txtDay17 = New System.Windows.Forms.TextBox()
        Me.txtDay16 = New System.Windows.Forms.TextBox()
        Me.txtDay15 = New System.Windows.Forms.TextBox()
        Me.txtDay14 = New System.Windows.Forms.TextBox()
        Me.txtDay13 = New System.Windows.Forms.TextBox()
        Me.txtDay12 = New System.Windows.Forms.TextBox()
        Me.txtDay11 = New System.Windows.Forms.TextBox()
        Me.txtDay10 = New System.Windows.Forms.TextBox()
        Me.txtDay9 = New System.Windows.Forms.TextBox()
        Me.txtDay8 = New System.Windows.Forms.TextBox()
        Me.txtDay7 = New System.Windows.Forms.TextBox()
        Me.txtDay6 = New System.Windows.Forms.TextBox()
        Me.txtDay5 = New System.Windows.Forms.TextBox()
        Me.txtDay4 = New System.Windows.Forms.TextBox()
        Me.txtDay3 = New System.Windows.Forms.TextBox()
        Me.txtDay2 = New System.Windows.Forms.TextBox()
        Me.txtDay1 = New System.Windows.Forms.TextBox()
        Me.txtDay0 = New System.Windows.Forms.TextBox()
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me.SuspendLayout()
        '
        'txtDay30
        '
        Me.txtDay30.AcceptsReturn = True
        Me.txtDay30.BackColor = System.Drawing.Color.White
        Me.txtDay30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay30.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay30.ForeColor = System.Drawing.Color.Black
        Me.txtDay30.Location = New System.Drawing.Point(0, 0)
        Me.txtDay30.MaxLength = 0
        Me.txtDay30.Multiline = True
        Me.txtDay30.Name = "txtDay30"
        Me.txtDay30.ReadOnly = True
        Me.txtDay30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay30.Size = New System.Drawing.Size(49, 41)
        Me.txtDay30.TabIndex = 31
        Me.txtDay30.Visible = False
        '
        'txtDay29
        '
        Me.txtDay29.AcceptsReturn = True
        Me.txtDay29.BackColor = System.Drawing.Color.White
        Me.txtDay29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay29.ForeColor = System.Drawing.Color.Black
        Me.txtDay29.Location = New System.Drawing.Point(0, 0)
        Me.txtDay29.MaxLength = 0
        Me.txtDay29.Multiline = True
        Me.txtDay29.Name = "txtDay29"
        Me.txtDay29.ReadOnly = True
        Me.txtDay29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay29.Size = New System.Drawing.Size(49, 41)
        Me.txtDay29.TabIndex = 30
        Me.txtDay29.Visible = False
        '
        'txtDay28
        '
        Me.txtDay28.AcceptsReturn = True
        Me.txtDay28.BackColor = System.Drawing.Color.White
        Me.txtDay28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay28.ForeColor = System.Drawing.Color.Black
        Me.txtDay28.Location = New System.Drawing.Point(0, 0)
        Me.txtDay28.MaxLength = 0
        Me.txtDay28.Multiline = True
        Me.txtDay28.Name = "txtDay28"
        Me.txtDay28.ReadOnly = True
        Me.txtDay28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay28.Size = New System.Drawing.Size(49, 41)
        Me.txtDay28.TabIndex = 29
        Me.txtDay28.Visible = False
        '
        'txtDay27
        '
        Me.txtDay27.AcceptsReturn = True
        Me.txtDay27.BackColor = System.Drawing.Color.White
        Me.txtDay27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay27.ForeColor = System.Drawing.Color.Black
        Me.txtDay27.Location = New System.Drawing.Point(0, 0)
        Me.txtDay27.MaxLength = 0
        Me.txtDay27.Multiline = True
        Me.txtDay27.Name = "txtDay27"
        Me.txtDay27.ReadOnly = True
        Me.txtDay27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay27.Size = New System.Drawing.Size(49, 41)
        Me.txtDay27.TabIndex = 28
        Me.txtDay27.Visible = False
        '
        'txtDay26
        '
        Me.txtDay26.AcceptsReturn = True
        Me.txtDay26.BackColor = System.Drawing.Color.White
        Me.txtDay26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay26.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay26.ForeColor = System.Drawing.Color.Black
        Me.txtDay26.Location = New System.Drawing.Point(0, 0)
        Me.txtDay26.MaxLength = 0
        Me.txtDay26.Multiline = True
        Me.txtDay26.Name = "txtDay26"
        Me.txtDay26.ReadOnly = True
        Me.txtDay26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay26.Size = New System.Drawing.Size(49, 41)
        Me.txtDay26.TabIndex = 27
        Me.txtDay26.Visible = False
        '
        'txtDay25
        '
        Me.txtDay25.AcceptsReturn = True
        Me.txtDay25.BackColor = System.Drawing.Color.White
        Me.txtDay25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay25.ForeColor = System.Drawing.Color.Black
        Me.txtDay25.Location = New System.Drawing.Point(0, 0)
        Me.txtDay25.MaxLength = 0
        Me.txtDay25.Multiline = True
        Me.txtDay25.Name = "txtDay25"
        Me.txtDay25.ReadOnly = True
        Me.txtDay25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay25.Size = New System.Drawing.Size(49, 41)
        Me.txtDay25.TabIndex = 26
        Me.txtDay25.Visible = False
        '
        'txtDay24
        '
        Me.txtDay24.AcceptsReturn = True
        Me.txtDay24.BackColor = System.Drawing.Color.White
        Me.txtDay24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay24.ForeColor = System.Drawing.Color.Black
        Me.txtDay24.Location = New System.Drawing.Point(0, 0)
        Me.txtDay24.MaxLength = 0
        Me.txtDay24.Multiline = True
        Me.txtDay24.Name = "txtDay24"
        Me.txtDay24.ReadOnly = True
        Me.txtDay24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay24.Size = New System.Drawing.Size(49, 41)
        Me.txtDay24.TabIndex = 25
        Me.txtDay24.Visible = False
        '
        'txtDay23
        '
        Me.txtDay23.AcceptsReturn = True
        Me.txtDay23.BackColor = System.Drawing.Color.White
        Me.txtDay23.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay23.ForeColor = System.Drawing.Color.Black
        Me.txtDay23.Location = New System.Drawing.Point(0, 0)
        Me.txtDay23.MaxLength = 0
        Me.txtDay23.Multiline = True
        Me.txtDay23.Name = "txtDay23"
        Me.txtDay23.ReadOnly = True
        Me.txtDay23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay23.Size = New System.Drawing.Size(49, 41)
        Me.txtDay23.TabIndex = 24
        Me.txtDay23.Visible = False
        '
        'txtDay22
        '
        Me.txtDay22.AcceptsReturn = True
        Me.txtDay22.BackColor = System.Drawing.Color.White
        Me.txtDay22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay22.ForeColor = System.Drawing.Color.Black
        Me.txtDay22.Location = New System.Drawing.Point(0, 0)
        Me.txtDay22.MaxLength = 0
        Me.txtDay22.Multiline = True
        Me.txtDay22.Name = "txtDay22"
        Me.txtDay22.ReadOnly = True
        Me.txtDay22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay22.Size = New System.Drawing.Size(49, 41)
        Me.txtDay22.TabIndex = 23
        Me.txtDay22.Visible = False
        '
        'txtDay21
        '
        Me.txtDay21.AcceptsReturn = True
        Me.txtDay21.BackColor = System.Drawing.Color.White
        Me.txtDay21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay21.ForeColor = System.Drawing.Color.Black
        Me.txtDay21.Location = New System.Drawing.Point(0, 0)
        Me.txtDay21.MaxLength = 0
        Me.txtDay21.Multiline = True
        Me.txtDay21.Name = "txtDay21"
        Me.txtDay21.ReadOnly = True
        Me.txtDay21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay21.Size = New System.Drawing.Size(49, 41)
        Me.txtDay21.TabIndex = 22
        Me.txtDay21.Visible = False
        '
        'txtDay20
        '
        Me.txtDay20.AcceptsReturn = True
        Me.txtDay20.BackColor = System.Drawing.Color.White
        Me.txtDay20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay20.ForeColor = System.Drawing.Color.Black
        Me.txtDay20.Location = New System.Drawing.Point(0, 0)
        Me.txtDay20.MaxLength = 0
        Me.txtDay20.Multiline = True
        Me.txtDay20.Name = "txtDay20"
        Me.txtDay20.ReadOnly = True
        Me.txtDay20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay20.Size = New System.Drawing.Size(49, 41)
        Me.txtDay20.TabIndex = 21
        Me.txtDay20.Visible = False
        '
        'txtDay19
        '
        Me.txtDay19.AcceptsReturn = True
        Me.txtDay19.BackColor = System.Drawing.Color.White
        Me.txtDay19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay19.ForeColor = System.Drawing.Color.Black
        Me.txtDay19.Location = New System.Drawing.Point(0, 0)
        Me.txtDay19.MaxLength = 0
        Me.txtDay19.Multiline = True
        Me.txtDay19.Name = "txtDay19"
        Me.txtDay19.ReadOnly = True
        Me.txtDay19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay19.Size = New System.Drawing.Size(49, 41)
        Me.txtDay19.TabIndex = 20
        Me.txtDay19.Visible = False
        '
        'txtDay18
        '
        Me.txtDay18.AcceptsReturn = True
        Me.txtDay18.BackColor = System.Drawing.Color.White
        Me.txtDay18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay18.ForeColor = System.Drawing.Color.Black
        Me.txtDay18.Location = New System.Drawing.Point(0, 0)
        Me.txtDay18.MaxLength = 0
        Me.txtDay18.Multiline = True
        Me.txtDay18.Name = "txtDay18"
        Me.txtDay18.ReadOnly = True
        Me.txtDay18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay18.Size = New System.Drawing.Size(49, 41)
        Me.txtDay18.TabIndex = 19
        Me.txtDay18.Visible = False
        '
        'txtDay17
        '
        Me.txtDay17.AcceptsReturn = True
        Me.txtDay17.BackColor = System.Drawing.Color.White
        Me.txtDay17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay17.ForeColor = System.Drawing.Color.Black
        Me.txtDay17.Location = New System.Drawing.Point(0, 0)
        Me.txtDay17.MaxLength = 0
        Me.txtDay17.Multiline = True
        Me.txtDay17.Name = "txtDay17"
        Me.txtDay17.ReadOnly = True
        Me.txtDay17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay17.Size = New System.Drawing.Size(49, 41)
        Me.txtDay17.TabIndex = 18
        Me.txtDay17.Visible = False
        '
        'txtDay16
        '
        Me.txtDay16.AcceptsReturn = True
        Me.txtDay16.BackColor = System.Drawing.Color.White
        Me.txtDay16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay16.ForeColor = System.Drawing.Color.Black
        Me.txtDay16.Location = New System.Drawing.Point(0, 0)
        Me.txtDay16.MaxLength = 0
        Me.txtDay16.Multiline = True
        Me.txtDay16.Name = "txtDay16"
        Me.txtDay16.ReadOnly = True
        Me.txtDay16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay16.Size = New System.Drawing.Size(49, 41)
        Me.txtDay16.TabIndex = 17
        Me.txtDay16.Visible = False
        '
        'txtDay15
        '
        Me.txtDay15.AcceptsReturn = True
        Me.txtDay15.BackColor = System.Drawing.Color.White
        Me.txtDay15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay15.ForeColor = System.Drawing.Color.Black
        Me.txtDay15.Location = New System.Drawing.Point(0, 0)
        Me.txtDay15.MaxLength = 0
        Me.txtDay15.Multiline = True
        Me.txtDay15.Name = "txtDay15"
        Me.txtDay15.ReadOnly = True
        Me.txtDay15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay15.Size = New System.Drawing.Size(49, 41)
        Me.txtDay15.TabIndex = 16
        Me.txtDay15.Visible = False
        '
        'txtDay14
        '
        Me.txtDay14.AcceptsReturn = True
        Me.txtDay14.BackColor = System.Drawing.Color.White
        Me.txtDay14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay14.ForeColor = System.Drawing.Color.Black
        Me.txtDay14.Location = New System.Drawing.Point(0, 0)
        Me.txtDay14.MaxLength = 0
        Me.txtDay14.Multiline = True
        Me.txtDay14.Name = "txtDay14"
        Me.txtDay14.ReadOnly = True
        Me.txtDay14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay14.Size = New System.Drawing.Size(49, 41)
        Me.txtDay14.TabIndex = 15
        Me.txtDay14.Visible = False
        '
        'txtDay13
        '
        Me.txtDay13.AcceptsReturn = True
        Me.txtDay13.BackColor = System.Drawing.Color.White
        Me.txtDay13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay13.ForeColor = System.Drawing.Color.Black
        Me.txtDay13.Location = New System.Drawing.Point(0, 0)
        Me.txtDay13.MaxLength = 0
        Me.txtDay13.Multiline = True
        Me.txtDay13.Name = "txtDay13"
        Me.txtDay13.ReadOnly = True
        Me.txtDay13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay13.Size = New System.Drawing.Size(49, 41)
        Me.txtDay13.TabIndex = 14
        Me.txtDay13.Visible = False
        '
        'txtDay12
        '
        Me.txtDay12.AcceptsReturn = True
        Me.txtDay12.BackColor = System.Drawing.Color.White
        Me.txtDay12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay12.ForeColor = System.Drawing.Color.Black
        Me.txtDay12.Location = New System.Drawing.Point(0, 0)
        Me.txtDay12.MaxLength = 0
        Me.txtDay12.Multiline = True
        Me.txtDay12.Name = "txtDay12"
        Me.txtDay12.ReadOnly = True
        Me.txtDay12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay12.Size = New System.Drawing.Size(49, 41)
        Me.txtDay12.TabIndex = 13
        Me.txtDay12.Visible = False
        '
        'txtDay11
        '
        Me.txtDay11.AcceptsReturn = True
        Me.txtDay11.BackColor = System.Drawing.Color.White
        Me.txtDay11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay11.ForeColor = System.Drawing.Color.Black
        Me.txtDay11.Location = New System.Drawing.Point(0, 0)
        Me.txtDay11.MaxLength = 0
        Me.txtDay11.Multiline = True
        Me.txtDay11.Name = "txtDay11"
        Me.txtDay11.ReadOnly = True
        Me.txtDay11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay11.Size = New System.Drawing.Size(49, 41)
        Me.txtDay11.TabIndex = 12
        Me.txtDay11.Visible = False
        '
        'txtDay10
        '
        Me.txtDay10.AcceptsReturn = True
        Me.txtDay10.BackColor = System.Drawing.Color.White
        Me.txtDay10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay10.ForeColor = System.Drawing.Color.Black
        Me.txtDay10.Location = New System.Drawing.Point(0, 0)
        Me.txtDay10.MaxLength = 0
        Me.txtDay10.Multiline = True
        Me.txtDay10.Name = "txtDay10"
        Me.txtDay10.ReadOnly = True
        Me.txtDay10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay10.Size = New System.Drawing.Size(49, 41)
        Me.txtDay10.TabIndex = 11
        Me.txtDay10.Visible = False
        '
        'txtDay9
        '
        Me.txtDay9.AcceptsReturn = True
        Me.txtDay9.BackColor = System.Drawing.Color.White
        Me.txtDay9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay9.ForeColor = System.Drawing.Color.Black
        Me.txtDay9.Location = New System.Drawing.Point(0, 0)
        Me.txtDay9.MaxLength = 0
        Me.txtDay9.Multiline = True
        Me.txtDay9.Name = "txtDay9"
        Me.txtDay9.ReadOnly = True
        Me.txtDay9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay9.Size = New System.Drawing.Size(49, 41)
        Me.txtDay9.TabIndex = 10
        Me.txtDay9.Visible = False
        '
        'txtDay8
        '
        Me.txtDay8.AcceptsReturn = True
        Me.txtDay8.BackColor = System.Drawing.Color.White
        Me.txtDay8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay8.ForeColor = System.Drawing.Color.Black
        Me.txtDay8.Location = New System.Drawing.Point(0, 0)
        Me.txtDay8.MaxLength = 0
        Me.txtDay8.Multiline = True
        Me.txtDay8.Name = "txtDay8"
        Me.txtDay8.ReadOnly = True
        Me.txtDay8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay8.Size = New System.Drawing.Size(49, 41)
        Me.txtDay8.TabIndex = 9
        Me.txtDay8.Visible = False
        '
        'txtDay7
        '
        Me.txtDay7.AcceptsReturn = True
        Me.txtDay7.BackColor = System.Drawing.Color.White
        Me.txtDay7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay7.ForeColor = System.Drawing.Color.Black
        Me.txtDay7.Location = New System.Drawing.Point(0, 0)
        Me.txtDay7.MaxLength = 0
        Me.txtDay7.Multiline = True
        Me.txtDay7.Name = "txtDay7"
        Me.txtDay7.ReadOnly = True
        Me.txtDay7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay7.Size = New System.Drawing.Size(49, 41)
        Me.txtDay7.TabIndex = 8
        Me.txtDay7.Visible = False
        '
        'txtDay6
        '
        Me.txtDay6.AcceptsReturn = True
        Me.txtDay6.BackColor = System.Drawing.Color.White
        Me.txtDay6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay6.ForeColor = System.Drawing.Color.Black
        Me.txtDay6.Location = New System.Drawing.Point(0, 0)
        Me.txtDay6.MaxLength = 0
        Me.txtDay6.Multiline = True
        Me.txtDay6.Name = "txtDay6"
        Me.txtDay6.ReadOnly = True
        Me.txtDay6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay6.Size = New System.Drawing.Size(49, 41)
        Me.txtDay6.TabIndex = 7
        Me.txtDay6.Visible = False
        '
        'txtDay5
        '
        Me.txtDay5.AcceptsReturn = True
        Me.txtDay5.BackColor = System.Drawing.Color.White
        Me.txtDay5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay5.ForeColor = System.Drawing.Color.Black
        Me.txtDay5.Location = New System.Drawing.Point(0, 0)
        Me.txtDay5.MaxLength = 0
        Me.txtDay5.Multiline = True
        Me.txtDay5.Name = "txtDay5"
        Me.txtDay5.ReadOnly = True
        Me.txtDay5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay5.Size = New System.Drawing.Size(49, 41)
        Me.txtDay5.TabIndex = 6
        Me.txtDay5.Visible = False
        '
        'txtDay4
        '
        Me.txtDay4.AcceptsReturn = True
        Me.txtDay4.BackColor = System.Drawing.Color.White
        Me.txtDay4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay4.ForeColor = System.Drawing.Color.Black
        Me.txtDay4.Location = New System.Drawing.Point(0, 0)
        Me.txtDay4.MaxLength = 0
        Me.txtDay4.Multiline = True
        Me.txtDay4.Name = "txtDay4"
        Me.txtDay4.ReadOnly = True
        Me.txtDay4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay4.Size = New System.Drawing.Size(49, 41)
        Me.txtDay4.TabIndex = 5
        Me.txtDay4.Visible = False
        '
        'txtDay3
        '
        Me.txtDay3.AcceptsReturn = True
        Me.txtDay3.BackColor = System.Drawing.Color.White
        Me.txtDay3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay3.ForeColor = System.Drawing.Color.Black
        Me.txtDay3.Location = New System.Drawing.Point(0, 0)
        Me.txtDay3.MaxLength = 0
        Me.txtDay3.Multiline = True
        Me.txtDay3.Name = "txtDay3"
        Me.txtDay3.ReadOnly = True
        Me.txtDay3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay3.Size = New System.Drawing.Size(49, 41)
        Me.txtDay3.TabIndex = 4
        Me.txtDay3.Visible = False
        '
        'txtDay2
        '
        Me.txtDay2.AcceptsReturn = True
        Me.txtDay2.BackColor = System.Drawing.Color.White
        Me.txtDay2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay2.ForeColor = System.Drawing.Color.Black
        Me.txtDay2.Location = New System.Drawing.Point(0, 0)
        Me.txtDay2.MaxLength = 0
        Me.txtDay2.Multiline = True
        Me.txtDay2.Name = "txtDay2"
        Me.txtDay2.ReadOnly = True
        Me.txtDay2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay2.Size = New System.Drawing.Size(49, 41)
        Me.txtDay2.TabIndex = 3
        Me.txtDay2.Visible = False
        '
        'txtDay1
        '
        Me.txtDay1.AcceptsReturn = True
        Me.txtDay1.BackColor = System.Drawing.Color.White
        Me.txtDay1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay1.ForeColor = System.Drawing.Color.Black
        Me.txtDay1.Location = New System.Drawing.Point(0, 0)
        Me.txtDay1.MaxLength = 0
        Me.txtDay1.Multiline = True
        Me.txtDay1.Name = "txtDay1"
        Me.txtDay1.ReadOnly = True
        Me.txtDay1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay1.Size = New System.Drawing.Size(49, 41)
        Me.txtDay1.TabIndex = 2
        Me.txtDay1.Visible = False
        '
        'txtDay0
        '
        Me.txtDay0.AcceptsReturn = True
        Me.txtDay0.BackColor = System.Drawing.Color.White
        Me.txtDay0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay0.ForeColor = System.Drawing.Color.Black
        Me.txtDay0.Location = New System.Drawing.Point(0, 0)
        Me.txtDay0.MaxLength = 0
        Me.txtDay0.Multiline = True
        Me.txtDay0.Name = "txtDay0"
        Me.txtDay0.ReadOnly = True
        Me.txtDay0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay0.Size = New System.Drawing.Size(49, 41)
        Me.txtDay0.TabIndex = 0
        Me.txtDay0.Visible = False
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.LargeChange = 12
        Me.VScroll1.Location = New System.Drawing.Point(168, 8)
        Me.VScroll1.Maximum = 32778
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(17, 177)
        Me.VScroll1.TabIndex = 1
        Me.VScroll1.Visible = False
        '
        'rbCalendar3
        '
        Me.AllowDrop = True
        Me.Controls.Add(Me.txtDay30)
        Me.Controls.Add(Me.txtDay29)
        Me.Controls.Add(Me.txtDay28)
        Me.Controls.Add(Me.txtDay27)
        Me.Controls.Add(Me.txtDay26)
        Me.Controls.Add(Me.txtDay25)
        Me.Controls.Add(Me.txtDay24)
        Me.Controls.Add(Me.txtDay23)
        Me.Controls.Add(Me.txtDay22)
        Me.Controls.Add(Me.txtDay21)
        Me.Controls.Add(Me.txtDay20)
        Me.Controls.Add(Me.txtDay19)
        Me.Controls.Add(Me.txtDay18)
        Me.Controls.Add(Me.txtDay17)
        Me.Controls.Add(Me.txtDay16)
        Me.Controls.Add(Me.txtDay15)
        Me.Controls.Add(Me.txtDay14)
        Me.Controls.Add(Me.txtDay13)
        Me.Controls.Add(Me.txtDay12)
        Me.Controls.Add(Me.txtDay11)
        Me.Controls.Add(Me.txtDay10)
        Me.Controls.Add(Me.txtDay9)
        Me.Controls.Add(Me.txtDay8)
        Me.Controls.Add(Me.txtDay7)
        Me.Controls.Add(Me.txtDay6)
        Me.Controls.Add(Me.txtDay5)
        Me.Controls.Add(Me.txtDay4)
        Me.Controls.Add(Me.txtDay3)
        Me.Controls.Add(Me.txtDay2)
        Me.Controls.Add(Me.txtDay1)
        Me.Controls.Add(Me.txtDay0)
        Me.Controls.Add(Me.VScroll1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "rbCalendar3"
        Me.Size = New System.Drawing.Size(192, 195)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
End Namespace
