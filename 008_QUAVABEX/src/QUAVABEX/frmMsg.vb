' Displays a message with a configurable set of buttons and records which one closed the form.
' Callers run SetupForm first, because it fills in the text and title and resets the form to a
' lone Close button. Any button, colour or size setup comes after that, and then the form is
' shown. Afterwards callers read YesClicked and NoClicked: Yes sets only YesClicked, No or Close
' set only NoClicked, and Cancel leaves both False.
Imports System.Runtime.InteropServices

Namespace QUAVABEX
Public Class frmMsg
    ''' <summary>
    ''' If both flags are False after closing, either Cancel was clicked or the form closed without
    ''' any button handler running.
    ''' </summary>
    Public YesClicked As Boolean
    Public NoClicked As Boolean

    <DllImport("user32", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Private Shared Function HideCaret(ByVal hwnd As IntPtr) As Integer

    End Function

    ''' <summary>
    ''' Handles both Close and No, so either button reports a No answer.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click, cmdNo.Click
        On Error Resume Next
        YesClicked = False
        NoClicked = True
        Me.Close()

    End Sub


    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click
        On Error Resume Next
        YesClicked = True
        NoClicked = False
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        YesClicked = False
        NoClicked = False
        Me.Close()

    End Sub
    ''' <summary>
    ''' A blank or missing title falls back to the product name. Unless excludeDateStamp is True,
    ''' the message is followed by two blank lines and then the current date and time, lowercased,
    ''' in square brackets.
    ''' </summary>
    Public Sub SetupForm(ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional excludeDateStamp As Boolean = False)
        On Error Resume Next
        YesClicked = False
        NoClicked = False
        If String.IsNullOrWhiteSpace(sTitle) Then
            Text = My.Application.Info.ProductName
        Else
            Text = sTitle.Trim()
        End If
        Icon = My.Resources.ico101

        If Not excludeDateStamp Then
            txtMsg.Text = sMsg & vbNewLine & vbNewLine & vbNewLine & String.Format("[ {0} ]", DateTime.Now.ToString.ToLower)
        Else
            txtMsg.Text = sMsg
        End If
        
        txtMsg.SelectionStart = 0
        txtMsg.SelectionLength = 0
        cmdClose.Visible = True
        cmdYes.Visible = False
        cmdNo.Visible = False
        cmdCancel.Visible = False
        ' Esc clicks Close and so reports NoClicked; no form-level Enter default is set.
        Me.CancelButton = cmdClose
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' Also resets the title to the product name. The default button becomes the Enter target and
    ''' comes before the other button in tab order. Esc answers No.
    ''' </summary>
    Public Sub SetupYesNoButtons(ByVal bDefaultNoButton As Boolean)
        On Error Resume Next
        YesClicked = False
        Text = My.Application.Info.ProductName
        Icon = My.Resources.ico101
        cmdClose.Visible = False
        cmdYes.Visible = True
        cmdNo.Visible = True
        cmdCancel.Visible = False
        Me.CancelButton = cmdNo
        If bDefaultNoButton Then
            Me.AcceptButton = cmdNo

            cmdNo.TabIndex = 0
            cmdYes.TabIndex = 1
        Else
            Me.AcceptButton = cmdYes

            cmdYes.TabIndex = 0
            cmdNo.TabIndex = 1
        End If

    End Sub

    Public Sub SetupYesNoCancelButtons(ByVal bDefaultNoButton As Boolean)
        On Error Resume Next
        YesClicked = False
        Text = My.Application.Info.ProductName
        Icon = My.Resources.ico101
        cmdClose.Visible = False
        cmdYes.Visible = True
        cmdNo.Visible = True
        cmdCancel.Visible = True
        Me.CancelButton = cmdCancel
        If bDefaultNoButton Then
            Me.AcceptButton = cmdNo

            cmdNo.TabIndex = 0
            cmdYes.TabIndex = 1
        Else
            Me.AcceptButton = cmdYes

            cmdYes.TabIndex = 0
            cmdNo.TabIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' Relabels the Yes/No layout, so OK reports YesClicked and Cancel reports NoClicked.
    ''' </summary>
    Public Sub SetupOkCancelButtons(ByVal bDefaultCancelButton As Boolean)
        On Error Resume Next
        SetupYesNoButtons(bDefaultCancelButton)
        cmdYes.Text = "OK"
        cmdNo.Text = "Cancel"

    End Sub


    Public Sub SetupWarningColors()
        On Error Resume Next
        txtMsg.ForeColor = System.Drawing.Color.Black
        txtMsg.BackColor = System.Drawing.Color.Yellow

    End Sub

    Public Sub SetupSmallFormSize()
        On Error Resume Next
        ' If no minimum height is set (height 0), or it is 100 or less, the form keeps its size.
        If Me.MinimumSize.Height > 100 Then
            Me.Height = Me.MinimumSize.Height
        End If
    End Sub

    Public Sub SetupHideCopyMessageButton()
        On Error Resume Next
        btnCopyAll.Visible = False

    End Sub

    Private Sub btnCopyAll_Click(sender As Object, e As EventArgs) Handles btnCopyAll.Click
        Try
            Dim strTxt As String = txtMsg.Text
            ' Clearing first means a blank message leaves the clipboard empty rather than holding
            ' older content.
            My.Computer.Clipboard.Clear()
            If Not String.IsNullOrWhiteSpace(strTxt) Then
                My.Computer.Clipboard.SetText(strTxt)
            End If
        Catch
            'Fail silently
        End Try

    End Sub

    Private Sub txtMsg_GotFocus(sender As Object, e As EventArgs) Handles txtMsg.GotFocus
        Try
            HideCaret(txtMsg.Handle)
        Catch
            'fail silently
        End Try
    End Sub
End Class
End Namespace
