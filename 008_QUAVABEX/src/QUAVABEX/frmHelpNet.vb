' Builds a small HTML help page from plain text and shows it in the form's WebBrowser control.
' Both SetupForm overloads set the icon and caption, turn each newline-separated line into a
' paragraph under a heading, wrap the result with inline CSS from myCss, and hand it to
' myWriteWebBrowser. Each returns 0 on success or a negative code, with the matching text left in
' ErrorDescription, which every SetupForm call clears first.
Namespace QUAVABEX
Public Class frmHelpNet

    ''' <summary>
    ''' Holds the failure text of the most recent SetupForm call, or of a failed write; it is empty
    ''' after success.
    ''' </summary>
    Public ErrorDescription As String

    Public Function SetupForm(sTitle As String, sMessage As String) As Integer

        Dim iReturn As Integer

        ErrorDescription = ""

        Try

            Me.Icon = My.Resources.ico101
            Dim sHtml As String = ""

            ' An empty title still sets an empty caption, but only a non-empty title adds a
            ' heading.
            If sTitle IsNot Nothing Then Me.Text = sTitle
            If Not String.IsNullOrEmpty(sTitle) Then sHtml &= "<h1>" & sTitle & "</h1>" & System.Environment.NewLine

            If Not String.IsNullOrEmpty(sMessage) Then

                Dim delimiter As String = System.Environment.NewLine
                ' Splitting with StringSplitOptions.None keeps blank lines, so "A" NewLine NewLine
                ' "B" becomes three paragraphs, the middle one empty.
                Dim sArray As String() = sMessage.Split(New String() {delimiter}, StringSplitOptions.None)

                For n As Integer = 0 To sArray.GetUpperBound(0)
                    sHtml &= "<p>" & sArray(n) & "</p>" & System.Environment.NewLine
                Next

            End If

            sHtml = "<html>" & System.Environment.NewLine & myCss() & System.Environment.NewLine & "<body>" & System.Environment.NewLine & sHtml & "</body></html>" & System.Environment.NewLine
            ' The result is 0 or -44 from the writer; an exception raised earlier in the method
            ' gives -211 instead.
            iReturn = myWriteWebBrowser(sHtml)

        Catch ex As System.Exception
            iReturn = -211
            ErrorDescription = "Unable to setup form: " & ex.ToString()
        End Try

        Return iReturn

    End Function

    Public Function SetupForm(sTitle As String, sHeadings As String(), sMessages As String()) As Integer

        Dim iReturn As Integer

        ErrorDescription = ""

        Try

            Me.Icon = My.Resources.ico101
            Dim sHtml As String = ""


            If sTitle IsNot Nothing Then Me.Text = sTitle

            ' iReturn starts at 0, so the loop below runs only when none of these checks set a
            ' code.
            If sHeadings Is Nothing Then

                iReturn = -101
                ErrorDescription = "Headings is nothing"

            ElseIf sMessages Is Nothing Then

                iReturn = -102
                ErrorDescription = "Messages is nothing"

            ElseIf Not sMessages.GetUpperBound(0) = sHeadings.GetUpperBound(0) Then

                ' Equal upper bounds mean equal lengths; two empty arrays pass and produce no
                ' sections.
                iReturn = -103
                ErrorDescription = "Headings and Messages are not the same size"

            End If

            If iReturn = 0 Then

                For n As Integer = 0 To sHeadings.GetUpperBound(0)

                    sHtml &= "<h1>" & sHeadings(n) & "</h1>" & System.Environment.NewLine

                    Dim delimiter As String = System.Environment.NewLine
                    Dim sArray As String() = sMessages(n).Split(New String() {delimiter}, StringSplitOptions.None)

                    For n2 As Integer = 0 To sArray.GetUpperBound(0)
                        sHtml &= "<p>" & sArray(n2) & "</p>" & System.Environment.NewLine
                    Next

                Next

            End If

            ' The page is written even after a validation failure, so the browser then shows only
            ' the help link.
            sHtml = "<html>" & System.Environment.NewLine & myCss() & System.Environment.NewLine & "<body>" & System.Environment.NewLine & sHtml & myHelpLink() & "</body></html>" & System.Environment.NewLine
            Dim iWrite As Integer = myWriteWebBrowser(sHtml)
            ' A validation code takes priority over the write result, which is kept only when
            ' validation succeeded.
            If iReturn = 0 Then iReturn = iWrite

        Catch ex As System.Exception
            iReturn = -211
            ErrorDescription = ex.ToString
        Finally
            ' Runs for every nonzero code, including -44 from the writer and -211 from an
            ' exception, so all failures carry the same prefix.
            If Not iReturn = 0 Then ErrorDescription = "Unable to setup Help form: " & ErrorDescription
        End Try

        Return iReturn

    End Function

    Private Function myWriteWebBrowser(sData As String) As Integer

        Dim iReturn As Integer

        Try

            ' Blank input is replaced by an empty white page, so the control is always given a
            ' document.
            If String.IsNullOrWhiteSpace(sData) Then sData = "<html><body style='background-color: white'></body></html>"
            Me.WebBrowser1.DocumentText = sData

        Catch ex As System.Exception
            ErrorDescription = ex.ToString
            iReturn = -44
        End Try

        Return iReturn

    End Function

    Private Function myCss() As String

        Dim sReturn As String = "<style>" & System.Environment.NewLine &
                 "h1 {font-size:18px; font-family: Segoe UI, Arial, Helvetica, sans-serif; color:SteelBlue; backcolor:white; margin:4px 4px 4px 4px; padding:0px;}" & System.Environment.NewLine &
                 "p {font-size:14px; font-family: Segoe UI, Arial, Helvetica, sans-serif; color:black; backcolor:white; margin:4px 4px 4px 4px; padding:0px;}" & System.Environment.NewLine &
                 "</style>" & System.Environment.NewLine

        Return sReturn

    End Function

    Private Function myHelpLink() As String

        Dim sReturn = "<p>&nbsp;</p><p>The complete OA user guide can be found at <a href='https://support.guide.example'>https://support.guide.example</a></p>"
        Return sReturn

    End Function

End Class
End Namespace
