' Normalizes text for postal use by converting it to upper case and removing the characters . , :
' ; and the apostrophe. Example: "St. John's, NL" becomes "ST JOHNS NL".
Namespace QUAVABEX
Module AccPostalRegs


    'Public Entry Point
    Public Function DoPostalRegs(ByVal sInput As String) As String

        ' With a null input, ToUpper fails and Resume Next skips the assignment, so the function
        ' returns Nothing.
        On Error Resume Next

        DoPostalRegs = myNoPunc(sInput.ToUpper)

    End Function

    'Removes punctuation from the input
    Private Function myNoPunc(ByVal sInputText As String) As String

        ' Any error jumps to L1, which resumes at L0 and returns the text as it stood at that
        ' point.
        On Error GoTo L1

        Dim sInput As String = ""

        If String.IsNullOrEmpty(sInputText) = False Then
            sInput = sInputText
            Dim sPunc As String = ".,:;'"
            Dim iPunc As Integer = sPunc.Length - 1
            Dim iPChar As Integer
            For iPChar = 0 To iPunc
                If sInput.Contains(sPunc.Chars(iPChar)) Then
                    sInput = sInput.Replace(sPunc.Chars(iPChar), "")
                End If
            Next
        End If

L0:
        On Error Resume Next
        myNoPunc = sInput

        Exit Function

L1:
        Resume L0

    End Function

End Module
End Namespace
