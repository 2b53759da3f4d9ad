Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNewEvent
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
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.cmdNewAppt = New System.Windows.Forms.Button()
        Me.cmdNewAllDay = New System.Windows.Forms.Button()
        Me.cmdNewTask = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.Location = New System.Drawing.Point(12, 10)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(276, 24)
        Me.lblCaption.TabIndex = 0
        '
        'cmdNewAppt
        '
        Me.cmdNewAppt.Location = New System.Drawing.Point(12, 40)
        Me.cmdNewAppt.Name = "cmdNewAppt"
        Me.cmdNewAppt.Size = New System.Drawing.Size(276, 30)
        Me.cmdNewAppt.TabIndex = 1
        Me.cmdNewAppt.Text = "New &Appointment"
        '
        'cmdNewAllDay
        '
        Me.cmdNewAllDay.Location = New System.Drawing.Point(12, 76)
        Me.cmdNewAllDay.Name = "cmdNewAllDay"
        Me.cmdNewAllDay.Size = New System.Drawing.Size(276, 30)
        Me.cmdNewAllDay.TabIndex = 2
        Me.cmdNewAllDay.Text = "New A&ll Day Event"
        '
        'cmdNewTask
        '
        Me.cmdNewTask.Location = New System.Drawing.Point(12, 112)
        Me.cmdNewTask.Name = "cmdNewTask"
        Me.cmdNewTask.Size = New System.Drawing.Size(276, 30)
        Me.cmdNewTask.TabIndex = 3
        Me.cmdNewTask.Text = "New &Task"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(204, 152)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 30)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'frmNewEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(300, 190)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.cmdNewAppt)
        Me.Controls.Add(Me.cmdNewAllDay)
        Me.Controls.Add(Me.cmdNewTask)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewEvent"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents cmdNewAppt As System.Windows.Forms.Button
    Friend WithEvents cmdNewAllDay As System.Windows.Forms.Button
    Friend WithEvents cmdNewTask As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
End Namespace
