Namespace QUAVABEX
''' <summary>
''' Copies the menu template into the per-user Word STARTUP folder and can remove it again. Every
''' outcome ends in one message box, and the form closes only on success.
''' </summary>
Public Class frmAccMenuInMSWord
    'MSWord is handled here and not in clsAccApptoolsInstaller because it needs to
    'install the macro in the Word startup directory.  That is handled here.
    'The form may need to be used to display instructions instead of doing the install with code
    'if an issue arises with installing security templates.
    Private Const mcMacroFile As String = "AccMenu15.dot"
    Private Const mcMacroRemoveFile As String = "AccMenuRemove.dot"
    Private Const mcOldVersionPath As String = "C:\officea"
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        On Error Resume Next
        Dim url As String = "https://support.example"
        Dim launcher As New clsShellExec3
        launcher.ShellExecuteOpen2(url, "", "")
    End Sub
    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        Dim sErr As String = ""
        Try

            Dim sSource As String = mySourceMacroFile()
            Dim sDest As String = myDestMacroFile()
            Dim sStartupPath As String = myDestPath()
            myCreateStartupFolder() 'Create the \Word\Startup folder if \Word exists and \Startup doesn't, otherwise the next line fails
            ' This check runs after the create attempt, so it reports an error only when the
            ' parent Word folder was missing or the create failed.
            If IO.Directory.Exists(sStartupPath) = False Then
                'Folder missing or no access
                sErr = "Microsoft Word is not installed properly for this Windows user." & Environment.NewLine & Environment.NewLine & _
                "The following path does not exist:" & Environment.NewLine & sStartupPath
            ElseIf IO.File.Exists(sSource) = False Then
                sErr = "The Accelerator menu add-in file could not be found." & Environment.NewLine & Environment.NewLine & _
                "The following file does not exist:" & Environment.NewLine & sSource
            Else
                'Check if any Word processes are running-if so alert and exit
                Dim appFind As New AccAppFinder
                ' The install is refused only when FindAppByExe returns 0 and AppIsFound is set.
                ' Any other return value lets the copy go ahead.
                If appFind.FindAppByExe("winword.exe", False) = 0 Then
                    If appFind.AppIsFound Then
                        sErr = "The add-in could not be installed. Word is currently running. Please close Word and try again."
                    End If
                End If
            End If
            If sErr.Length = 0 Then
                ' Overwrite is True, so reinstalling replaces an existing copy instead of failing.
                IO.File.Copy(sSource, sDest, True)
                ' This runs only after the main copy succeeded. Its own failures are swallowed, so
                ' they never turn a successful install into an error.
                myOldVersionHandler()
            End If
        Catch ex As Exception
            ' A non-empty sErr is what sends Finally to the error branch. ToString includes the
            ' stack trace.
            sErr = ex.ToString
        Finally
            ' Finally is the single exit for both outcomes. An empty sErr means success.
            If sErr.Length > 0 Then
                MAIN1.oaMsgBox(Me, sErr, "")
            Else
                MAIN1.oaMsgBox(Me, "The menu is installed in Microsoft Word.", "")
                Me.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Only the last level is created. If ...\Microsoft\Word is missing, nothing is made. Errors
    ''' are swallowed because the caller rechecks that the folder exists.
    ''' </summary>
    Private Sub myCreateStartupFolder()
        Try
            Dim sStartupPath As String = myDestPath()
            If IO.Directory.Exists(sStartupPath) = False Then
                If IO.Directory.Exists(myDestPathParent()) Then
                    IO.Directory.CreateDirectory(sStartupPath)
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub btnUninstall_Click(sender As Object, e As EventArgs) Handles btnUninstall.Click
        'C:\Documents and Settings\User\Application Data\Microsoft\Word\STARTUP
        Dim sErr As String = ""
        Try

            'Check if any Word processes are running-if so alert and exit
            Dim appFind As New AccAppFinder
            If appFind.FindAppByExe("winword.exe", False) = 0 Then
                If appFind.AppIsFound Then
                    sErr = "The add-in could not be removed. Word is currently running. Please close Word and try again."
                End If
            End If
            If sErr.Length = 0 Then
                Dim sDest As String = myDestMacroFile()
                ' Each delete is guarded, so removing when nothing is installed still reports
                ' success.
                If IO.File.Exists(sDest) Then
                    IO.File.Delete(sDest)
                End If
                sDest = myDestMacroRemoveFile()
                If IO.File.Exists(sDest) Then
                    IO.File.Delete(sDest)
                End If
            End If
        Catch ex As Exception
            sErr = ex.ToString
        Finally
            If sErr.Length > 0 Then
                MAIN1.oaMsgBox(Me, sErr, "")
            Else
                MAIN1.oaMsgBox(Me, "The menu has been removed from Microsoft Word.", "")
                Me.Close()
            End If
        End Try
    End Sub
    Private Function mySourceMacroFile() As String
        Return IO.Path.Combine(My.Application.Info.DirectoryPath, "WordMacros", mcMacroFile)
    End Function
    Private Function myDestMacroFile() As String
        Return IO.Path.Combine(myDestPath(), mcMacroFile)
    End Function
    Private Function mySourceMacroRemoveFile() As String
        Return IO.Path.Combine(My.Application.Info.DirectoryPath, "WordMacros", mcMacroRemoveFile)
    End Function
    Private Function myDestMacroRemoveFile() As String
        Return IO.Path.Combine(myDestPath(), mcMacroRemoveFile)
    End Function
    ''' <summary>
    ''' For example, %APPDATA%\Microsoft\Word\STARTUP for the current Windows user.
    ''' </summary>
    Private Function myDestPath() As String
        'C:\Documents and Settings\User\Application Data\Microsoft\Word\STARTUP
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Word", "STARTUP")
    End Function
    Private Function myDestPathParent() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Word")
    End Function
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub myOldVersionHandler()
        'OldVersion:  if c:\officea exists, ensure the replacement macro that deletes the old
        'versions of the macro is installed in the \Startup folder as AccMenuRemove.dot
        'This new macro will remove  OA2002a.DOT, OA2003a.DOT, OA2007a.DOT,
        'OA2010a.DOT, OA2013a.DOT and OA2014a.DOT  from C:\officea  
        'and will remove AccMenuInstall.DOT from the \Startup folder. 
        'Also found AccMenuPrint.dot that should be removed, but the name is not complete.
        Try
            ' Only the presence of this folder triggers the step. The folder itself is not touched
            ' here.
            If IO.Directory.Exists(mcOldVersionPath) Then
                Dim sSource As String = mySourceMacroRemoveFile()
                Dim sDest As String = myDestMacroRemoveFile()
                ' No overwrite flag is passed. If AccMenuRemove.dot is already in Startup, this
                ' throws and the Catch skips the deletions below.
                IO.File.Copy(sSource, sDest)
                Dim sStartupPath As String = myDestPath()
                Dim asFiles() As String
                asFiles = New String() {"OA2002a.DOT", "OA2003a.DOT", "OA2007a.DOT", "OA2010a.DOT", "OA2013a.DOT"}
                For iIndex As Integer = 0 To asFiles.GetUpperBound(0)
                    ' These names are looked up in the Word Startup folder (sStartupPath).
                    myDeleteFile(IO.Path.Combine(sStartupPath, asFiles(iIndex)))
                Next iIndex
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Missing files and delete failures are both ignored, so one locked file does not stop the
    ''' other names.
    ''' </summary>
    Private Sub myDeleteFile(sFile As String)
        Try
            If IO.File.Exists(sFile) Then
                IO.File.Delete(sFile)
            End If
        Catch
        End Try
    End Sub
End Class
End Namespace
