' Browse fills the path box from a file dialog that opens at the current path, and Save writes the
' trimmed box to the WPExe key of OFFICEA.INI, then closes the form. SetupForm loads the stored
' path into the box before the form is used. Errors in either handler become a message box instead
' of an exception.
Imports System.IO
Namespace QUAVABEX
''' <summary>
''' Sets the path of the word processor that the phone book starts (the WPExe setting read by
''' StartWordProcessor). An empty path lets the program search for one.
''' </summary>
Public Class frmPrefWordProcessorNet

    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click

        myBrowse()
    End Sub

    ''' <summary>
    ''' Returns 0 normally, or -133 when the dialog cannot be shown; the click handler ignores the
    ''' value.
    ''' </summary>
    Private Function myBrowse() As Integer
        Dim nRtn As Integer
        On Error GoTo ErrorHandler
        Dim sMsg As String = ""

        Using openFileDialog1 As New OpenFileDialog
            With openFileDialog1
                .Title = "Word Processor"
                .Filter = "Programs (*.exe)|*.exe|All Files (*.*)|*.*"
                .CheckFileExists = True
                ' With an empty box the dialog opens at its default folder.
                If txtPath.Text.Trim.Length > 0 Then
                    .InitialDirectory = Path.GetDirectoryName(txtPath.Text.Trim)
                    .FileName = Path.GetFileName(txtPath.Text.Trim)
                End If
                ' Cancelling the dialog leaves the box unchanged.
                If .ShowDialog(Me) = DialogResult.OK Then
                    txtPath.Text = .FileName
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
        nRtn = -133
        Resume ExitHandler
    End Function

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        On Error Resume Next
        Me.Close()

    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler
        Dim sPath As String = ""
        Dim sMsg As String = ""

        sPath = txtPath.Text.Trim
        ' An empty path is saved as it is. A path that is not empty must name an existing file: a
        ' mistyped path shows a message, writes nothing and keeps the form open.
        If sPath.Length > 0 AndAlso Not File.Exists(sPath) Then
            sMsg = "The specified file does not exist."
        Else
            mIniFileFunctions.oaWriteString("Office Accelerator", "WPExe", sPath, "OFFICEA.INI")
        End If

ExitHandler:
        On Error Resume Next

        ' When there is a message the dialog stays open so the path can be corrected.
        If Not String.IsNullOrWhiteSpace(sMsg) Then oaMsgBox(Me, sMsg, "") : Exit Sub
        Me.Close()

        Exit Sub
' Reached when the file check or the INI write throws, for example on a drive that cannot be
' reached.
ErrorHandler:
        sMsg = "The file could not be found." & Environment.NewLine & _
            "If this is a network drive, please check your connection to the drive." & _
            Environment.NewLine & "(" & Err.Description & ")"

        Resume ExitHandler
    End Sub

    Public Sub SetupForm()
        On Error Resume Next
        Icon = My.Resources.ico101
        txtPath.Text = mIniFileFunctions.oaGetString("Office Accelerator", "WPExe", "OFFICEA.INI").Trim()

    End Sub
End Class
End Namespace
