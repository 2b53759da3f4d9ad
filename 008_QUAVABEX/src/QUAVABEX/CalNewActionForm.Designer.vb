Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalNewActionForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAppt = New System.Windows.Forms.Button()
        Me.btnAllDay = New System.Windows.Forms.Button()
        Me.btnTask = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(54, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(266, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "What would you like to add to the calendar?"
        '
        'btnAppt
        '
        Me.btnAppt.Location = New System.Drawing.Point(60, 43)
        Me.btnAppt.Name = "btnAppt"
        Me.btnAppt.Size = New System.Drawing.Size(281, 36)
        Me.btnAppt.TabIndex = 1
        Me.btnAppt.Text = "New Appointment"
        Me.btnAppt.UseVisualStyleBackColor = True
        '
        'btnAllDay
        '
        Me.btnAllDay.Location = New System.Drawing.Point(60, 102)
        Me.btnAllDay.Name = "btnAllDay"
        Me.btnAllDay.Size = New System.Drawing.Size(281, 36)
        Me.btnAllDay.TabIndex = 2
        Me.btnAllDay.Text = "New All Day Event"
        Me.btnAllDay.UseVisualStyleBackColor = True
        '
        'btnTask
        '
        Me.btnTask.Location = New System.Drawing.Point(60, 164)
        Me.btnTask.Name = "btnTask"
        Me.btnTask.Size = New System.Drawing.Size(281, 36)
        Me.btnTask.TabIndex = 3
        Me.btnTask.Text = "New Task"
        Me.btnTask.UseVisualStyleBackColor = True
        '
        'CalNewActionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(400, 240)
        Me.Controls.Add(Me.btnTask)
        Me.Controls.Add(Me.btnAllDay)
        Me.Controls.Add(Me.btnAppt)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalNewActionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Calendar Item"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents btnAppt As Button
    Friend WithEvents btnAllDay As Button
    Friend WithEvents btnTask As Button
End Class
End Namespace
