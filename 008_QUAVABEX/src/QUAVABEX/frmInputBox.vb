' Prompts for one line of text: the caller runs SetupForm, shows the form, then reads IsOK and
' InputText. OK and Cancel only hide the form, so the instance and its results stay readable after
' it closes.
Namespace QUAVABEX
Public Class frmInputBox
    Private mbIsOK As Boolean
    Private msInputText As String
    Private mbAlphaNumOnly As Boolean

    Public ReadOnly Property IsOK() As Boolean
        Get
            Return mbIsOK
        End Get
    End Property
    Public ReadOnly Property InputText() As String
        Get
            Return msInputText
        End Get
    End Property
    Public Sub SetupForm(ByVal sCaption As String, ByVal sMessage As String, ByVal sDefault As String, Optional ByVal lMaxLength As Integer = 0, Optional ByVal bUsePasswordChar As Boolean = False, Optional ByVal bAlphaNumOnly As Boolean = False)
        On Error Resume Next
        ' An empty caption is replaced with a fixed title.
        If sCaption.Length = 0 Then sCaption = "Office Accelerator"
        Me.Text = sCaption
        Me.lblMessage.Text = sMessage
        Me.txtInput.Text = sDefault
        ' Zero or a negative length leaves the text box's existing limit in place.
        If lMaxLength > 0 Then Me.txtInput.MaxLength = lMaxLength
        Me.txtInput.UseSystemPasswordChar = bUsePasswordChar
        mbAlphaNumOnly = bAlphaNumOnly
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error Resume Next
        msInputText = ""
        mbIsOK = False
        Me.Hide()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        On Error Resume Next
        ' Surrounding spaces are trimmed from the returned text.
        msInputText = Me.txtInput.Text.Trim
        mbIsOK = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' In alphanumeric mode lowercase letters are shifted to uppercase, for example 'a' (97) minus
    ''' 32 gives 'A' (65). Backspace passes through. Any other character outside 0-9 and A-Z becomes
    ''' 0 and is marked handled, so it never reaches the text box.
    ''' </summary>
    Private Sub txtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInput.KeyPress

        On Error Resume Next

        If mbAlphaNumOnly = False Then Exit Sub

        Dim keyAscii As Integer = Asc(eventArgs.KeyChar)

        If keyAscii >= Asc("a") And keyAscii <= Asc("z") Then
            keyAscii = keyAscii - 32
        ElseIf keyAscii = System.Windows.Forms.Keys.Back Then
        ElseIf keyAscii < Asc("0") Then
            keyAscii = 0
        ElseIf keyAscii > Asc("9") And keyAscii < Asc("A") Then
            keyAscii = 0
        ElseIf keyAscii > Asc("Z") Then
            keyAscii = 0
        End If
        eventArgs.KeyChar = Convert.ToChar(keyAscii)

        If keyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


End Class
End Namespace
