Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rbCalMonth
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        UserControl_Initialize()
    End Sub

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
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.cmdYear = New System.Windows.Forms.Button()
        Me.cmdMonth1 = New System.Windows.Forms.Button()
        Me.cmdMonth2 = New System.Windows.Forms.Button()
        Me.cmdMonth3 = New System.Windows.Forms.Button()
        Me.cmdMonth4 = New System.Windows.Forms.Button()
        Me.cmdMonth5 = New System.Windows.Forms.Button()
        Me.cmdMonth6 = New System.Windows.Forms.Button()
        Me.cmdMonth7 = New System.Windows.Forms.Button()
        Me.cmdMonth8 = New System.Windows.Forms.Button()
        Me.cmdMonth9 = New System.Windows.Forms.Button()
        Me.cmdMonth10 = New System.Windows.Forms.Button()
        Me.cmdMonth11 = New System.Windows.Forms.Button()
        Me.cmdMonth12 = New System.Windows.Forms.Button()
        Me.Cal = New QUAVABEX.rbCalendar3()
        Me.cmdBack1 = New System.Windows.Forms.Button()
        Me.cmdNext1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDay
        '
        Me.txtDay.AcceptsReturn = True
        Me.txtDay.BackColor = System.Drawing.SystemColors.Window
        Me.txtDay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDay.Location = New System.Drawing.Point(216, 80)
        Me.txtDay.MaxLength = 0
        Me.txtDay.Multiline = True
        Me.txtDay.Name = "txtDay"
        Me.txtDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDay.Size = New System.Drawing.Size(49, 49)
        Me.txtDay.TabIndex = 13
        '
        'cmdYear
        '
        Me.cmdYear.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYear.Location = New System.Drawing.Point(128, 0)
        Me.cmdYear.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdYear.Name = "cmdYear"
        Me.cmdYear.Size = New System.Drawing.Size(65, 31)
        Me.cmdYear.TabIndex = 12
        Me.cmdYear.TabStop = False
        Me.cmdYear.Text = "2005"
        '
        'cmdMonth1
        '
        Me.cmdMonth1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth1.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth1.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth1.Name = "cmdMonth1"
        Me.cmdMonth1.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth1.TabIndex = 0
        Me.cmdMonth1.TabStop = False
        Me.cmdMonth1.Text = "Caption"
        '
        'cmdMonth2
        '
        Me.cmdMonth2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth2.Location = New System.Drawing.Point(8, 0)
        Me.cmdMonth2.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth2.Name = "cmdMonth2"
        Me.cmdMonth2.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth2.TabIndex = 1
        Me.cmdMonth2.TabStop = False
        Me.cmdMonth2.Text = "Caption"
        '
        'cmdMonth3
        '
        Me.cmdMonth3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth3.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth3.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth3.Name = "cmdMonth3"
        Me.cmdMonth3.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth3.TabIndex = 2
        Me.cmdMonth3.TabStop = False
        Me.cmdMonth3.Text = "Caption"
        '
        'cmdMonth4
        '
        Me.cmdMonth4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth4.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth4.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth4.Name = "cmdMonth4"
        Me.cmdMonth4.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth4.TabIndex = 3
        Me.cmdMonth4.TabStop = False
        Me.cmdMonth4.Text = "Caption"
        '
        'cmdMonth5
        '
        Me.cmdMonth5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth5.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth5.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth5.Name = "cmdMonth5"
        Me.cmdMonth5.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth5.TabIndex = 4
        Me.cmdMonth5.TabStop = False
        Me.cmdMonth5.Text = "Caption"
        '
        'cmdMonth6
        '
        Me.cmdMonth6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth6.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth6.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth6.Name = "cmdMonth6"
        Me.cmdMonth6.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth6.TabIndex = 5
        Me.cmdMonth6.TabStop = False
        Me.cmdMonth6.Text = "Caption"
        '
        'cmdMonth7
        '
        Me.cmdMonth7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth7.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth7.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth7.Name = "cmdMonth7"
        Me.cmdMonth7.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth7.TabIndex = 6
        Me.cmdMonth7.TabStop = False
        Me.cmdMonth7.Text = "Caption"
        '
        'cmdMonth8
        '
        Me.cmdMonth8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth8.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth8.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth8.Name = "cmdMonth8"
        Me.cmdMonth8.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth8.TabIndex = 7
        Me.cmdMonth8.TabStop = False
        Me.cmdMonth8.Text = "Caption"
        '
        'cmdMonth9
        '
        Me.cmdMonth9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth9.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth9.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth9.Name = "cmdMonth9"
        Me.cmdMonth9.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth9.TabIndex = 8
        Me.cmdMonth9.TabStop = False
        Me.cmdMonth9.Text = "Caption"
        '
        'cmdMonth10
        '
        Me.cmdMonth10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth10.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth10.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth10.Name = "cmdMonth10"
        Me.cmdMonth10.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth10.TabIndex = 9
        Me.cmdMonth10.TabStop = False
        Me.cmdMonth10.Text = "Caption"
        '
        'cmdMonth11
        '
        Me.cmdMonth11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth11.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth11.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth11.Name = "cmdMonth11"
        Me.cmdMonth11.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth11.TabIndex = 10
        Me.cmdMonth11.TabStop = False
        Me.cmdMonth11.Text = "Caption"
        '
        'cmdMonth12
        '
        Me.cmdMonth12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMonth12.Location = New System.Drawing.Point(0, 0)
        Me.cmdMonth12.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdMonth12.Name = "cmdMonth12"
        Me.cmdMonth12.Size = New System.Drawing.Size(65, 31)
        Me.cmdMonth12.TabIndex = 11
        Me.cmdMonth12.TabStop = False
        Me.cmdMonth12.Text = "Caption"
        '
        'Cal
        '
        Me.Cal.AllowDrop = True
        Me.Cal.BorderStyle = QUAVABEX.rbCalendar3.rbCalBorderStyles3.rbCal3BorderOff
        Me.Cal.DayColor2On = True
        Me.Cal.DayTagColorOn = True
        Me.Cal.FocusDate = New Date(CType(0, Long))
        Me.Cal.FocusFrame = False
        Me.Cal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cal.HeadingIsBold = False
        Me.Cal.HideHeading = False
        Me.Cal.Location = New System.Drawing.Point(32, 64)
        Me.Cal.MaxDate = New Date(2009, 12, 31, 0, 0, 0, 0)
        Me.Cal.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.Cal.Name = "Cal"
        Me.Cal.ScrollBar = System.Windows.Forms.ScrollBars.None
        Me.Cal.Size = New System.Drawing.Size(153, 145)
        Me.Cal.StartOnMonday = False
        Me.Cal.TabIndex = 14
        Me.Cal.TodayColor = 255
        Me.Cal.TodayIsBold = True
        Me.Cal.TodayIsColored = True
        '
        'cmdBack1
        '
        Me.cmdBack1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBack1.Location = New System.Drawing.Point(96, 1)
        Me.cmdBack1.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdBack1.Name = "cmdBack1"
        Me.cmdBack1.Size = New System.Drawing.Size(27, 29)
        Me.cmdBack1.TabIndex = 15
        Me.cmdBack1.TabStop = False
        Me.cmdBack1.Text = "🡄"
        '
        'cmdNext1
        '
        Me.cmdNext1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext1.Location = New System.Drawing.Point(200, 1)
        Me.cmdNext1.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdNext1.Name = "cmdNext1"
        Me.cmdNext1.Size = New System.Drawing.Size(27, 29)
        Me.cmdNext1.TabIndex = 16
        Me.cmdNext1.TabStop = False
        Me.cmdNext1.Text = "🡆"
        '
        'rbCalMonth
        '
        Me.Controls.Add(Me.Cal)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.cmdBack1)
        Me.Controls.Add(Me.cmdNext1)
        Me.Controls.Add(Me.cmdYear)
        Me.Controls.Add(Me.cmdMonth1)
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
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Name = "rbCalMonth"
        Me.Size = New System.Drawing.Size(320, 240)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Cal As rbCalendar3
    Private WithEvents txtDay As System.Windows.Forms.TextBox
    Private WithEvents cmdBack1 As System.Windows.Forms.Button
    Private WithEvents cmdNext1 As System.Windows.Forms.Button
    Private WithEvents cmdYear As System.Windows.Forms.Button
    Private WithEvents cmdMonth1 As System.Windows.Forms.Button
    Private WithEvents cmdMonth2 As System.Windows.Forms.Button
    Private WithEvents cmdMonth3 As System.Windows.Forms.Button
    Private WithEvents cmdMonth4 As System.Windows.Forms.Button
    Private WithEvents cmdMonth5 As System.Windows.Forms.Button
    Private WithEvents cmdMonth6 As System.Windows.Forms.Button
    Private WithEvents cmdMonth7 As System.Windows.Forms.Button
    Private WithEvents cmdMonth8 As System.Windows.Forms.Button
    Private WithEvents cmdMonth9 As System.Windows.Forms.Button
    Private WithEvents cmdMonth10 As System.Windows.Forms.Button
    Private WithEvents cmdMonth11 As System.Windows.Forms.Button
    Private WithEvents cmdMonth12 As System.Windows.Forms.Button
End Class
End Namespace
