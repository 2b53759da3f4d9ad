' Holds login-time helpers: shutting down all forms, a check that the system date falls in an
' accepted range, and command-line parsing. The parsing helpers build on each other:
' CommandLineArgString finds a "name=value" argument, and CommandLineArgDefaultLogin uses it to
' read credentials from either a plain or an encrypted default-login argument.
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Security.AccessControl
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports Newtonsoft.Json

Namespace QUAVABEX
Module AccLoginUtils

    ''' <summary>
    ''' Asks the application to exit; if a form cancels the exit, End terminates the process at
    ''' once. Any exception is swallowed.
    ''' </summary>
    Public Sub CloseAllForms()

        Try
            Dim cae As New System.ComponentModel.CancelEventArgs
            Application.Exit(cae)
            If cae.Cancel Then
                End
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns -12 after showing the current date when the year is outside 2022 to 2050 or the date
    ''' is before March 2022. Example: February 2022 fails, March 2022 passes. Otherwise returns 0.
    ''' </summary>
    Public Function CheckForValidDate() As Integer

        Dim iReturn As Integer
        Dim uDateNow As Date = Date.Now

        If uDateNow.Year < 2022 OrElse
           uDateNow.Year > 2050 OrElse
           (uDateNow.Year = 2022 AndAlso uDateNow.Month < 3) Then

            oaMsgBox(Nothing, "The current date on your computer is invalid." & Environment.NewLine & Environment.NewLine & uDateNow.ToLongDateString & Environment.NewLine & Environment.NewLine & "Please fix this and try again.", "")
            iReturn = -12

        End If

        Return iReturn

    End Function

    '/////////////////////////////////////////////////////////
    '// Begin commandline parsing functions
    '/////////////////////////////////////////////////////////
    Public Function CommandLineArgBool(ByVal args() As String, ByVal arg As String) As Boolean
        ' Matches whole arguments only, ignoring case, so "/debug" matches "/DEBUG" but "/DEBUG=1"
        ' does not.
        If args IsNot Nothing Then
            If Not String.IsNullOrWhiteSpace(arg) Then
                For Each item In args
                    If item.Equals(arg, StringComparison.OrdinalIgnoreCase) Then Return True
                Next
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the trimmed text after "arg=" from the first matching argument, or Nothing if none
    ''' matches. Example: with arg "/DL", "/dl= abc " yields "abc". "/DEFAULTLOGIN=x" does not match
    ''' because "=" must follow "/DL" directly.
    ''' </summary>
    Public Function CommandLineArgString(ByVal args() As String, ByVal arg As String) As String
        If args IsNot Nothing Then
            If Not String.IsNullOrWhiteSpace(arg) Then
                For Each item In args
                    Dim sItem As String = item
                    If sItem.StartsWith(arg & "=", StringComparison.OrdinalIgnoreCase) Then
                        Return sItem.Substring(arg.Length + 1).Trim
                    End If
                Next
            End If
        End If
        Return Nothing
    End Function

    Public Function CommandLineArgDefaultLogin(ByVal args() As String, ByRef sAccountName As String,
                                               ByRef sUserName As String, ByRef sUserPW As String) As Boolean

        ' Outputs are cleared first and are set only on a successful parse, so on a False return
        ' they hold "".
        sAccountName = ""
        sUserName = ""
        sUserPW = ""
        Dim sDL As String

        sDL = CommandLineArgString(args, "/DEFAULTLOGIN")
        ' An argument with an empty value, such as "/DEFAULTLOGIN=", counts as absent.
        Dim bParseDefaultLogin As Boolean = If(String.IsNullOrEmpty(sDL), False, True)

        If bParseDefaultLogin Then
            Dim ocdl As New AccClientDefaultLogin
            With ocdl
                .DefaultLogin = sDL
                If .ParseDefaultLogin() = 0 Then
                    sAccountName = .AccountName
                    sUserName = .UserName
                    sUserPW = .UserPW
                Else
                    bParseDefaultLogin = False
                End If
            End With
        End If

        ' The encrypted "/DL" form is tried only when "/DEFAULTLOGIN" is missing or fails to
        ' parse.
        If Not bParseDefaultLogin Then
            sDL = CommandLineArgString(args, "/DL")
            bParseDefaultLogin = If(String.IsNullOrEmpty(sDL), False, True)

            If bParseDefaultLogin Then
                Dim ocdle As New AccClientDefaultLogin
                With ocdle
                    .DefaultLogin = sDL
                    If .ParseEncryptedDefaultLogin() = 0 Then
                        sAccountName = .AccountName
                        sUserName = .UserName
                        sUserPW = .UserPW
                    Else
                        bParseDefaultLogin = False
                    End If
                End With
            End If
        End If

        ' True only when one of the two forms parsed successfully.
        Return bParseDefaultLogin

    End Function

End Module
End Namespace
