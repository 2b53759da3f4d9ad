Namespace QUAVABEX
''' <summary>
''' Asks a question with up to three answers. lChoice is 1, 2 or 3 for the button pressed, or 0 when
''' the form is closed without an answer. An empty button caption hides that button.
''' </summary>
Public Class frmQuestion
    Public lChoice As Integer

    Public Sub SetupForm(ByVal sCaption As String, ByVal sQuestion As String, ByVal sButton1 As String, ByVal sButton2 As String, ByVal sButton3 As String)
        On Error Resume Next
        Me.Icon = My.Resources.ico101
        lChoice = 0
        If sCaption.Length = 0 Then sCaption = "Office Accelerator"
        Me.Text = sCaption
        lblQuestion.Text = sQuestion
        SetButton(cmdChoice1, sButton1)
        SetButton(cmdChoice2, sButton2)
        SetButton(cmdChoice3, sButton3)
    End Sub

    Private Sub SetButton(ByVal cmd As Button, ByVal sText As String)
        cmd.Text = sText
        cmd.Visible = (sText IsNot Nothing AndAlso sText.Length > 0)
    End Sub

    Private Sub cmdChoice1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChoice1.Click
        lChoice = 1
        Me.Close()
    End Sub

    Private Sub cmdChoice2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChoice2.Click
        lChoice = 2
        Me.Close()
    End Sub

    Private Sub cmdChoice3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChoice3.Click
        lChoice = 3
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        lChoice = 0
        Me.Close()
    End Sub
End Class
End Namespace
