' Startup helpers for the login flow: shutting the application down, rejecting a system clock
' outside an accepted year range, and reading switches from a command-line argument array.
' CommandLineArgDefaultLogin uses CommandLineArgString to fetch a credential string and hands it
' to AccClientDefaultLogin for parsing.
Namespace QUAVABEX
Module AccLoginUtils

    ''' <summary>
    ''' Application.Exit raises closing events that forms can cancel; if any form cancels, End stops
    ''' the process anyway. Any exception is swallowed.
    ''' </summary>
    Public Sub CloseAllForms()
        Try
            Dim cea As New System.ComponentModel.CancelEventArgs
            Application.Exit(cea)
            If cea.Cancel Then
                End
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the clock's year and month fall inside the accepted window. Otherwise it
    ''' shows a message containing the current date and returns -12.
    ''' </summary>
    Public Function CheckForValidDate() As Integer
        Dim lRet As Integer

        Dim d As Date = Date.Now
        If d.Year < 2022 OrElse _
           d.Year > 2050 OrElse _
           d.Year = 2022 AndAlso d.Month < 3 Then
            oaMsgBox(Nothing, "The current date on your computer is invalid." & Environment.NewLine & _
                                        Environment.NewLine & _
                                        d.ToLongDateString & Environment.NewLine & _
                                        Environment.NewLine & _
                                        "Please fix this and try again.")
            lRet = -12 'Invalid system date
        Else
            lRet = 0
        End If

        Return lRet
    End Function

    ''' <summary>
    ''' The whole argument must match, ignoring case, so "/x=1" does not count as "/x".
    ''' </summary>
    Public Function CommandLineArgBool(args() As String, arg As String) As Boolean
        Dim b As Boolean = False
        If args IsNot Nothing Then
            If Not String.IsNullOrWhiteSpace(arg) Then
                For Each sArg As String In args
                    If sArg.Equals(arg, StringComparison.OrdinalIgnoreCase) Then
                        b = True
                        Exit For
                    End If
                Next
            End If
        End If
        Return b
    End Function

    ''' <summary>
    ''' Returns the trimmed text after the first argument that starts with the name plus "=",
    ''' ignoring case; for example "/dl= abc " gives "abc" for "/DL". Returns Nothing when the
    ''' switch is absent, and "/DL=" gives an empty string.
    ''' </summary>
    Public Function CommandLineArgString(args() As String, arg As String) As String
        Dim s As String = Nothing
        If args IsNot Nothing Then
            If Not String.IsNullOrWhiteSpace(arg) Then
                For Each sArg As String In args
                    If sArg.StartsWith(arg & "=", StringComparison.OrdinalIgnoreCase) Then
                        s = sArg.Substring(arg.Length + 1).Trim
                        Exit For
                    End If
                Next
            End If
        End If
        Return s
    End Function

    ''' <summary>
    ''' Clears the three ByRef outputs first, then tries /DEFAULTLOGIN with the plain parser. Only
    ''' if that switch is absent, empty or fails to parse does it try /DL with the encrypted parser.
    ''' A parser return of 0 counts as success, giving True with the outputs filled; otherwise it
    ''' returns False with the outputs still empty.
    ''' </summary>
    Public Function CommandLineArgDefaultLogin(args() As String, ByRef sAccountName As String, ByRef sUserName As String, ByRef sUserPW As String) As Boolean
        Dim bHasDefaultLogin As Boolean
        Dim sDefaultLogin As String

        sAccountName = ""
        sUserName = ""
        sUserPW = ""

        sDefaultLogin = CommandLineArgString(args, "/DEFAULTLOGIN")
        bHasDefaultLogin = Not String.IsNullOrEmpty(sDefaultLogin)
        If bHasDefaultLogin Then
            Dim adl As New AccClientDefaultLogin
            adl.DefaultLogin = sDefaultLogin
            If adl.ParseDefaultLogin = 0 Then
                sAccountName = adl.AccountName
                sUserName = adl.UserName
                sUserPW = adl.UserPW
            Else
                bHasDefaultLogin = False
            End If
            adl = Nothing
        End If

        If Not bHasDefaultLogin Then
            sDefaultLogin = CommandLineArgString(args, "/DL")
            bHasDefaultLogin = Not String.IsNullOrEmpty(sDefaultLogin)
            If bHasDefaultLogin Then
                Dim adl As New AccClientDefaultLogin
                adl.DefaultLogin = sDefaultLogin
                If adl.ParseEncryptedDefaultLogin() = 0 Then
                    sAccountName = adl.AccountName
                    sUserName = adl.UserName
                    sUserPW = adl.UserPW
                Else
                    bHasDefaultLogin = False
                End If
                adl = Nothing
            End If
        End If

        Return bHasDefaultLogin
    End Function

End Module
End Namespace
