' Collects the path of a file to import and lets the user look through past import logs. SetupForm
' resets the form's state and is meant to run before the form is shown. Next accepts the path only
' if it is non-empty, exists and is not locked; it then sets the OK flag and hides the form, so
' the caller can read FileName and Canceled afterwards. Browse fills the path box from an
' open-file dialog. Get Logs loads log headers into mLogs and the combo box, selecting an entry
' shows its text in the detail box, and Copy puts that text on the clipboard.
Namespace QUAVABEX
Public Class ImportFileFormApi
    ''' <summary>
    ''' Stays false until Next passes validation, and Canceled returns its inverse, so closing the
    ''' form any other way reads as canceled.
    ''' </summary>
    Private mbOKPressed As Boolean
    ''' <summary>
    ''' Reset to Nothing at the start of each Get and replaced by an empty list when the fetch
    ''' yields nothing.
    ''' </summary>
    Private mLogs As List(Of DorvaZa.BigHeader.BigHeaderItem)

    Public Property ErrorDescription As String
    Public ReadOnly Property Canceled As Boolean
        Get
            Return Not mbOKPressed
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success, or -44 with the exception text left in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(sFile As String) As Integer
        Try
            ErrorDescription = ""
            FileName = sFile
            mbOKPressed = False
            Me.Icon = My.Resources.ico101
            txtFileName.Text = FileName.Trim

            'default checked is false
            chkGetAll.Checked = False
            ' The get-all option is shown only to admins and starts unchecked, so other users
            ' always send its unchecked value.
            chkGetAll.Visible = gCurrentUser.IsAdmin
        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -44
        End Try
        Return 0
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mbOKPressed = False
        Me.Hide()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If myCheckFileName() Then
            ' Hide rather than Close keeps the form alive so the caller can still read FileName.
            mbOKPressed = True
            'stop showing dialog box
            'close the form but don't erase values
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Shows at most one message and returns true only after copying the trimmed path into
    ''' FileName.
    ''' </summary>
    Private Function myCheckFileName() As Boolean
        Dim Emsg As String = ""
        Dim bOK As Boolean = False

        Try
            ErrorDescription = ""
            Dim sFileName As String = txtFileName.Text.Trim
            If sFileName.Length = 0 Then
                Emsg = "You must enter a file name."
            ElseIf Not IO.File.Exists(sFileName) Then
                Emsg = "The file name you entered does not exist."
            Else
                'check if file is open
                If myFileInUse(sFileName) Then
                    Emsg = "The file is being used by another application: " & Environment.NewLine & sFileName & Environment.NewLine & "Close the file in the other application and try again."
                Else
                    FileName = sFileName
                    bOK = True
                End If

            End If
        Catch ex As Exception
            bOK = False
            Emsg = "Error in myCheckFileName: " & ex.ToString
        End Try
        If Emsg.Length > 0 Then oaMsgBox(Me, Emsg, "")
        Return bOK
    End Function
    Private Function myFileInUse(sFileName As String) As Boolean
        Try
            Dim fs As System.IO.FileStream
            ' Opening with FileShare.None fails while another process holds the file open. Any
            ' exception here, including a missing file or denied access, counts as in use.
            fs = IO.File.Open(sFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            fs.Close()
            fs.Dispose()
            Return False
        Catch
            Return True
        End Try
    End Function

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        myGetFileName()
    End Sub

    ''' <summary>
    ''' Returns 0, -144 when the chosen file no longer exists, or -145 on an exception, which also
    ''' clears the path box. Canceling the dialog writes back the trimmed typed path unchanged.
    ''' </summary>
    Private Function myGetFileName() As Integer
        Dim Emsg As String = ""
        Dim nErr As Integer = 0
        Dim sFullPath As String = txtFileName.Text.Trim
        Try
            Using diag As New OpenFileDialog()
                With diag
                    .Filter = "Text File|*.txt|CSV File|*.csv|All Files|*.*"
                    .Title = "Select the File to Import"
                    .CheckFileExists = True
                    .Multiselect = False 'has no meaning
                    If sFullPath.Length > 0 Then .FileName = sFullPath
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Dim sTemp As String = .FileName
                        If String.IsNullOrEmpty(sTemp) Then
                        Else
                            sFullPath = sTemp
                            If Not IO.File.Exists(sFullPath) Then
                                nErr = -144
                                Emsg = "The selected file does not exist."
                            End If
                        End If
                    End If
                End With
            End Using
        Catch ex As Exception
            sFullPath = ""
            nErr = -145
            Emsg = ex.ToString
        End Try

        txtFileName.Text = sFullPath
        If String.IsNullOrWhiteSpace(Emsg) = False Then oaMsgBox(Me, Emsg, "")
        Return nErr
    End Function

    Public Property FileName As String
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        Dim nErr As Integer = 0
        Dim Emsg As String = ""

        Try
            cboLogs.Items.Clear()
            txtLogDetail.Text = ""
            mLogs = Nothing

            ' The first argument is the inverse of the get-all box.
            Dim resp = ApiBigHeader.GetImportLogs(Not chkGetAll.Checked, Nothing, Emsg)
            If resp Is Nothing Then
                nErr = -101
            ElseIf resp.PermissionDenied = True Then
                nErr = -102
                Emsg = "Permission denied"
            Else
                mLogs = resp.BigHeaders
            End If

            ' An empty list keeps the Count check safe. An empty result with no earlier error
            ' becomes -101 with a message.
            If mLogs Is Nothing Then mLogs = New List(Of DorvaZa.BigHeader.BigHeaderItem)
            If nErr = 0 AndAlso mLogs.Count = 0 Then
                Emsg = "No import logs exist"
                nErr = -101
            End If

            If nErr = 0 Then
                For Each Item In mLogs
                    cboLogs.Items.Add(New AccListBoxItem(Item.CreateUTCDate.ToLocalTime.ToString & " by " & Item.OwnerName, Item.RecordID, Item.ItemValue))
                Next
                ' Selecting index 0 raises SelectedIndexChanged, so the first log's detail
                ' replaces the cleared detail box.
                cboLogs.SelectedIndex = 0
            End If
        Catch ex As Exception
            Emsg = ex.ToString
        End Try

        If String.IsNullOrWhiteSpace(Emsg) = False Then
            ' Errors go into the detail box instead of a message box.
            txtLogDetail.Text = Emsg
        End If

    End Sub

    Private Sub cboLogs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLogs.SelectedIndexChanged
        Try
            'get the details from the item
            Dim s As String = CType(cboLogs.SelectedItem, AccListBoxItem).ItemDescription
            ' Text from "<data" onward is dropped, so "Imported 5 rows<data..." shows "Imported 5
            ' rows". Any exception, such as no selected item, is ignored.
            Dim pos = s.IndexOf("<data")
            If pos >= 0 Then
                txtLogDetail.Text = s.Substring(0, pos)
            Else
                txtLogDetail.Text = s
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCopyLog_Click(sender As Object, e As EventArgs) Handles btnCopyLog.Click
        Try
            Dim sLogHistory = txtLogDetail.Text
            ' Clearing first means a blank detail box leaves the clipboard empty.
            My.Computer.Clipboard.Clear()

            If Not String.IsNullOrWhiteSpace(sLogHistory) Then
                Dim sHead = cboLogs.Text
                If String.IsNullOrWhiteSpace(sHead) Then
                    sHead = ""
                Else
                    ' The combo's text becomes a heading, followed by a blank line and then the
                    ' detail text.
                    sHead = sHead & Environment.NewLine & Environment.NewLine
                End If

                My.Computer.Clipboard.SetText(sHead & sLogHistory)
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
