' Lets the user choose a folder for the public documents path by typing it or browsing, checks it,
' and stores it in the registry under AccWeb\AccMenu as PublicPath. Call SetupForm first so the
' text box holds the current path read through AccMenuDocFormatsBase. Browse only fills the text
' box. Save normalizes the trailing separator, writes the value and hides the form. Cancel only
' hides it.
Imports System.IO
Namespace QUAVABEX
Public Class frmPrefPublicDocPathNet

    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click

        myBrowse()
    End Sub

    Private Function myBrowse() As Integer
        Dim nRtn As Integer
        On Error GoTo ErrorHandler
        Dim sMsg As String = ""

        Dim sText As String = ""
        Using folderBrowserDialog1 As New FolderBrowserDialog
            With folderBrowserDialog1
                sText = txtPath.Text
                .Description = "Public Documents Path"
                ' An empty box starts the dialog in the application's own folder. Otherwise it
                ' opens at the typed path.
                If sText.Length = 0 Then
                    .SelectedPath = My.Application.Info.DirectoryPath
                Else
                    .SelectedPath = sText
                End If
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtPath.Text = .SelectedPath
                End If
            End With
        End Using
ExitHandler:
        On Error Resume Next
        If sMsg.Length > 0 Then oaMsgBox(Me, sMsg, "")
        myBrowse = nRtn
        Exit Function
ErrorHandler:
        sMsg = "Unable to display File Open dialog: " & Err.Description
        ' -133 marks a failure to show the dialog. The click handler discards this return value,
        ' so the message box is the only visible effect.
        nRtn = -133
        Resume ExitHandler
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error Resume Next
        Me.Hide()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler
        Dim path As String = ""
        Dim sMsg As String = ""

        path = txtPath.Text.Trim
        ' Only one trailing separator is removed. A separator of the same style is then added
        ' back, so "C:\Docs\" becomes "C:\Docs" and then "C:\Docs\" again.
        If path.EndsWith("\") OrElse path.EndsWith("/") Then
            path = path.Substring(0, path.Length - 1)
        End If
        ' An empty path skips the existence check and is saved as an empty string.
        If path.Length = 0 Then

        ElseIf Not Directory.Exists(path) Then
            sMsg = "The specified folder does not exist."
        ElseIf path.Contains("/") Then
            path = path & "/"
        Else
            path = path & "\"
        End If

        If String.IsNullOrWhiteSpace(sMsg) Then
            Dim regWS As New clsRegistry2

            regWS.SaveSetting("AccWeb\AccMenu", "PublicPath", path)

        End If

ExitHandler:
        On Error Resume Next

        ' When there is a message the form stays open, so the user can correct the path.
        If Not String.IsNullOrWhiteSpace(sMsg) Then oaMsgBox(Me, sMsg, "") : Exit Sub
        Me.Hide()

        Exit Sub
ErrorHandler:
        ' Any runtime error in the save steps lands here and is reported as an unreachable folder,
        ' with the error text appended.
        sMsg = "The folder could not be found." & Environment.NewLine & _
            "If this is a network drive, please check your connection to the drive." & _
            Environment.NewLine & "(" & Err.Description & ")"

        Resume ExitHandler
    End Sub

    Public Sub SetupForm()
        On Error Resume Next
        Icon = My.Resources.ico101
        Dim objAPIDocFormats As New AccMenuDocFormatsBase
        txtPath.Text = objAPIDocFormats.PublicPath

    End Sub
End Class
End Namespace
