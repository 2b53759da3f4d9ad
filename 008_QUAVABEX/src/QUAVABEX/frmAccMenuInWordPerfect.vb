' Installs a PerfectScript macro by copying it from the application's WPMacros folder into each
' per-user PerfectScript folder for versions 13 through 20 that exists, and deletes a fixed list
' of older macro files from each such folder. The install loop gets its folders from myDestPath,
' which builds a cached array once and returns an empty string past its end, and that empty string
' ends the loop. The install counts as a success if at least one copy works. Errors are gathered
' into one string and shown in the Finally block; only on success are instructions opened and the
' form closed. Uninstall only opens the instructions.
Namespace QUAVABEX
Public Class frmAccMenuInWordPerfect
    Private Const mcMacroFile As String = "Accelerator.wcm"
    Private mbIsDestPathLoaded As Boolean
    Private msDestPaths() As String
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        On Error Resume Next
        Dim url As String = "https://support.example"
        Dim launcher As New clsShellExec3
        launcher.ShellExecuteOpen2(url, "", "")
    End Sub
    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        'Loop through potential paths so WP 13 - 20 locations are checked
        'Loop ends at the first path that is nothing or at index 30, whichever comes first.
        Dim sErr As String = ""
        Try
            Dim sSource As String = mySourceFile()
            Dim sDest As String
            If IO.File.Exists(sSource) = False Then
                sErr = "The Accelerator WordPerfect add-in file could not be found." & Environment.NewLine & Environment.NewLine & _
                "The following file does not exist:" & Environment.NewLine & sSource
            Else
                Dim bCopied As Boolean = False
                Dim iIndex As Integer = 0
                Dim sDestPath As String = ""
                'Attempt to copy to all possible destination paths
                Dim lastPath As String = ""
                sDestPath = myDestPath(iIndex)
                ' Index 0 maps to the version 13 folder and index 7 to version 20. Index 8 returns
                ' an empty string from myDestPath, which ends the loop.
                Do Until String.IsNullOrEmpty(sDestPath) Or iIndex >= 30
                    If IO.Directory.Exists(sDestPath) Then
                        ' The inner Try lets a failed copy to one folder, such as denied access,
                        ' go on to later versions. Old files are still removed from that folder.
                        Try
                            sDest = myDestFile(iIndex)
                            ' Holds the last destination tried, so the failure message can show
                            ' the user a path to copy to by hand.
                            lastPath = sDest
                            IO.File.Copy(sSource, sDest, True)
                            bCopied = True
                        Catch
                        End Try
                        myDeleteOldFiles(sDestPath) 'Delete for 16-20 as well
                    End If
                    iIndex += 1
                    sDestPath = myDestPath(iIndex)
                Loop
                ' This is also reached when none of the folders exist. Then lastPath is empty and
                ' no copy hint is added.
                If bCopied = False Then
                    sErr = "WordPerfect may not be installed properly for this Windows user." & Environment.NewLine & Environment.NewLine & _
                        "The PerfectScript path either does not exist, or you do not have sufficient access rights."
                    If String.IsNullOrEmpty(lastPath) = False Then
                        sErr = sErr & Environment.NewLine & Environment.NewLine & "Copy:" & Environment.NewLine & sSource & Environment.NewLine & "To:" & Environment.NewLine & lastPath
                    End If
                End If
            End If
        Catch ex As Exception
            sErr = ex.ToString
        Finally
            If sErr.Length > 0 Then
                MAIN1.oaMsgBox(Me, sErr, "")
            Else
                MAIN1.oaMsgBox(Me, "The WordPerfect add-in has been added to the PerfectScript macro folder." & _
                    Environment.NewLine & Environment.NewLine & _
                    "Click OK for instructions on integrating it to your WordPerfect menu bar.", "")
                myInstructions()
                Me.Close()
            End If
        End Try
    End Sub
    Private Sub myInstructions()
        Try
            'Ensure correct window is displayed
            Dim url As String = "https://support.example/topic/byname?name=wordperfect"
            Dim launcher As New clsShellExec3
            launcher.ShellExecuteOpen2(url, "", "")
        Catch
        End Try
    End Sub
    Private Sub btnUninstall_Click(sender As Object, e As EventArgs) Handles btnUninstall.Click
        'Nothing to uninstall, show the instructions.
        Try
            myInstructions()
        Catch
        End Try
    End Sub
    Private Function mySourceFile() As String
        Return IO.Path.Combine(My.Application.Info.DirectoryPath, "WPMacros", mcMacroFile)
    End Function
    Private Function myDestFile(index As Integer) As String
        Return IO.Path.Combine(myDestPath(index), mcMacroFile)
    End Function
    Private Function myDestPath(index As Integer) As String
        '"C:\Users\User\AppData\Roaming\Corel\PerfectScript\15\EN\WordPerfect"
        'Returns empty string rather than a path when the index param is not valid
        Dim sRet As String = ""
        Try
            ' The paths are built once per form instance and reused by every later call, including
            ' those from myDestFile.
            If mbIsDestPathLoaded = False Then
                mbIsDestPathLoaded = True
                Dim iPathTop As Integer = 20 'Latest version checking 
                Dim iPathBottom As Integer = 13
                ' The upper bound of 20 - 13 = 7 gives eight slots, one for each version from 13
                ' through 20.
                ReDim msDestPaths(iPathTop - iPathBottom)
                For iIndex As Integer = 0 To msDestPaths.GetUpperBound(0)
                    msDestPaths(iIndex) = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Corel", "PerfectScript", _
                               (iPathBottom + iIndex).ToString, "EN", "WordPerfect")

                Next iIndex
            End If
            ' An index out of range, including a negative one, leaves sRet empty, which callers
            ' treat as the end of the list.
            If index >= 0 AndAlso index <= msDestPaths.GetUpperBound(0) Then
                sRet = msDestPaths(index)
            End If
        Catch
            sRet = ""
        End Try
        Return sRet
    End Function
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub myDeleteOldFiles(sDestPath As String)
        Try
            ' Names that are absent are skipped by the Exists check. A delete that throws is
            ' caught below and stops the rest of the list for this folder without a message.
            Dim asFiles() As String = New String() {"oawp110.wcm", "oawp110vista.wcm", "oacal.wcm", "oacalc.wcm", "oaedit.wcm", "oaflet.wcm", _
                        "oamerge.wcm", "oapb.wcm", "oaprn.wcm", "oaqenv.wcm", "oaqfax.wcm", "oaqform.wcm", "oaqlab.wcm", "oaqlet.wcm", "oarep.wcm", _
                        "inst11ia.wcm", "inst12ia.wcm", "inst13ia.wcm", "inst14ia.wcm", "inst15ia.wcm"}
            Dim sFile As String
            For iIndex As Integer = 0 To asFiles.GetUpperBound(0)
                sFile = IO.Path.Combine(sDestPath, asFiles(iIndex))
                If IO.File.Exists(sFile) Then
                    IO.File.Delete(sFile)
                End If
            Next iIndex
        Catch

        End Try
    End Sub
End Class
End Namespace
