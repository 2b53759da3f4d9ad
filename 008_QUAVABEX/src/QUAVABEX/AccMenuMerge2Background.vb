' Builds the merge data file on a BackgroundWorker while a modal progress dialog blocks the
' caller, then returns the worker's integer result. CreateMergeData picks a temp folder, deletes
' earlier data files with the same prefix and stores a fresh random file name in the settings. It
' then starts the worker and shows the dialog. The DoWork handler creates an AccMenuMerge2DataFile
' and calls one of its three creation methods, chosen from the settings. State passes through
' fields: the worker sets miDoWorkReturnValue, ErrorDescription and FailedContacts, and
' RunWorkerCompleted hides the dialog so ShowDialog returns. The Stop button sets cancel flags
' that the merge object checks between contacts.
Imports System.ComponentModel

Namespace QUAVABEX
Public Class AccMenuMerge2Background
    Public Property ErrorDescription As String = ""
    Public Property Canceled As Boolean
    ''' <summary>
    ''' Copied from the merge object only when the merge returns 0, so it stays empty after a failed
    ''' run.
    ''' </summary>
    Public Property FailedContacts As String

#Region "Properties"
    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below connect the worker, dialog and merge
    ''' events.
    ''' </summary>
    Private WithEvents mWorker As BackgroundWorker
    Private WithEvents mProgressForm As AccProgressForm
    Private mMergeSettings As AccMenuMergeDataSettings
    Private msEntryID As String
    Private mSearchResult As List(Of String)
    Private WithEvents mMerge As AccMenuMerge2DataFile
    ''' <summary>
    ''' Written by the worker thread in DoWork's Finally block, adjusted in RunWorkerCompleted, and
    ''' read once ShowDialog has returned.
    ''' </summary>
    Private miDoWorkReturnValue As Integer
#End Region

    Public Function CreateMergeData(
        ByVal uParent As Windows.Forms.Form,
        ByVal uMergeSettings As AccMenuMergeDataSettings,
        Optional sEntryID As String = Nothing,
        Optional uSearchResult As List(Of String) = Nothing) As Integer

        Try
            Canceled = False
            FailedContacts = ""
            mMergeSettings = uMergeSettings
            msEntryID = sEntryID
            mSearchResult = uSearchResult

            ' Errors in these preparation steps, such as a failing directory listing, reach the
            ' Catch below and return -1212.
            Dim sTempPath As String = myGetTempPath()
            myDeleteOldDataFiles(sTempPath)
            Dim sDataFile As String = myRandomFileName(sTempPath, mMergeSettings.DataFilePrefix, "DAT")
            ' myRandomFileName returns "" when it cannot find a free name. The function result is
            ' still its default 0 here, so only this branch makes the check below skip the worker.
            If (sDataFile.Length < 3) Then
                CreateMergeData = -449
                ErrorDescription = "Unable to create a merge data file."
            Else
                ' The chosen path is stored in the caller's settings object, so the caller can
                ' read the file location from uMergeSettings.DataFile afterwards.
                mMergeSettings.DataFile = sDataFile
            End If

            If (CreateMergeData = 0) Then

                mWorker = New BackgroundWorker()
                mWorker.WorkerSupportsCancellation = True
                mWorker.WorkerReportsProgress = True
                mProgressForm = New AccProgressForm
                mProgressForm.Icon = My.Resources.ico101
                mProgressForm.SetMessage("Create Merge Data File")
                ' The progress maximum is 100 for no-contact and quick runs, so one quick contact
                ' shows as 1 of 100. List runs use the search result count, or 0 when there is no
                ' list.
                If (mMergeSettings.IsNoContact) Then
                    mProgressForm.SetupProgress(100, 0, 0)
                ElseIf (mMergeSettings.IsQuick) Then
                    mProgressForm.SetupProgress(100, 0, 0)
                Else
                    Dim iTotal As Integer = 0
                    If (Not mSearchResult Is Nothing) Then iTotal = mSearchResult.Count
                    mProgressForm.SetupProgress(iTotal, 0, 0)
                End If

                miDoWorkReturnValue = 0
                ' The worker starts before the dialog opens. ShowDialog then blocks this method
                ' until RunWorkerCompleted hides the form.
                mWorker.RunWorkerAsync()

                mProgressForm.ShowDialog(uParent)

                mProgressForm.Dispose()
                mProgressForm.Close()

                ' The result is whatever the worker and completion handler left, with 0 meaning
                ' success.
                CreateMergeData = miDoWorkReturnValue
            End If

        Catch ex As Exception
            CreateMergeData = -1212
            ErrorDescription = ex.ToString
        End Try

    End Function
    ''' <summary>
    ''' Uses an "officea" subfolder of the system temp path. Only when that path is empty does it
    ''' fall back to a "temp" folder under the application directory. For example, "C:\Temp\"
    ''' becomes "C:\Temp\officea". The folder is created if missing, and On Error Resume Next lets
    ''' the path be returned even when creating it fails.
    ''' </summary>
    Private Function myGetTempPath() As String
        On Error Resume Next
        Dim sTempPath As String = ""

        sTempPath = IO.Path.GetTempPath()
        If (sTempPath.Length = 0) Then
            sTempPath = My.Application.Info.DirectoryPath
            If (sTempPath.Length > 0) Then
                If (Not sTempPath.EndsWith("\")) Then
                    sTempPath &= "\"
                End If
            End If
            sTempPath &= "temp"
        Else
            If (sTempPath.EndsWith("\")) Then
                sTempPath &= "officea"
            Else
                sTempPath &= "\officea"
            End If
        End If
        If (Not IO.Directory.Exists(sTempPath)) Then
            IO.Directory.CreateDirectory(sTempPath)
        End If

        Return sTempPath
    End Function

    ''' <summary>
    ''' Tries up to 100 names of the form prefix + number (0 to 10000) + "." + suffix, such as
    ''' "C:\Temp\officea\MRG4821.DAT" for prefix "MRG". i starts at -100 and rises by one per try.
    ''' It jumps to 1 when the candidate does not exist, so after 100 existing candidates it ends at
    ''' 0 and "" is returned. The file itself is not created here.
    ''' </summary>
    Private Function myRandomFileName(ByVal sDir As String,
                                      ByVal sFilePrefix As String,
                                      ByVal sFileSuffix As String) As String

        On Error GoTo L1
        Dim sRandomFileName As String = ""
        If (Not sDir.EndsWith("\")) Then
            sDir &= "\"
        End If

        Dim i As Integer = -100
        While (i < 0)
            sRandomFileName = sDir & sFilePrefix & CInt(10000 * Rnd()).ToString & "." & sFileSuffix
            i += 1
            If (Not IO.File.Exists(sRandomFileName)) Then
                i = 1
            End If
        End While

        If (i <= 0) Then sRandomFileName = ""

L0:     On Error Resume Next
        myRandomFileName = sRandomFileName
        Exit Function
' Any runtime error leads here, and the caller treats the empty result as failure.
L1:     sRandomFileName = ""
        Resume L0
    End Function
    ''' <summary>
    ''' Does nothing when the prefix or folder is empty; otherwise deletes every prefix*.DAT file in
    ''' the folder, so only files from the current run remain.
    ''' </summary>
    Private Sub myDeleteOldDataFiles(ByVal sTempPath As String)
        If (String.IsNullOrEmpty(mMergeSettings.DataFilePrefix) OrElse
            String.IsNullOrEmpty(sTempPath)) Then

            Return
        End If

        Dim sSearchPhrase As String = mMergeSettings.DataFilePrefix & "*.DAT"
        Dim aFiles() As String = IO.Directory.GetFiles(sTempPath, sSearchPhrase)

        For Each sFile As String In aFiles
            myKillFile(sFile)
        Next
    End Sub
    ''' <summary>
    ''' Swallows delete errors, for example on a locked file, so one undeletable file does not stop
    ''' the cleanup or the merge.
    ''' </summary>
    Private Sub myKillFile(ByVal sFile As String)
        Try
            If (Not String.IsNullOrEmpty(sFile)) Then
                If (IO.File.Exists(sFile)) Then
                    IO.File.Delete(sFile)
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. IsNoContact is tested before IsQuick, so a no-contact run ignores
    ''' msEntryID and the search list.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles mWorker.DoWork

        Dim iReturnValue As Integer
        Try
            mMerge = New AccMenuMerge2DataFile()
            With mMerge
                .MergeSettings = mMergeSettings
                ' Stop may have been clicked before mMerge existed, so the earlier Canceled flag
                ' is carried over to the new merge object.
                If (Canceled) Then .CancelMerge = True
                If (mMergeSettings.IsNoContact) Then
                    iReturnValue = .CreateForNoContact()
                ElseIf (mMergeSettings.IsQuick) Then
                    iReturnValue = .CreateForContact(msEntryID)
                Else
                    iReturnValue = .CreateForList(mSearchResult)
                End If
                If (iReturnValue <> 0) Then
                    ErrorDescription = .ErrorDescription
                Else
                    FailedContacts = .FailedContacts
                End If
            End With
        Catch ex As Exception
            iReturnValue = -1001
            ErrorDescription = ex.ToString
        Finally
            ' Finally stores the code even after an exception, which returns -1001 with the
            ' exception text.
            miDoWorkReturnValue = iReturnValue
        End Try

    End Sub
    ''' <summary>
    ''' If the worker reports an error, its message replaces ErrorDescription and a zero result
    ''' becomes -2001. Hiding the dialog ends the ShowDialog call in CreateMergeData.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) _
        Handles mWorker.RunWorkerCompleted

        If (Not e.Error Is Nothing) Then
            ErrorDescription = e.Error.Message
            If (miDoWorkReturnValue = 0) Then miDoWorkReturnValue = -2001
        End If

        mProgressForm.Hide()
    End Sub
    ''' <summary>
    ''' Sets Canceled for a merge object not yet created, and CancelMerge for one that is running.
    ''' The merge stops before its next contact instead of immediately.
    ''' </summary>
    Private Sub f_StopClicked() Handles mProgressForm.StopClicked
        If (Not mWorker Is Nothing) Then
            Canceled = True
            If (mMerge IsNot Nothing) Then mMerge.CancelMerge = True
        End If
    End Sub
    ''' <summary>
    ''' Count is the number of records written so far. Total is not used because the progress
    ''' maximum was set before the worker started.
    ''' </summary>
    Private Sub mMerge_ContactCreated(Count As Integer, Total As Integer) Handles mMerge.ContactCreated
        If (mProgressForm IsNot Nothing) Then
            mProgressForm.SetProgressValue(Count)
        End If
    End Sub
End Class
End Namespace
