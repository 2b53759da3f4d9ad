''' <summary>
''' An information box with a timeout: SetupForm(title, message, OK, Yes/No, Cancel, timeout in
''' ms) chooses the buttons, ShowDialog shows it, and the form closes by itself (as Cancel) when
''' the timeout runs out. DoubleSize gives a long message twice the room.
''' </summary>
Public Class frmMessage
    Inherits System.Windows.Forms.Form

    Private WithEvents timerDone As New Timer()
    Private labMsg As New Label()
    Private panButtons As New FlowLayoutPanel()

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ClientSize = New Size(400, 160)
        labMsg.Dock = DockStyle.Fill
        labMsg.Padding = New Padding(12)
        panButtons.Dock = DockStyle.Bottom
        panButtons.FlowDirection = FlowDirection.RightToLeft
        panButtons.Height = 40
        Me.Controls.Add(labMsg)
        Me.Controls.Add(panButtons)
    End Sub

    Public Sub DoubleSize()
        Me.ClientSize = New Size(Me.ClientSize.Width * 2, Me.ClientSize.Height * 2)
    End Sub

    ''' <summary>
    ''' Returns 0 when the form is ready to show, less than 0 on error. With no button asked for,
    ''' OK is shown. A timeout of 0 or less never closes the form.
    ''' </summary>
    Public Function SetupForm(ByVal sTitle As String, ByVal sMsg As String, ByVal bOK As Boolean, ByVal bYesNo As Boolean, ByVal bCancel As Boolean, ByVal lTimeoutMs As Integer) As Integer
        Try
            Me.Icon = My.Resources.ico101
        Catch
        End Try
        Try
            Me.Text = sTitle
            labMsg.Text = sMsg
            panButtons.Controls.Clear()
            If bCancel Then myAddButton("Cancel", DialogResult.Cancel)
            If bYesNo Then
                myAddButton("&No", DialogResult.No)
                myAddButton("&Yes", DialogResult.Yes)
            End If
            If bOK OrElse panButtons.Controls.Count = 0 Then myAddButton("OK", DialogResult.OK)
            Me.AcceptButton = CType(panButtons.Controls(panButtons.Controls.Count - 1), Button)
            If lTimeoutMs > 0 Then
                timerDone.Interval = lTimeoutMs
                timerDone.Enabled = True
            End If
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Private Sub myAddButton(ByVal sText As String, ByVal uResult As DialogResult)
        Dim b As New Button()
        b.Text = sText
        b.DialogResult = uResult
        panButtons.Controls.Add(b)
    End Sub

    Private Sub timerDone_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerDone.Tick
        timerDone.Enabled = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmMessage_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        timerDone.Enabled = False
    End Sub

End Class
