Namespace QUAVABEX
Friend Module mHelpAbout
    ''' <summary>
    ''' Builds the About box text, with sSeparator between lines. sTitle gets its own block only
    ''' when it is non-empty.
    ''' </summary>
    Public Function accHelpAboutText(Optional ByVal sTitle As String = "", Optional ByVal sSeparator As String = vbCrLf) As String

        On Error Resume Next

        Dim sMsg As String
        Dim sCurYear As String

        sMsg = "Office Accelerator" & sSeparator & sSeparator

        If sTitle.Length > 0 Then
            sMsg = sMsg & sTitle & sSeparator & sSeparator
        End If

        sMsg = sMsg & "Module Version " & My.Application.Info.Version.ToString() & sSeparator & sSeparator

        sCurYear = "2023"
        If Now().Year > 2023 Then
            'Note that we do not ever go back and change this string when a new calendar year rolls
            'around.  I have tweaked it so it is updated dynamically.
            sCurYear = Now().Year.ToString()
        End If

        sMsg = sMsg & "Copyright © 1991-" & sCurYear & " by" & sSeparator & "Example Software Company, Inc." & sSeparator & "Anytown, ST" & sSeparator & "All rights reserved."

        Return sMsg

    End Function
End Module
End Namespace
