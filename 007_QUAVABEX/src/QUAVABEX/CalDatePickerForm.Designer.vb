Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalDatePickerForm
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
        Me.cmdOneWeek = New System.Windows.Forms.Button()
        Me.cmdMonday = New System.Windows.Forms.Button()
        Me.cmdTomorrow = New System.Windows.Forms.Button()
        Me.cmdToday = New System.Windows.Forms.Button()
        Me.calDate = New QUAVABEX.rbCalendar4()
        Me.cmdOneMonth = New System.Windows.Forms.Button()
        Me.btnCustom = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdOneWeek
        '
        Me.cmdOneWeek.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdOneWeek.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOneWeek.Location = New System.Drawing.Point(230, 131)
        Me.cmdOneWeek.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdOneWeek.Name = "cmdOneWeek"
        Me.cmdOneWeek.Size = New System.Drawing.Size(93, 35)
        Me.cmdOneWeek.TabIndex = 36
        Me.cmdOneWeek.TabStop = False
        Me.cmdOneWeek.Text = "+1 Week"
        Me.cmdOneWeek.UseVisualStyleBackColor = True
        '
        'cmdMonday
        '
        Me.cmdMonday.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdMonday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMonday.Location = New System.Drawing.Point(230, 90)
        Me.cmdMonday.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdMonday.Name = "cmdMonday"
        Me.cmdMonday.Size = New System.Drawing.Size(93, 35)
        Me.cmdMonday.TabIndex = 35
        Me.cmdMonday.TabStop = False
        Me.cmdMonday.Text = "Monday"
        Me.cmdMonday.UseVisualStyleBackColor = True
        '
        'cmdTomorrow
        '
        Me.cmdTomorrow.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdTomorrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTomorrow.Location = New System.Drawing.Point(230, 50)
        Me.cmdTomorrow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdTomorrow.Name = "cmdTomorrow"
        Me.cmdTomorrow.Size = New System.Drawing.Size(93, 35)
        Me.cmdTomorrow.TabIndex = 34
        Me.cmdTomorrow.TabStop = False
        Me.cmdTomorrow.Text = "Tomorrow"
        Me.cmdTomorrow.UseVisualStyleBackColor = True
        '
        'cmdToday
        '
        Me.cmdToday.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.cmdToday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdToday.Location = New System.Drawing.Point(230, 9)
        Me.cmdToday.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdToday.Name = "cmdToday"
        Me.cmdToday.Size = New System.Drawing.Size(93, 35)
        Me.cmdToday.TabIndex = 33
        Me.cmdToday.TabStop = False
        Me.cmdToday.Text = "Today"
        Me.cmdToday.UseVisualStyleBackColor = True
        '
        'calDate
        '
        Me.calDate.AllowDrop = True
        Me.calDate.BorderStyle = QUAVABEX.rbCalendar4.rbCalBorderStyles2.rbCal2BorderOff
        Me.calDate.CloseButtonOn = False
        Me.calDate.DayColor2On = False
        Me.calDate.DayTagColorOn = False
        Me.calDate.FocusDate = New Date(2020, 1, 29, 0, 0, 0, 0)
        Me.calDate.FocusFrame = True
        Me.calDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calDate.HeadingIsBold = False
        Me.calDate.HideHeading = False
        Me.calDate.Location = New System.Drawing.Point(5, 5)
        Me.calDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.calDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.calDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.calDate.Name = "calDate"
        Me.calDate.ScrollMonthOn = True
        Me.calDate.ScrollYearOn = True
        Me.calDate.ShowNextMonth = False
        Me.calDate.ShowPrevMonth = False
        Me.calDate.Size = New System.Drawing.Size(216, 242)
        Me.calDate.StartOnMonday = False
        Me.calDate.TabIndex = 32
        Me.calDate.TodayColor = 255
        Me.calDate.TodayIsBold = True
        Me.calDate.TodayIsColored = True
        '
        'cmdOneMonth
        '
        Me.cmdOneMonth.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdOneMonth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOneMonth.Location = New System.Drawing.Point(230, 171)
        Me.cmdOneMonth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdOneMonth.Name = "cmdOneMonth"
        Me.cmdOneMonth.Size = New System.Drawing.Size(93, 35)
        Me.cmdOneMonth.TabIndex = 37
        Me.cmdOneMonth.TabStop = False
        Me.cmdOneMonth.Text = "+1 Month"
        Me.cmdOneMonth.UseVisualStyleBackColor = True
        '
        'btnCustom
        '
        Me.btnCustom.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.btnCustom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustom.Location = New System.Drawing.Point(230, 211)
        Me.btnCustom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Size = New System.Drawing.Size(93, 35)
        Me.btnCustom.TabIndex = 38
        Me.btnCustom.TabStop = False
        Me.btnCustom.Text = "Feb 25 2020"
        Me.btnCustom.UseVisualStyleBackColor = True
        Me.btnCustom.Visible = False
        '
        'frmDatePicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(332, 254)
        Me.Controls.Add(Me.btnCustom)
        Me.Controls.Add(Me.cmdOneWeek)
        Me.Controls.Add(Me.cmdMonday)
        Me.Controls.Add(Me.cmdTomorrow)
        Me.Controls.Add(Me.cmdToday)
        Me.Controls.Add(Me.calDate)
        Me.Controls.Add(Me.cmdOneMonth)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDatePicker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Date"
        Me.ResumeLayout(False)

    End Sub


    Private WithEvents cmdOneWeek As Button
    Private WithEvents cmdMonday As Button
    Private WithEvents cmdTomorrow As Button
    Private WithEvents cmdToday As Button
    Private WithEvents calDate As rbCalendar4
    Private WithEvents cmdOneMonth As Button
    Private WithEvents btnCustom As Button
End Class
End Namespace
