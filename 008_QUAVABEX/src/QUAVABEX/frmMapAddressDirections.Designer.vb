Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapAddressDirections
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraUser = New System.Windows.Forms.GroupBox
        Me.txtUserStreet = New System.Windows.Forms.TextBox
        Me.txtUserCity = New System.Windows.Forms.TextBox
        Me.txtUserState = New System.Windows.Forms.TextBox
        Me.txtUserZip = New System.Windows.Forms.TextBox
        Me.txtUserCountry = New System.Windows.Forms.TextBox
        Me.cmdClearUser = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.fraContact = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.txtContactStreet = New System.Windows.Forms.TextBox
        Me.txtContactCity = New System.Windows.Forms.TextBox
        Me.txtContactState = New System.Windows.Forms.TextBox
        Me.txtContactZip = New System.Windows.Forms.TextBox
        Me.txtContactCountry = New System.Windows.Forms.TextBox
        Me.cmdClearContact = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraUser.SuspendLayout()
        Me.fraContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraUser
        '
        Me.fraUser.BackColor = System.Drawing.SystemColors.Control
        Me.fraUser.Controls.Add(Me.txtUserStreet)
        Me.fraUser.Controls.Add(Me.txtUserCity)
        Me.fraUser.Controls.Add(Me.txtUserState)
        Me.fraUser.Controls.Add(Me.txtUserZip)
        Me.fraUser.Controls.Add(Me.txtUserCountry)
        Me.fraUser.Controls.Add(Me.cmdClearUser)
        Me.fraUser.Controls.Add(Me.Label7)
        Me.fraUser.Controls.Add(Me.Label8)
        Me.fraUser.Controls.Add(Me.Label9)
        Me.fraUser.Controls.Add(Me.Label10)
        Me.fraUser.Controls.Add(Me.Label11)
        Me.fraUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUser.Location = New System.Drawing.Point(8, 232)
        Me.fraUser.Name = "fraUser"
        Me.fraUser.Padding = New System.Windows.Forms.Padding(0)
        Me.fraUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUser.Size = New System.Drawing.Size(385, 193)
        Me.fraUser.TabIndex = 7
        Me.fraUser.TabStop = False
        Me.fraUser.Text = "From"
        '
        'txtUserStreet
        '
        Me.txtUserStreet.AcceptsReturn = True
        Me.txtUserStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserStreet.Location = New System.Drawing.Point(96, 32)
        Me.txtUserStreet.MaxLength = 0
        Me.txtUserStreet.Name = "txtUserStreet"
        Me.txtUserStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserStreet.Size = New System.Drawing.Size(273, 25)
        Me.txtUserStreet.TabIndex = 8
        '
        'txtUserCity
        '
        Me.txtUserCity.AcceptsReturn = True
        Me.txtUserCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserCity.Location = New System.Drawing.Point(96, 56)
        Me.txtUserCity.MaxLength = 0
        Me.txtUserCity.Name = "txtUserCity"
        Me.txtUserCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserCity.Size = New System.Drawing.Size(273, 25)
        Me.txtUserCity.TabIndex = 9
        '
        'txtUserState
        '
        Me.txtUserState.AcceptsReturn = True
        Me.txtUserState.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserState.Location = New System.Drawing.Point(96, 80)
        Me.txtUserState.MaxLength = 0
        Me.txtUserState.Name = "txtUserState"
        Me.txtUserState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserState.Size = New System.Drawing.Size(273, 25)
        Me.txtUserState.TabIndex = 10
        '
        'txtUserZip
        '
        Me.txtUserZip.AcceptsReturn = True
        Me.txtUserZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserZip.Location = New System.Drawing.Point(96, 104)
        Me.txtUserZip.MaxLength = 0
        Me.txtUserZip.Name = "txtUserZip"
        Me.txtUserZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserZip.Size = New System.Drawing.Size(273, 25)
        Me.txtUserZip.TabIndex = 11
        '
        'txtUserCountry
        '
        Me.txtUserCountry.AcceptsReturn = True
        Me.txtUserCountry.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserCountry.Location = New System.Drawing.Point(96, 128)
        Me.txtUserCountry.MaxLength = 0
        Me.txtUserCountry.Name = "txtUserCountry"
        Me.txtUserCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserCountry.Size = New System.Drawing.Size(273, 25)
        Me.txtUserCountry.TabIndex = 12
        '
        'cmdClearUser
        '
        Me.cmdClearUser.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdClearUser.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdClearUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearUser.Location = New System.Drawing.Point(305, 153)
        Me.cmdClearUser.Name = "cmdClearUser"
        Me.cmdClearUser.Size = New System.Drawing.Size(64, 27)
        Me.cmdClearUser.TabIndex = 25
        Me.cmdClearUser.Text = "clear"
        Me.cmdClearUser.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(73, 22)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Street"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(73, 22)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "City"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(73, 22)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "State"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(73, 22)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Zip/Postal"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(73, 22)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Country"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraContact
        '
        Me.fraContact.BackColor = System.Drawing.SystemColors.Control
        Me.fraContact.Controls.Add(Me.btnNext)
        Me.fraContact.Controls.Add(Me.btnPrev)
        Me.fraContact.Controls.Add(Me.txtContactStreet)
        Me.fraContact.Controls.Add(Me.txtContactCity)
        Me.fraContact.Controls.Add(Me.txtContactState)
        Me.fraContact.Controls.Add(Me.txtContactZip)
        Me.fraContact.Controls.Add(Me.txtContactCountry)
        Me.fraContact.Controls.Add(Me.cmdClearContact)
        Me.fraContact.Controls.Add(Me.Label2)
        Me.fraContact.Controls.Add(Me.Label3)
        Me.fraContact.Controls.Add(Me.Label4)
        Me.fraContact.Controls.Add(Me.Label5)
        Me.fraContact.Controls.Add(Me.Label6)
        Me.fraContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContact.Location = New System.Drawing.Point(8, 32)
        Me.fraContact.Name = "fraContact"
        Me.fraContact.Padding = New System.Windows.Forms.Padding(0)
        Me.fraContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraContact.Size = New System.Drawing.Size(385, 193)
        Me.fraContact.TabIndex = 1
        Me.fraContact.TabStop = False
        Me.fraContact.Text = "To"
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(164, 153)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(64, 27)
        Me.btnNext.TabIndex = 25
        Me.btnNext.Text = "next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(96, 153)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(64, 27)
        Me.btnPrev.TabIndex = 26
        Me.btnPrev.Text = "< prev."
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'txtContactStreet
        '
        Me.txtContactStreet.AcceptsReturn = True
        Me.txtContactStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactStreet.Location = New System.Drawing.Point(96, 32)
        Me.txtContactStreet.MaxLength = 0
        Me.txtContactStreet.Name = "txtContactStreet"
        Me.txtContactStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactStreet.Size = New System.Drawing.Size(273, 25)
        Me.txtContactStreet.TabIndex = 2
        '
        'txtContactCity
        '
        Me.txtContactCity.AcceptsReturn = True
        Me.txtContactCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactCity.Location = New System.Drawing.Point(96, 56)
        Me.txtContactCity.MaxLength = 0
        Me.txtContactCity.Name = "txtContactCity"
        Me.txtContactCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactCity.Size = New System.Drawing.Size(273, 25)
        Me.txtContactCity.TabIndex = 3
        '
        'txtContactState
        '
        Me.txtContactState.AcceptsReturn = True
        Me.txtContactState.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactState.Location = New System.Drawing.Point(96, 80)
        Me.txtContactState.MaxLength = 0
        Me.txtContactState.Name = "txtContactState"
        Me.txtContactState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactState.Size = New System.Drawing.Size(273, 25)
        Me.txtContactState.TabIndex = 4
        '
        'txtContactZip
        '
        Me.txtContactZip.AcceptsReturn = True
        Me.txtContactZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactZip.Location = New System.Drawing.Point(96, 104)
        Me.txtContactZip.MaxLength = 0
        Me.txtContactZip.Name = "txtContactZip"
        Me.txtContactZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactZip.Size = New System.Drawing.Size(273, 25)
        Me.txtContactZip.TabIndex = 5
        '
        'txtContactCountry
        '
        Me.txtContactCountry.AcceptsReturn = True
        Me.txtContactCountry.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactCountry.Location = New System.Drawing.Point(96, 128)
        Me.txtContactCountry.MaxLength = 0
        Me.txtContactCountry.Name = "txtContactCountry"
        Me.txtContactCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactCountry.Size = New System.Drawing.Size(273, 25)
        Me.txtContactCountry.TabIndex = 6
        '
        'cmdClearContact
        '
        Me.cmdClearContact.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.cmdClearContact.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdClearContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearContact.Location = New System.Drawing.Point(305, 153)
        Me.cmdClearContact.Name = "cmdClearContact"
        Me.cmdClearContact.Size = New System.Drawing.Size(64, 27)
        Me.cmdClearContact.TabIndex = 19
        Me.cmdClearContact.Text = "clear"
        Me.cmdClearContact.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 22)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Street"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 22)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "City"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 22)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "State"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 22)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Zip/Postal"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 22)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Country"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(408, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 33)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(408, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 33)
        Me.cmdOK.TabIndex = 17
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(111, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Driving Directions"
        '
        'frmMapAddressDirections
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(497, 433)
        Me.Controls.Add(Me.fraUser)
        Me.Controls.Add(Me.fraContact)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMapAddressDirections"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Driving Directions"
        Me.fraUser.ResumeLayout(False)
        Me.fraUser.PerformLayout()
        Me.fraContact.ResumeLayout(False)
        Me.fraContact.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtUserStreet As System.Windows.Forms.TextBox
    Private WithEvents txtUserCity As System.Windows.Forms.TextBox
    Private WithEvents txtUserState As System.Windows.Forms.TextBox
    Private WithEvents txtUserZip As System.Windows.Forms.TextBox
    Private WithEvents txtUserCountry As System.Windows.Forms.TextBox
    Private WithEvents cmdClearUser As System.Windows.Forms.Button
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents fraUser As System.Windows.Forms.GroupBox
    Private WithEvents txtContactStreet As System.Windows.Forms.TextBox
    Private WithEvents txtContactCity As System.Windows.Forms.TextBox
    Private WithEvents txtContactState As System.Windows.Forms.TextBox
    Private WithEvents txtContactZip As System.Windows.Forms.TextBox
    Private WithEvents txtContactCountry As System.Windows.Forms.TextBox
    Private WithEvents cmdClearContact As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents fraContact As System.Windows.Forms.GroupBox
    Private WithEvents cmdCancel As System.Windows.Forms.Button
    Private WithEvents cmdOK As System.Windows.Forms.Button
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
#End Region
End Class
End Namespace
