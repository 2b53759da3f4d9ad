' Hosts a web-based email editor in a WebBrowser that fills the screen's working area. SetupForm
' normalizes the account and token IDs and navigates to the editor's start page. It returns 0 on
' success, or a negative code with ErrorDescription set on failure. From then on, browser events
' drive the form: reaching the close page closes it, and a loaded page without the expected title
' is replaced with a static error message.
Namespace QUAVABEX
Partial Public Class frmEMEmailEdit

    Private msErrorDescription As String = ""
    Private mbSaved As Boolean
    Dim msTokenID As String
    Dim msAccountID As String

    Public ReadOnly Property ErrorDescription As String
        Get
            ' Ensures callers always get an empty string rather than Nothing.
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property Saved As Boolean
        Get
            Return mbSaved
        End Get
    End Property

    Public Function SetupForm(sAccountID As String, sTokenID As String, bScriptErrorsSuppressed As Boolean) As Integer
        Try
            msErrorDescription = ""
            mbSaved = False
            Icon = My.Resources.ico101
            Me.Size = My.Computer.Screen.WorkingArea.Size
            Me.Location = My.Computer.Screen.WorkingArea.Location

            ' Lowercases and strips dashes and braces, so "{AB-12}" becomes "ab12" before it goes
            ' into the query string.
            msTokenID = sTokenID.ToLower.Replace("-", Nothing).Replace("{", Nothing).Replace("}", Nothing)
            msAccountID = sAccountID.ToLower.Replace("-", Nothing).Replace("{", Nothing).Replace("}", Nothing)

            Dim sURL = "https://editor.example"
            sURL = sURL & "/start.aspx?ac=" & msAccountID & "&ti=" & msTokenID

            wbEdit.ScriptErrorsSuppressed = bScriptErrorsSuppressed
            wbEdit.Navigate(sURL)

        Catch ex As Exception
            ' The function's return value is assigned only here, so a successful run returns the
            ' Integer default of 0.
            SetupForm = -889
            msErrorDescription = "Unable to setup the Email Editor: " & ex.ToString
        End Try
    End Function

    Private Sub wbEdit_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles wbEdit.Navigated


        ' Compares against the lowercased full URL, so the close page is detected whatever its
        ' casing.
        If e.Url.AbsoluteUri.ToLower.Contains("close.aspx") = True Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub wbEdit_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbEdit.DocumentCompleted

        ' Any completed page whose title lacks the expected text, such as a server error page, is
        ' overwritten with the error message.
        If wbEdit.DocumentTitle.Contains("Office Accelerator") = False Then
            WriteErrorMessage()
        End If

    End Sub

    Private Sub WriteErrorMessage()
        Try
            WriteWebBrowser("<!DOCTYPE HTML><html><meta http-equiv='X-UA-Compatible' content='IE=Edge'>" & _
        "<style>* {margin:0;padding:0;font-size:16px;font-family:Arial;} .outerdiv {margin-top:100px;width:100%;text-align:center;}</style>" & _
        "<body><div class='outerdiv'><div class='innerdiv'>The email editor is unable to respond to your request." & _
        "<br />Please exit the phone book and try again.</div></div></body></html>")

        Catch
        End Try
    End Sub

    Private Function WriteWebBrowser(ByVal sData As String) As Boolean
        Try
            With wbEdit
                ' OpenNew(True) replaces the current document in the history. A failure makes
                ' WriteWebBrowser return False, which WriteErrorMessage ignores.
                .Document.OpenNew(True)
                .Document.Write(sData)
            End With

            Return True

        Catch
            Return False
        End Try
    End Function

End Class
End Namespace
