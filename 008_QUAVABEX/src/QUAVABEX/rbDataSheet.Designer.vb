Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class rbDataSheet
    Inherits System.Windows.Forms.UserControl
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        UserControl_Initialize()
    End Sub
    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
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
        cmdInsertDate = New System.Windows.Forms.Button()
        cmdInsertNow = New System.Windows.Forms.Button()
        calInsert2 = New System.Windows.Forms.MonthCalendar()
        Top12 = New rbTopTwelve()
        SuspendLayout()
        '
        'cmdInsertDate
        '
        cmdInsertDate.BackColor = System.Drawing.SystemColors.Control
        cmdInsertDate.Cursor = System.Windows.Forms.Cursors.Default
        cmdInsertDate.ForeColor = System.Drawing.SystemColors.ControlText
        cmdInsertDate.Location = New System.Drawing.Point(152, 248)
        cmdInsertDate.Name = "cmdInsertDate"
        cmdInsertDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdInsertDate.Size = New System.Drawing.Size(121, 27)
        cmdInsertDate.TabIndex = 2
        cmdInsertDate.Text = "Insert &Date..."
        cmdInsertDate.UseVisualStyleBackColor = True
        '
        'cmdInsertNow
        '
        cmdInsertNow.BackColor = System.Drawing.SystemColors.Control
        cmdInsertNow.Cursor = System.Windows.Forms.Cursors.Default
        cmdInsertNow.ForeColor = System.Drawing.SystemColors.ControlText
        cmdInsertNow.Location = New System.Drawing.Point(0, 248)
        cmdInsertNow.Name = "cmdInsertNow"
        cmdInsertNow.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdInsertNow.Size = New System.Drawing.Size(153, 27)
        cmdInsertNow.TabIndex = 1
        cmdInsertNow.Text = "&Insert mm/dd/yyyy"
        cmdInsertNow.UseVisualStyleBackColor = True
        '
        'calInsert2
        '
        calInsert2.Location = New System.Drawing.Point(286, 208)
        calInsert2.Margin = New System.Windows.Forms.Padding(0)
        calInsert2.Name = "calInsert2"
        calInsert2.TabIndex = 6
        calInsert2.Visible = False
        '
        'Top12
        '
        Top12.LabelWidth = 88
        Top12.Location = New System.Drawing.Point(0, 0)
        Top12.Name = "Top12"
        Top12.Size = New System.Drawing.Size(513, 241)
        Top12.TabIndex = 0
        '
        'rbDataSheet
        '
        Controls.Add(calInsert2)
        Controls.Add(cmdInsertDate)
        Controls.Add(cmdInsertNow)
        Controls.Add(Top12)
        Name = "rbDataSheet"
        Size = New System.Drawing.Size(550, 390)
        ResumeLayout(False)

    End Sub
    Private WithEvents cmdInsertDate As Windows.Forms.Button
    Private WithEvents cmdInsertNow As Windows.Forms.Button
    Private WithEvents Top12 As rbTopTwelve
    Friend WithEvents calInsert2 As Windows.Forms.MonthCalendar

#End Region
End Class
End Namespace
