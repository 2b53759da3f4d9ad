Namespace QUAVABEX
Friend Module mHelpAbout

    ''' <summary>
    ''' Each section ends with two separators; pass a separator such as " " to get a single line.
    ''' </summary>
    Public Function accHelpAboutText(Optional ByVal sTitle As String = "", Optional sSeparator As String = vbNewLine) As String
        On Error Resume Next
        With My.Application.Info

            accHelpAboutText = "Office Accelerator" & sSeparator & sSeparator
            If sTitle.Length > 0 Then
                accHelpAboutText = accHelpAboutText & sTitle & sSeparator & sSeparator
            End If
            accHelpAboutText = accHelpAboutText & "Module Version " & .Version.ToString & sSeparator & sSeparator

            ' The end year is never earlier than 2023, so a clock set to 2021 still shows
            ' 1991-2023.
            Dim sYear As String = "2023"
            If Now.Year > 2023 Then sYear = Now.Year.ToString

            accHelpAboutText = accHelpAboutText & "Copyright © 1991-" & sYear & " by" & sSeparator & "Sample Software, Inc." & sSeparator & "Anytown, USA" & sSeparator & "All rights reserved."

        End With

    End Function

End Module
End Namespace
