Imports System.IO

Namespace QUAVABEX
''' <summary>
''' Copies the Word or WordPerfect templates into the private folder the first time they are needed.
''' </summary>
Public Class AccMenuInitDocs
    Private msErrorDescription As String = ""
    Private mlWordProcessor As AccMenuConstants.WordProcessor_Enum
    Private mbFolderExists As Boolean = False

    Public Sub New()
        mlWordProcessor = AccMenuConstants.WordProcessor_Enum.MSWord
    End Sub

    Public Property WordProcessor() As AccMenuConstants.WordProcessor_Enum
        Get
            Return mlWordProcessor
        End Get
        Set(ByVal Value As AccMenuConstants.WordProcessor_Enum)
            mlWordProcessor = Value
        End Set
    End Property

    ''' <summary>
    ''' Copying happens only when the private folder did not exist at the start of the call. An
    ''' existing folder, even an empty one, is left as it is. Returns 0, or -143 with the exception
    ''' text kept in the error description.
    ''' </summary>
    Public Function InitDocs() As Integer
        Dim lRetVal As Integer
        Try
            Dim oDocFormatsBase As New AccMenuDocFormatsBase()
            Dim sDestPath As String = ""
            Dim sSourcePath As String = ""
            Dim bIsWP As Boolean = False
            msErrorDescription = ""
            mbFolderExists = False

            If lRetVal = 0 Then
                oDocFormatsBase.WordProcessor = mlWordProcessor
                sDestPath = oDocFormatsBase.PrivatePath()
                mbFolderExists = Directory.Exists(sDestPath)
            End If

            'make the path, if necessary
            If lRetVal = 0 AndAlso Not mbFolderExists Then
                Directory.CreateDirectory(sDestPath)
            End If

            'copy the files, if necessary
            If lRetVal = 0 AndAlso Not mbFolderExists Then
                'copy the files from the working folder, if it exists, to the out folder we just created
                sSourcePath = My.Application.Info.DirectoryPath
                If Not sSourcePath.EndsWith("\") Then
                    sSourcePath &= "\"
                End If
                If mlWordProcessor = AccMenuConstants.WordProcessor_Enum.WordPerfect Then
                    bIsWP = True
                    sSourcePath &= "wp60"
                Else
                    sSourcePath &= "WORD6"
                End If
                ' A missing source folder throws here and the call returns -143. The private
                ' folder has already been created by then, so later calls skip the copy.
                My.Computer.FileSystem.CopyDirectory(sSourcePath, sDestPath, True)
            End If

            'copy the files, if necessary
            If lRetVal = 0 AndAlso Not mbFolderExists Then
                'copy the files from the C:\officea folder, if it exists, to the out folder we just created
                If bIsWP Then
                    sSourcePath = "C:\officea\wp60"
                Else
                    sSourcePath = "C:\officea\word6"
                End If
                ' This folder is copied after the program folder with overwrite on, so its files
                ' replace any of the same name.
                If Directory.Exists(sSourcePath) Then
                    My.Computer.FileSystem.CopyDirectory(sSourcePath, sDestPath, True)
                    If bIsWP Then
                        'remove the WP57 and earlier files, as they could cause problems
                        Dim lstFiles As IEnumerable = Directory.EnumerateFiles(sDestPath)
                        Dim bDelete As Boolean
                        For Each sFilePath As String In lstFiles
                            bDelete = False
                            sFilePath = Path.GetFileName(sFilePath).ToLower
                            If sFilePath.EndsWith(".wcm") OrElse sFilePath.EndsWith(".wpt") Then
                                bDelete = sFilePath.StartsWith("oa") Or sFilePath.StartsWith("inst")
                            Else
                                If sFilePath.EndsWith(".exe") Then
                                    bDelete = True
                                End If
                            End If
                            If bDelete Then
                                Try
                                    File.Delete(Path.Combine(sDestPath, sFilePath))
                                Catch
                                    Continue For
                                    'do nothing, we don't want to bother the user with an error (likely because a file is in use and we cannot remove it)
                                End Try
                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            lRetVal = -143
            msErrorDescription = ex.ToString
        Finally
            If lRetVal <> 0 Then
                msErrorDescription = "Error in " & Me.ToString() & ".InitDocs: " & msErrorDescription
            End If
        End Try
        Return lRetVal
    End Function
End Class
End Namespace
