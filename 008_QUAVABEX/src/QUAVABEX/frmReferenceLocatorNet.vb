Namespace QUAVABEX
''' <summary>
''' Asks the name and/or company of a contact, to find the contacts that name it as their
''' reference. The caller fills and reads txtFirst, txtLast and txtCompany, and searches when bOK
''' is True.
''' </summary>
Public Class frmReferenceLocatorNet
    Public bOK As Boolean

    Public Sub SetupForm()
        On Error Resume Next
        Me.Icon = My.Resources.ico101
        bOK = False
        txtFirst.Text = ""
        txtLast.Text = ""
        txtCompany.Text = ""
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bOK = False
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        On Error Resume Next
        If txtFirst.Text.Trim.Length = 0 AndAlso txtLast.Text.Trim.Length = 0 AndAlso txtCompany.Text.Trim.Length = 0 Then
            oaMsgBox(Me, "Please enter a name or a company.", "")
            txtFirst.Focus()
            Exit Sub
        End If
        bOK = True
        Me.Close()
    End Sub
End Class
End Namespace
