Imports System.IO

Namespace QUAVABEX
Module AccPrintCalFile
  ''' <summary>
  ''' QUAVABEX and the calendar server must both build this same path to share the file.
  ''' </summary>
  Public Function oaCalPrnFile() As String 'This is the file name used by QUAVABEX and the print server
    On Error Resume Next
    'This function's location must not change because when called by the calendar server it needs to
    'return the same file name as when it is called by QUAVABEX and we only install QUAVABEX on the local machine
    Return myGetTempPath() & "\CALPRN.TXT"
  End Function

  Private Function myGetTempPath() As String
    On Error Resume Next
    'Note: this function is a duplicate of the one in bdsoutl9.bas (module oaComFunctions), but it's
    'doubtful we can make it a single Public function because it needs to return the same file path for
    'both QUAVABEX and the calendar server.

    Dim mySpecialTempPath As String

    'Use system temp path if there is one
    mySpecialTempPath = Path.GetTempPath()

    ' This falls back to the program directory plus "temp". An empty directory gives the relative
    ' path "temp".
    If mySpecialTempPath.Length = 0 Then

      'Use the Office Accelerator program directory
      mySpecialTempPath = My.Application.Info.DirectoryPath
      If mySpecialTempPath.Length > 0 Then
        If Not mySpecialTempPath.EndsWith("\") Then mySpecialTempPath &= "\"
      End If

      mySpecialTempPath &= "temp"
    ElseIf mySpecialTempPath.EndsWith("\") Then
      ' For example, "C:\Temp\" becomes "C:\Temp\officea".
      mySpecialTempPath &= "officea"
    Else
      mySpecialTempPath &= "\officea"
    End If

    ' If creating the folder fails, On Error Resume Next skips it and the path is still returned.
    If Not Directory.Exists(mySpecialTempPath) Then Directory.CreateDirectory(mySpecialTempPath)

    Return mySpecialTempPath
  End Function

End Module
End Namespace
