Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReminders2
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
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.gridList = New QUAVABEX.CYVEVEXControls.cyvevexListView()
        Me.btnDismissAll = New System.Windows.Forms.Button()
        Me.btnDismissItem = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnSnooze = New System.Windows.Forms.Button()
        Me.cboSnooze = New System.Windows.Forms.ComboBox()
        Me.btnDismissAndOpen = New System.Windows.Forms.Button()
        Me.btnDebug = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = true
        Me.lblSubject.Location = New System.Drawing.Point(10, 12)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(50, 17)
        Me.lblSubject.TabIndex = 0
        Me.lblSubject.Text = "Subject"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = true
        Me.lblDate.Location = New System.Drawing.Point(31, 37)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(35, 17)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "Date"
        '
        'gridList
        '
        Me.gridList.FullRowSelect = true
        Me.gridList.HideSelection = false
        Me.gridList.Location = New System.Drawing.Point(12, 70)
        Me.gridList.MultiSelect = false
        Me.gridList.Name = "gridList"
        Me.gridList.Size = New System.Drawing.Size(547, 222)
        Me.gridList.SortingEnabled = true
        Me.gridList.TabIndex = 0
        Me.gridList.UseCompatibleStateImageBehavior = false
        Me.gridList.View = System.Windows.Forms.View.Details
        '
        'btnDismissAll
        '
        Me.btnDismissAll.Location = New System.Drawing.Point(448, 5)
        Me.btnDismissAll.Name = "btnDismissAll"
        Me.btnDismissAll.Size = New System.Drawing.Size(112, 30)
        Me.btnDismissAll.TabIndex = 1
        Me.btnDismissAll.Text = "Dismiss All"
        Me.btnDismissAll.UseVisualStyleBackColor = true
        '
        'btnDismissItem
        '
        Me.btnDismissItem.Location = New System.Drawing.Point(448, 37)
        Me.btnDismissItem.Name = "btnDismissItem"
        Me.btnDismissItem.Size = New System.Drawing.Size(112, 30)
        Me.btnDismissItem.TabIndex = 2
        Me.btnDismissItem.Text = "Dismiss"
        Me.btnDismissItem.UseVisualStyleBackColor = true
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(13, 299)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(112, 30)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = true
        '
        'btnSnooze
        '
        Me.btnSnooze.Location = New System.Drawing.Point(249, 299)
        Me.btnSnooze.Name = "btnSnooze"
        Me.btnSnooze.Size = New System.Drawing.Size(112, 30)
        Me.btnSnooze.TabIndex = 6
        Me.btnSnooze.Text = "Snooze for:"
        Me.btnSnooze.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSnooze.UseVisualStyleBackColor = true
        '
        'cboSnooze
        '
        Me.cboSnooze.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSnooze.FormattingEnabled = true
        Me.cboSnooze.Location = New System.Drawing.Point(374, 302)
        Me.cboSnooze.Name = "cboSnooze"
        Me.cboSnooze.Size = New System.Drawing.Size(185, 25)
        Me.cboSnooze.TabIndex = 7
        '
        'btnDismissAndOpen
        '
        Me.btnDismissAndOpen.Location = New System.Drawing.Point(131, 299)
        Me.btnDismissAndOpen.Name = "btnDismissAndOpen"
        Me.btnDismissAndOpen.Size = New System.Drawing.Size(112, 30)
        Me.btnDismissAndOpen.TabIndex = 5
        Me.btnDismissAndOpen.Text = "Dismiss + Open"
        Me.btnDismissAndOpen.UseVisualStyleBackColor = true
        '
        'btnDebug
        '
        Me.btnDebug.Location = New System.Drawing.Point(322, 37)
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(85, 29)
        Me.btnDebug.TabIndex = 8
        Me.btnDebug.Text = "Debug 2"
        Me.btnDebug.UseVisualStyleBackColor = true
        Me.btnDebug.Visible = false
        '
        'frmReminders2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(571, 338)
        Me.Controls.Add(Me.btnDebug)
        Me.Controls.Add(Me.btnDismissAndOpen)
        Me.Controls.Add(Me.cboSnooze)
        Me.Controls.Add(Me.btnSnooze)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnDismissItem)
        Me.Controls.Add(Me.btnDismissAll)
        Me.Controls.Add(Me.gridList)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblSubject)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = false
        Me.Name = "frmReminders2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Reminders"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Private WithEvents lblSubject As Label
    Private WithEvents lblDate As Label
    Private WithEvents gridList As CYVEVEXControls.cyvevexListView
    Private WithEvents btnDismissAll As Button
    Private WithEvents btnDismissItem As Button
    Private WithEvents btnOpen As Button
    Private WithEvents btnSnooze As Button
    Private WithEvents cboSnooze As ComboBox
    Private WithEvents btnDismissAndOpen As Button
    Private WithEvents btnDebug As Button
End Class
End Namespace
