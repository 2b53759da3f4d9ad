<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolBar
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnPhoneBook = New System.Windows.Forms.ToolStripButton
        Me.btnSearch = New System.Windows.Forms.ToolStripSplitButton
        Me.btnGetContact = New System.Windows.Forms.ToolStripSplitButton
        Me.btnSendToContact = New System.Windows.Forms.ToolStripSplitButton
        Me.btnSendToNewContact = New System.Windows.Forms.ToolStripSplitButton
        Me.btnCalendar = New System.Windows.Forms.ToolStripButton
        Me.btnScripts = New System.Windows.Forms.ToolStripButton
        Me.btnOptions = New System.Windows.Forms.ToolStripButton
        Me.timerActiveApp = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPhoneBook, Me.btnSearch, Me.btnGetContact, Me.btnSendToContact, Me.btnSendToNewContact, Me.btnCalendar, Me.btnScripts, Me.btnOptions})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'the buttons
        '
        Me.btnPhoneBook.Name = "btnPhoneBook"
        Me.btnPhoneBook.Text = "Phone Book"
        Me.btnPhoneBook.ToolTipText = "Open the Phone Book"
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Text = "Search"
        Me.btnSearch.ToolTipText = "Search the Phone Book for the highlighted text"
        Me.btnGetContact.Name = "btnGetContact"
        Me.btnGetContact.Text = "Get Contact"
        Me.btnGetContact.ToolTipText = "Type the Phone Book's contact into this application"
        Me.btnSendToContact.Name = "btnSendToContact"
        Me.btnSendToContact.Text = "Send to Contact"
        Me.btnSendToContact.ToolTipText = "Send the highlighted text to a contact"
        Me.btnSendToNewContact.Name = "btnSendToNewContact"
        Me.btnSendToNewContact.Text = "New Contact"
        Me.btnSendToNewContact.ToolTipText = "Send the highlighted text to a new contact"
        Me.btnCalendar.Name = "btnCalendar"
        Me.btnCalendar.Text = "Calendar"
        Me.btnCalendar.ToolTipText = "Open the Calendar"
        Me.btnScripts.Name = "btnScripts"
        Me.btnScripts.Text = "Scripts"
        Me.btnScripts.ToolTipText = "Run, add and edit scripts"
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Text = "Options"
        Me.btnOptions.ToolTipText = "Tool bar options"
        '
        'timerActiveApp
        '
        Me.timerActiveApp.Interval = 250
        '
        'frmToolBar
        '
        Me.ClientSize = New System.Drawing.Size(640, 58)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmToolBar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Accelerator Tool Bar"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPhoneBook As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnGetContact As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnSendToContact As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnSendToNewContact As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnCalendar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnScripts As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents timerActiveApp As System.Windows.Forms.Timer
End Class
